''' <summary>
''' Wraps one keyed assessment collection and tracks a current key. Add rebuilds the item's key from
''' its fields before inserting it and makes that key current, so an assessment matching an existing
''' one is rejected as a duplicate key. Remove clears the current key whichever item went. List
''' returns the underlying collection itself.
''' </summary>
Public Class clsAssessments
    Private p_Assessments As New clsAssessmentCollection
    Private p_CurrentKey As String


    Public Function List() As clsAssessmentCollection
        List = p_Assessments
    End Function
    Public Function Add(assessment As clsAssessment) As String
        With assessment
            .SetKey()
            p_Assessments.Add(assessment)
            p_CurrentKey = .Key
        End With
        Add = p_CurrentKey
    End Function
    Public Sub Remove(key As String)
        p_Assessments.Remove(key)
        p_CurrentKey = ""
    End Sub
    Public Function Item(key As String) As clsAssessment
        Item = p_Assessments.Item(key)
    End Function
    Public Property CurrentKey() As String
        Get
            CurrentKey = p_CurrentKey
        End Get
        Set(value As String)
            p_CurrentKey = value
        End Set
    End Property

End Class
