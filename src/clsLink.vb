''' <summary>
''' A link between the intersections whose keys are Intersection1 and Intersection2.
''' </summary>
Public Class clsLink
    Public ID As String
    Public Key As String
    Public IDDisplayOffsetY As Integer
    Public IDDisplayOffsetX As Integer
    Public IDVertical As Boolean
    Public fontBold As Boolean
    Public underlineText As Boolean
    Public fontSize As Integer
    Public ShowIcons As Boolean
    Public Temp As Boolean
    Public Intersection1 As String
    Public Intersection2 As String
    ''' <summary>
    ''' Location1 and its backing field store any point unchanged, with no check or side effect.
    ''' </summary>
    Private p_Location1 As Point
    ''' <summary>
    ''' The end locations are kept apart from Location.
    ''' </summary>
    Public Property Location1() As Point
        Get
            Return p_Location1
        End Get
        Set(ByVal value As Point)
            p_Location1 = value
        End Set
    End Property
    Private p_Location2 As Point
    Public Property Location2() As Point
        Get
            Return p_Location2
        End Get
        Set(ByVal value As Point)
            p_Location2 = value
        End Set
    End Property
    Private p_Location As Point
    ''' <summary>
    ''' Location is never computed from Location1 and Location2, so setting either end leaves it as
    ''' it was, and callers must set it themselves.
    ''' </summary>
    Public Property Location() As Point
        Get
            Return p_Location
        End Get
        Set(ByVal value As Point)
            p_Location = value
        End Set
    End Property
    ''' <summary>
    ''' Each new link starts with this list and the two below empty rather than Nothing.
    ''' </summary>
    Public PriorityRoutes As New List(Of Integer)
    Public PrincipalNetworks As New List(Of Integer)
    Public Places As New List(Of Integer)
    ''' <summary>
    ''' From outside the class, the assessments are reached only through the four methods below,
    ''' which pass keys and items straight through to this collection.
    ''' </summary>
    Private p_Assessments As New clsAssessments
    Public Function Assessment(ByVal key As String) As clsAssessment
        Return p_Assessments.Item(key)
    End Function
    Public Function AssessmentList() As clsAssessmentCollection
        Return p_Assessments.List
    End Function
    Public Function AddAssessment(ByVal assessment As clsAssessment) As String
        ' The key returned is whatever the collection's Add returns, so callers should keep it for
        ' later lookup or removal.
        Return p_Assessments.Add(assessment)
    End Function
    Public Sub RemoveAssessment(ByVal key As String)
        p_Assessments.Remove(key)
    End Sub
    Public IgnoreThruLinkRPF As Boolean
    Public Region2 As String
    Public Region1 As String
    ''' <summary>
    ''' NoAssess(1) declares two elements, indexes 0 and 1.
    ''' </summary>
    Public NoAssess(1) As Boolean
    Public Sub New()
        ' The loop bound 1 is the upper index of NoAssess, so both elements are set to False and
        ' no index falls out of range.
        For i As Integer = 0 To 1
            NoAssess(i) = False
        Next
    End Sub
End Class
