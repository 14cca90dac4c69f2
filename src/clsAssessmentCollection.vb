''' <summary>
''' Indexes assessments by their Key property, read as each item is added.
''' </summary>
Public Class clsAssessmentCollection
    Inherits System.Collections.ObjectModel.KeyedCollection(Of String, clsAssessment)

    Protected Overrides Function GetKeyForItem(item As clsAssessment) As String
        Return item.Key
    End Function

End Class
