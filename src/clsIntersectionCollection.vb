''' <summary>
''' Keyed list of intersections, indexed by each intersection's Key, so every key must be unique.
''' </summary>
Public Class clsIntersectionCollection
    Inherits System.Collections.ObjectModel.KeyedCollection(Of String, clsIntersection)
    Protected Overrides Function GetKeyForItem(ByVal item As clsIntersection) As String
        Return item.Key
    End Function
End Class
