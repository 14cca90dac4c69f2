' Copies chosen data from the current link's assessments in the current period into the same
' link's other periods. The load handler fills three checked lists: modes, data groups and
' periods. On OK, assessments that match the current option, type, period, level and direction,
' and have a checked mode, are cloned. For each checked period other than the current one, the
' matching assessment there receives the chosen fields. All assessments are then recalculated, and
' the main drawing, assessment list and summary graphs are refreshed.
Imports CALNETIX.Draw

Public Class frmCopyAssessmentPeriods

#Region "Form Behaviour"
    Private Sub frmCopyAssessmentPeriods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set up lists
        LoadLists()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim asslist As New List(Of clsAssessment)
        Dim ok As Boolean
        Dim from_assess As clsAssessment
        Dim clone As clsAssessment
        Dim ok2 As Boolean
        Dim srcAssess As clsAssessment
        Dim aclone As clsAssessment
        Dim i As Integer
        Dim ca As clsAssessment
        Dim strKey As String
        Dim dataItem As String
        Dim fc As clsAssessment

        ' Create collection of eligible assessments to copy from
        For Each assess In basMain.Links.Item(basMain.Links.CurrentKey(True)).AssessmentList
            ok = True

            If assess.OptionNum <> basMain.CurrentOptions.CALNETIX_Option Then ok = False
            If assess.AssessmentType <> basMain.CurrentOptions.CALNETIX_Type Then ok = False
            If assess.Period <> basMain.CurrentOptions.CALNETIX_Period Then ok = False
            If assess.Level <> basMain.CurrentOptions.CALNETIX_Level Then ok = False
            If assess.LinkDirection <> basMain.Links.Direction Then ok = False
            ' Mode is used directly as the item index in clbModes, which LoadLists fills with
            ' modes 0 to 5 in that order.
            If clbModes.GetItemChecked(assess.Mode) = False Then ok = False

            If ok = True Then
                ' Add assessment to list
                clone = assess.CloneAssessment
                asslist.Add(clone)
            End If

        Next

        ' Copy assessments to periods
        For Each from_assess In asslist
            ok2 = True

            If from_assess.OptionNum <> basMain.CurrentOptions.CALNETIX_Option Then ok2 = False
            If from_assess.AssessmentType <> basMain.CurrentOptions.CALNETIX_Type Then ok2 = False
            If from_assess.Period <> basMain.CurrentOptions.CALNETIX_Period Then ok2 = False
            If from_assess.Level <> basMain.CurrentOptions.CALNETIX_Level Then ok2 = False
            If from_assess.LinkDirection <> basMain.Links.Direction Then ok2 = False
            If clbModes.GetItemChecked(from_assess.Mode) = False Then ok2 = False

            If ok2 = True Then
                srcAssess = from_assess
                ' Copy assessment into other periods
                aclone = srcAssess.CloneAssessment
                ' Target periods are the checked item indices. The source period is skipped even
                ' if it is checked, so an assessment is never copied onto itself.
                For Each i In clbPeriods.CheckedIndices
                    If i <> basMain.CurrentOptions.CALNETIX_Period Then
                        ' Copy assessment into other period
                        strKey = ""
                        ca = basMain.Links.GetMatchingAssessment(basMain.Links.CurrentKey(True), from_assess.Key, from_assess.OptionNum, from_assess.AssessmentType, from_assess.Level, i, from_assess.LinkDirection, from_assess.Mode, strKey)
                        fc = basMain.Links.Item(basMain.Links.CurrentKey(True)).Assessment(strKey)
                        ' Update data
                        For Each s As String In clbData.CheckedItems
                            dataItem = s
                            ' Each checked label selects a group of fields. Select Case runs only
                            ' the first matching Case, so if a comments header equals a fixed
                            ' label (for example, CommentsAHeader is "ThruPut"), that item copies
                            ' only ThruPut.
                            Select Case dataItem
                                Case "ThruPut"
                                    fc.ThruPut = aclone.ThruPut
                                Case "Assessment"
                                    fc.LOSChange = aclone.LOSChange
                                    fc.Confidence = aclone.Confidence
                                    fc.BaseLOS = aclone.BaseLOS
                                    fc.OptionLOS = aclone.OptionLOS
                                Case "Post Assessment"
                                    fc.LOSChange_post = aclone.LOSChange_post
                                    fc.Confidence_post = aclone.Confidence_post
                                    fc.LOS_post = aclone.LOS_post
                                Case basMain.Project.CommentsAHeader
                                    fc.CommentsA = aclone.CommentsA
                                Case basMain.Project.CommentsBHeader
                                    fc.CommentsB = aclone.CommentsB
                                Case basMain.Project.CommentsCHeader
                                    fc.CommentsC = aclone.CommentsC
                            End Select
                        Next
                        ca = Nothing
                    End If
                Next i
            End If
        Next

        ' Update links
        basMain.Links.UpdateAllAssessments(-1)

        ' Redraw screen
        Main(frmMain.picMain, basMain.CurrentOptions)
        ' reload data
        frmMain.LoadAssessments(False, True)

        SummaryTotalGraphs(basMain.CurrentOptions)

        ' The OK result is set before closing, so the caller can tell the copy ran.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Closes without copying anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Utilities"

    ''' <summary>
    ''' Clears and refills the three checked lists. Item order matters because OK_Button_Click reads
    ''' modes and periods by index, and data items by their text.
    ''' </summary>
    Public Sub LoadLists()

        Dim i As Integer

        ' Empty lists
        Me.clbData.Items.Clear()
        Me.clbModes.Items.Clear()
        Me.clbPeriods.Items.Clear()

        ' Set up lists
        For i = 0 To 5
            clbModes.Items.Add(basMain.Config.ModeDesc(i, 0))
        Next i

        ' data to copy
        clbData.Items.Add("ThruPut")
        clbData.Items.Add("Assessment")
        clbData.Items.Add("Post Assessment")
        clbData.Items.Add(basMain.Project.CommentsAHeader)
        clbData.Items.Add(basMain.Project.CommentsBHeader)
        clbData.Items.Add(basMain.Project.CommentsCHeader)

        ' Periods list
        For i = 0 To 10
            ' Item index equals period number, which OK_Button_Click compares with CALNETIX_Period.
            Me.clbPeriods.Items.Add(basMain.Config.PeriodList(i))
        Next i

    End Sub

#End Region

End Class
