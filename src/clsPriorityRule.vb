''' <summary>
''' Holds a rule's type, level, mode, priority, two indexes that default to -1, and lists of places
''' and periods. Clear restores exactly the field initial values and empties both lists in place.
''' Clone copies the scalar fields and fills fresh lists element by element, so changing a clone's
''' lists leaves the original's untouched.
''' </summary>
Public Class clsPriorityRule
    Public Type As Integer = 0
    Public Level As Integer = 1
    Public Mode As Integer = 0
    Public Priority As Integer = 0
    Public PriorityRoute As Integer = -1
    Public PrincipalNetwork As Integer = -1
    Public Places As New List(Of Integer)
    Public Periods As New List(Of Integer)

    Public Sub New()

    End Sub
    Public Sub Clear()
        Type = 0
        Level = 1
        Mode = 0
        Priority = 0
        PriorityRoute = -1
        PrincipalNetwork = -1
        Places.Clear()
        Periods.Clear()
    End Sub
    Public Function Clone() As clsPriorityRule
        Dim newrule As New clsPriorityRule
        newrule.Type = Type
        newrule.Level = Level
        newrule.Mode = Mode
        newrule.Priority = Priority
        newrule.PriorityRoute = PriorityRoute
        newrule.PrincipalNetwork = PrincipalNetwork
        For Each pl In Places
            newrule.Places.Add(pl)
        Next
        For Each p In Periods
            newrule.Periods.Add(p)
        Next
        Return newrule
    End Function
End Class
