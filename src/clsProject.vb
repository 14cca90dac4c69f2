''' <summary>
''' Holds a project's header data (people and their posts, two dates, workshop location, up to 50
''' options, three free-text sections and three comment headers) and stores it as text lines of the
''' form Key,value,. Save writes these lines to a file number the caller has already opened, taking
''' every value from Project. Load reads a whole file and dispatches each line on its first field,
''' so the order of lines does not matter except among Option lines and among repeated text lines.
''' Each value passes through SubstituteToCSV on the way out and SubstituteFromCSV on the way back
''' in.
''' </summary>
Public Class clsProject
    Public FileName As String = ""
    Public Assessor As String = ""
    Public Assessor_post As String = ""
    Public CALNETIX_Facilitator As String = ""
    Public CALNETIX_Facilitator_post As String = ""
    Public CALNETIX_Operator As String = ""
    Public CALNETIX_Operator_post As String = ""
    Public AssessmentDate As Date = Today
    Public AssessmentDate_post As Date = Today
    Public WorkshopLocation As String = ""
    Public WorkshopLocation_post As String = ""
    ''' <summary>
    ''' Declared with 51 slots (0 to 50), but Save and Load only use slots 1 to 50.
    ''' </summary>
    Public Options(50) As String
    Public ProposedWorks As String = ""
    Public Assumptions As String = ""
    Public Conclusions As String = ""
    Public MapRef As String = ""
    Public LGA As String = ""
    ''' <summary>
    ''' These defaults remain when a loaded file has no matching header line.
    ''' </summary>
    Public CommentsAHeader As String = "CommentsA"
    Public CommentsBHeader As String = "CommentsB"
    Public CommentsCHeader As String = "CommentsC"


    ''' <summary>
    ''' The file is not closed here, so the caller can write further records after this block.
    ''' </summary>
    Public Sub Save(ByVal ff As Integer)
        Dim J As Integer

        PrintLine(ff, "Assessor," & SubstituteToCSV(Project.Assessor) & ",")
        PrintLine(ff, "AssessorPost," & SubstituteToCSV(Project.Assessor_post) & ",")
        PrintLine(ff, "CALNETIXFacilitator," & SubstituteToCSV(Project.CALNETIX_Facilitator) & ",")
        PrintLine(ff, "CALNETIXFacilitatorPost," & SubstituteToCSV(Project.CALNETIX_Facilitator_post) & ",")
        PrintLine(ff, "CALNETIXOperator," & SubstituteToCSV(Project.CALNETIX_Operator) & ",")
        PrintLine(ff, "CALNETIXOperatorPost," & SubstituteToCSV(Project.CALNETIX_Operator_post) & ",")
        PrintLine(ff, "WorkshopLocation," & SubstituteToCSV(Project.WorkshopLocation) & ",")
        PrintLine(ff, "WorkshopLocationPost," & SubstituteToCSV(Project.WorkshopLocation_post) & ",")
        ' Dates are written day first; Load reads them back with the same pattern.
        PrintLine(ff, "AssessmentDate," & Format(Project.AssessmentDate, "dd/MM/yyyy") & ",")
        PrintLine(ff, "AssessmentDatePost," & Format(Project.AssessmentDate_post, "dd/MM/yyyy") & ",")
        ' All 50 Option lines are written, even empty ones, so Load's counter puts each option
        ' back into the same slot.
        For J = 1 To 50
            PrintLine(ff, "Option," & SubstituteToCSV(Project.Options(J)) & ",")
        Next
        PrintLine(ff, "MapRef," & SubstituteToCSV(Project.MapRef) & ",")
        PrintLine(ff, "LGA," & SubstituteToCSV(Project.LGA) & ",")
        PrintLine(ff, "ProposedWorks," & SubstituteToCSV(Project.ProposedWorks) & ",")
        PrintLine(ff, "Assumptions," & SubstituteToCSV(Project.Assumptions) & ",")
        PrintLine(ff, "Conclusions," & SubstituteToCSV(Project.Conclusions) & ",")
        PrintLine(ff, "CommentsAHeader," & SubstituteToCSV(Project.CommentsAHeader) & ",")
        PrintLine(ff, "CommentsBHeader," & SubstituteToCSV(Project.CommentsBHeader) & ",")
        PrintLine(ff, "CommentsCHeader," & SubstituteToCSV(Project.CommentsCHeader) & ",")

    End Sub

    Public Sub Load(FileName As String)
        Dim Lines() As String
        Dim Line As String
        Dim Words() As String
        Dim Count As Integer

        Dim FileText As String

        FileText = My.Computer.FileSystem.ReadAllText(FileName)

        ' The text is split on CR LF, the terminator that PrintLine writes. A trailing empty line
        ' gets Words(0) = "", which matches no case and is ignored.
        Lines = Split(FileText, vbNewLine, , vbBinaryCompare)
        ' Count numbers the Option lines from 1 in file order. A file with more than 50 Option
        ' lines would index past the array and raise an exception.
        Count = 0
        For Each Line In Lines
            ' Only Words(1) is read. Because Save ends each line with a comma, an empty value such
            ' as "MapRef,," still yields Words(1) = "".
            Words = Line.Split(","c)
            Select Case Words(0)
                Case "Assessor"
                    Assessor = SubstituteFromCSV(Words(1))
                Case "AssessorPost"
                    Assessor_post = SubstituteFromCSV(Words(1))
                Case "CALNETIXFacilitator"
                    CALNETIX_Facilitator = SubstituteFromCSV(Words(1))
                Case "CALNETIXFacilitatorPost"
                    CALNETIX_Facilitator_post = SubstituteFromCSV(Words(1))
                Case "CALNETIXOperator"
                    CALNETIX_Operator = SubstituteFromCSV(Words(1))
                Case "CALNETIXOperatorPost"
                    CALNETIX_Operator_post = SubstituteFromCSV(Words(1))
                Case "AssessmentDate"
                    ' ParseExact with the invariant culture throws a FormatException unless the
                    ' text is exactly in dd/MM/yyyy form.
                    AssessmentDate = Date.ParseExact(Words(1), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                Case "AssessmentDatePost"
                    AssessmentDate_post = Date.ParseExact(Words(1), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                Case "WorkshopLocation"
                    WorkshopLocation = SubstituteFromCSV(Words(1))
                Case "WorkshopLocationPost"
                    WorkshopLocation_post = SubstituteFromCSV(Words(1))
                Case "Option"
                    Count += 1
                    Options(Count) = SubstituteFromCSV(Words(1))
                Case "MapRef"
                    MapRef = SubstituteFromCSV(Words(1))
                Case "LGA"
                    LGA = SubstituteFromCSV(Words(1))
                Case "ProposedWorks"
                    ' Repeated lines with this key are joined with newlines. For example, lines
                    ' with values a and b give "a" & vbNewLine & "b". The field is appended to
                    ' rather than replaced, so it should start empty.
                    If ProposedWorks = "" Then
                        ProposedWorks = SubstituteFromCSV(Words(1))
                    Else
                        ProposedWorks = ProposedWorks & vbNewLine & SubstituteFromCSV(Words(1))
                    End If
                Case "Assumptions"
                    If Assumptions = "" Then
                        Assumptions = SubstituteFromCSV(Words(1))
                    Else
                        Assumptions = Assumptions & vbNewLine & SubstituteFromCSV(Words(1))
                    End If
                Case "Conclusions"
                    If Conclusions = "" Then
                        Conclusions = SubstituteFromCSV(Words(1))
                    Else
                        Conclusions = Conclusions & vbNewLine & SubstituteFromCSV(Words(1))
                    End If
                ' DetailsHeader is read into the same field as CommentsAHeader, and CommentsHeader
                ' into the same field as CommentsBHeader.
                Case "DetailsHeader", "CommentsAHeader"
                    CommentsAHeader = SubstituteFromCSV(Words(1))
                Case "CommentsHeader", "CommentsBHeader"
                    CommentsBHeader = SubstituteFromCSV(Words(1))
                Case "CommentsCHeader"
                    CommentsCHeader = SubstituteFromCSV(Words(1))
            End Select
        Next

    End Sub
End Class
