''' <summary>
''' Keyed list of features, indexed by each feature's Key value.
''' </summary>
Public Class clsFeatureCollection
    Inherits System.Collections.ObjectModel.KeyedCollection(Of String, clsFeature)
    Protected Overrides Function GetKeyForItem(ByVal item As clsFeature) As String
        Return item.Key
    End Function
End Class
