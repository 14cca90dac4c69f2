''' <summary>
''' A dialog that copies selected assessment fields from one option, level and set of periods into
''' another option and level, across every link. The user's choices are read from list boxes, level
''' radio buttons, data check boxes and two period checklists, which UpdateOptions fills on load.
''' Event handlers keep the target level and target periods in step with the source choices. The OK
''' handler asks for confirmation and adds an undo entry. It then clones the matching source
''' assessments for each link, finds each target through Links.GetMatchingAssessment, copies the
''' ticked fields, and refreshes the links and the main form's drawings.
''' </summary>
Public Class frmCopyAssessments

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles OK_Button.Click

        Dim iSourceLevel As Integer
        Dim iTargetLevel As Integer
        ' SelectedIndex is used directly as the option number and assessment type, because
        ' UpdateOptions adds entries in code order (options 0 to 50, types 0 to 1). It is -1 when
        ' nothing is selected.
        Dim iSourceOption As Integer = lsbOptionSource.SelectedIndex
        Dim iTargetOption As Integer = lsbOptionTarget.SelectedIndex
        Dim iAssmntType As Integer = lsbAssessType.SelectedIndex
        Dim objLinkList As List(Of clsAssessment)
        Dim objAssmntA As clsAssessment
        Dim objAssmntB As clsAssessment

        Dim sDataItems As String
        Dim sSourcePeriods As String
        Dim sTargetPeriods As String
        Dim sSourcePer As String
        Dim sTargetPer As String
        Dim sConf As String
        Dim sQuestion As String
        Dim iPeriod As Integer
        Dim objAssmnt As clsAssessment

        ' A level stays 0 if neither of its radio buttons is checked. The test further down then
        ' skips the copy, but the dialog still closes with OK.
        If radSourceLevel1.Checked Then iSourceLevel = 1
        If radSourceLevel2.Checked Then iSourceLevel = 2
        If radTargetLevel1.Checked Then iTargetLevel = 1
        If radTargetLevel2.Checked Then iTargetLevel = 2


        ' Both validation exits leave the dialog open so the user can correct the selection.
        If Not chbThruput.Checked And Not chbLOS.Checked And Not chbAssessment.Checked And _
            Not chbAssessmentPost.Checked And Not chbCommentsA.Checked And Not chbCommentsB.Checked And _
            Not chbCommentsC.Checked Then
            MsgBox("No data selected to copy", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If clbPeriodsSource.CheckedItems.Count = 0 Then
            MsgBox("No periods selected to copy", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Any unselected list (-1) or unset level (0) skips the whole copy and confirmation.
        If iTargetOption >= 0 And iSourceOption >= 0 And iSourceLevel > 0 And iTargetLevel > 0 Then
            sDataItems = ""
            ' These comma-separated strings, each with a trailing comma, only build the
            ' confirmation text and play no part in the copy.
            If chbThruput.Checked Then sDataItems = sDataItems & chbThruput.Text & ","
            If chbLOS.Checked Then sDataItems = sDataItems & chbLOS.Text & ","
            If chbAssessment.Checked Then sDataItems = sDataItems & chbAssessment.Text & ","
            If chbAssessmentPost.Checked Then sDataItems = sDataItems & chbAssessmentPost.Text & ","
            If chbCommentsA.Checked Then sDataItems = sDataItems & chbCommentsA.Text & ","
            If chbCommentsB.Checked Then sDataItems = sDataItems & chbCommentsB.Text & ","
            If chbCommentsC.Checked Then sDataItems = sDataItems & chbCommentsC.Text & ","
            sSourcePeriods = ""
            For Each sSourcePer In clbPeriodsSource.CheckedItems
                sSourcePeriods = sSourcePeriods & sSourcePer & ","
            Next
            sTargetPeriods = ""
            For Each sTargetPer In clbPeriodsTarget.CheckedItems
                sTargetPeriods = sTargetPeriods & sTargetPer & ","
            Next

            sQuestion = "Are you sure that you want to copy: " & vbNewLine
            sQuestion = sQuestion & "ASSESSMENTS FOR: " & Links.AssessmentTypeDescription(iAssmntType) & vbNewLine
            sQuestion = sQuestion & "ITEMS: " & sDataItems & vbNewLine
            sQuestion = sQuestion & "FROM: " & GetOptionDesc(iSourceOption)
            sQuestion = sQuestion & "-Level " & iSourceLevel & vbNewLine
            sQuestion = sQuestion & "- Periods " & sSourcePeriods & vbNewLine
            sQuestion = sQuestion & "INTO: " & GetOptionDesc(iTargetOption)
            sQuestion = sQuestion & "-Level " & iTargetLevel & vbNewLine
            sQuestion = sQuestion & "- Periods " & sTargetPeriods & " ?"

            If MsgBox(sQuestion, MsgBoxStyle.YesNo) = vbYes Then

                ' The undo entry is added before any assessment in any link is modified.
                Undos.Add("Copy assessments")

                'copy all links assessments
                'copy all assessments in list for o1,s1,t1,i1
                'copy asssessment for o2,s1,t1,i1
                For Each lnk In Links.List
                    ' Each link's matching assessments are cloned into a fresh list before any
                    ' writes. The values copied are therefore the ones from before this loop, even
                    ' when a target assessment also matches the source filter.
                    objLinkList = New List(Of clsAssessment)
                    'get assessments data that to be copied
                    For Each assmt In Links.Item(lnk.Key).AssessmentList

                        If assmt.OptionNum = iSourceOption And assmt.Level = iSourceLevel And _
                        assmt.AssessmentType = iAssmntType Then

                            ' The period number is compared with checklist positions, so index n
                            ' must hold period n. UpdateOptions adds Config.PeriodList(0 to 10) in
                            ' that order.
                            If clbPeriodsSource.CheckedIndices.Contains(assmt.Period) Then
                                objAssmnt = assmt.CloneAssessment
                                objLinkList.Add(objAssmnt)

                            End If
                        End If
                    Next

                    'copy each assessment data
                    For Each assmtS In objLinkList

                        'copy data into a specific period
                        sConf = ""
                        ' For example, with only source period 3 and only target period 5 ticked,
                        ' an assessment from period 3 is written to period 5. With source periods
                        ' 3 and 4 ticked, each assessment keeps its own period.
                        iPeriod = assmtS.Period
                        ' Remapping happens only with exactly one source and one target period
                        ' checked; otherwise each assessment lands in its own period and the other
                        ' target ticks are ignored. A level 1 target is always period 10
                        ' (GetMatchingAssessment).
                        If clbPeriodsSource.CheckedIndices.Count = 1 And clbPeriodsTarget.CheckedIndices.Count = 1 Then
                            If clbPeriodsSource.CheckedIndices(0) <> clbPeriodsTarget.CheckedIndices(0) Then
                                iPeriod = clbPeriodsTarget.CheckedIndices(0)
                            End If
                        End If
                        ' sConf starts empty for each assessment. The value it holds after this
                        ' call is the key used on the next line to fetch the target assessment
                        ' from the link.
                        objAssmntA = Links.GetMatchingAssessment(lnk.Key, assmtS.Key, iTargetOption, iAssmntType, _
                        iTargetLevel, iPeriod, assmtS.LinkDirection, assmtS.Mode, sConf)

                        objAssmntB = Links.Item(lnk.Key).Assessment(sConf)

                        'copy data into same period
                        If assmtS.Level <> iTargetLevel Then
                            objAssmntB.Level = iTargetLevel
                        End If
                        ' Throughput is copied whenever the target is level 2, whatever the source
                        ' level. The LOS and assessment fields below need equal source and target
                        ' levels. A level 1 to level 2 copy therefore moves only throughput and
                        ' the ticked comments.
                        If chbThruput.Checked And iTargetLevel > 1 Then
                            objAssmntB.ThruPut = assmtS.ThruPut
                        End If
                        If chbLOS.Checked And assmtS.Level = iTargetLevel Then
                            objAssmntB.OptionLOS = assmtS.OptionLOS
                        End If
                        If chbAssessment.Checked And assmtS.Level = iTargetLevel Then
                            objAssmntB.LOSChange = assmtS.LOSChange
                            objAssmntB.Confidence = assmtS.Confidence
                            objAssmntB.OptionLOS = assmtS.OptionLOS
                        End If
                        If chbAssessmentPost.Checked And assmtS.Level = iTargetLevel Then
                            objAssmntB.LOSChange_post = assmtS.LOSChange_post
                            objAssmntB.Confidence_post = assmtS.Confidence_post
                            objAssmntB.LOS_post = assmtS.LOS_post
                        End If
                        ' Comments are copied regardless of either level.
                        If chbCommentsA.Checked Then
                            objAssmntB.CommentsA = assmtS.CommentsA
                        End If
                        If chbCommentsB.Checked Then
                            objAssmntB.CommentsB = assmtS.CommentsB
                        End If
                        If chbCommentsC.Checked Then
                            objAssmntB.CommentsC = assmtS.CommentsC
                        End If
                        ' This only drops the local reference; the assessment stays in the link's
                        ' collection.
                        objAssmntB = Nothing

                    Next
                Next

                ' A target option with an empty name inherits the source option's name. The main
                ' toolbar's option list and this dialog's lists are then reloaded.
                If Project.Options(iTargetOption) = "" Then
                    Project.Options(iTargetOption) = Project.Options(iSourceOption)
                    LoadOptionsList(frmMain.tlscboOption)
                    UpdateOptions()
                End If

                'update assessments in all links
                Links.UpdateAllAssessments(-1)


                'display
                Draw.Main(frmMain.picMain, CurrentOptions)
                frmMain.LoadAssessments(False, True)
                Draw.SummaryTotalGraphs(CurrentOptions)

            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cancel_Button.Click
        ' Cancel closes without touching any link.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmCopyAssessments_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' The lists and defaults are rebuilt every time the form loads, so earlier choices are not
        ' kept.
        UpdateOptions()
    End Sub

    Private Sub radSourceLevel1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles radSourceLevel1.CheckedChanged
        ' With the two source radios grouped, unchecking one checks the other, whose handler then
        ' sets the matching target radio. The target level can still be changed afterwards.
        radTargetLevel1.Checked = radSourceLevel1.Checked
    End Sub

    Private Sub radSourceLevel2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles radSourceLevel2.CheckedChanged
        radTargetLevel2.Checked = radSourceLevel2.Checked
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes. Each source state is read as it was, and
    ''' only the clicked item, taken as SelectedIndex, is flipped on the target. For example, with
    ''' source period 2 ticked and period 5 clicked, the target ends with 2 and 5 ticked.
    ''' </summary>
    Private Sub clbPeriodsSource_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbPeriodsSource.ItemCheck
        Dim iSel As Integer
        Dim iOK As Boolean
        Dim i As Integer

        iSel = clbPeriodsSource.SelectedIndex
        iOK = clbPeriodsSource.GetItemChecked(iSel)
        For i = 0 To clbPeriodsSource.Items.Count - 1
            clbPeriodsTarget.SetItemChecked(i, clbPeriodsSource.GetItemChecked(i))
        Next
        clbPeriodsTarget.SetItemChecked(iSel, Not iOK)

    End Sub

    Private Sub clbPeriodsTarget_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbPeriodsTarget.SelectedIndexChanged
        ' This Static flag keeps its value between calls. It is set while the target boxes are
        ' unticked and reticked, so nested calls made meanwhile return without acting.
        Static m_bReceiveNotification As Boolean = False

        If Not m_bReceiveNotification Then
            Dim i As Integer
            ' With exactly one source period ticked, the target is reduced to the single clicked
            ' period, which sets up the period remapping in the OK handler. Otherwise clicking the
            ' target list just re-mirrors the source ticks.
            If clbPeriodsSource.CheckedIndices.Count = 1 Then
                m_bReceiveNotification = True
                For i = 0 To clbPeriodsTarget.Items.Count - 1
                    clbPeriodsTarget.SetItemChecked(i, False)
                Next
                clbPeriodsTarget.SetItemChecked(clbPeriodsTarget.SelectedIndex, True)
                m_bReceiveNotification = False
            Else
                For i = 0 To clbPeriodsSource.Items.Count - 1
                    clbPeriodsTarget.SetItemChecked(i, clbPeriodsSource.GetItemChecked(i))
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' The list positions filled here are the numeric codes the OK handler uses: two assessment
    ''' types, 51 options and 11 periods. No period is ticked, level 1 is selected on both sides,
    ''' and every data box except the third comment box starts ticked.
    ''' </summary>
    Private Sub UpdateOptions()
        Dim iCount As Integer

        lsbAssessType.Items.Clear()
        For iCount = 0 To 1
            lsbAssessType.Items.Add(Links.AssessmentTypeDescription(iCount))
        Next
        lsbAssessType.SelectedIndex = 0

        lsbOptionSource.Items.Clear()
        For iCount = 0 To 50
            lsbOptionSource.Items.Add(GetOptionDesc(iCount))
        Next
        lsbOptionSource.SelectedIndex = 0

        lsbOptionTarget.Items.Clear()
        For iCount = 0 To 50
            lsbOptionTarget.Items.Add(GetOptionDesc(iCount))
        Next
        lsbOptionTarget.SelectedIndex = 0

        clbPeriodsSource.Items.Clear()
        For iCount = 0 To 10
            clbPeriodsSource.Items.Add(Config.PeriodList(iCount))
        Next

        clbPeriodsTarget.Items.Clear()
        For iCount = 0 To 10
            clbPeriodsTarget.Items.Add(Config.PeriodList(iCount))
        Next

        radSourceLevel1.Checked = True
        radTargetLevel1.Checked = True

        ' The comment captions come from the project's headers and appear in the confirmation
        ' message's item list.
        chbCommentsA.Text = Project.CommentsAHeader
        chbCommentsB.Text = Project.CommentsBHeader
        chbCommentsC.Text = Project.CommentsCHeader

        chbThruput.Checked = True
        chbLOS.Checked = True
        chbAssessment.Checked = True
        chbAssessmentPost.Checked = True
        chbCommentsA.Checked = True
        chbCommentsB.Checked = True

    End Sub


End Class
