Public Class frmDeleteAssessments

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'setup up to delete assessments specifed in form

        'Get levels to be deleted
        Dim Levels As New List(Of Integer)
        If chbLevel1.CheckState = CheckState.Checked Then
            Levels.Add(1)
        End If
        If chbLevel2.CheckState = CheckState.Checked Then
            Levels.Add(2)
        End If

        'Develop message of items to be deleted
        Dim sData As String = ""
        If chbThruput.Checked Then
            sData = sData & chbThruput.Text & ","
        End If
        If chbLOS.Checked Then
            sData = sData & chbLOS.Text & ","
        End If
        If chbAssessment.Checked Then
            sData = sData & chbAssessment.Text & ","
        End If
        If chbAssessmentPost.Checked Then
            sData = sData & chbAssessmentPost.Text & ","
        End If
        If chbCommentsA.Checked Then
            sData = sData & chbCommentsA.Text & ","
        End If
        If chbCommentsB.Checked Then
            sData = sData & chbCommentsB.Text & ","
        End If
        If chbCommentsC.Checked Then
            sData = sData & chbCommentsC.Text & ","
        End If

        'Get selected periods
        Dim Periods As String = ""
        For Each Item As String In clbPeriods.CheckedItems
            Periods = Periods & Item & ","
        Next

        'Get selected types
        Dim Types As String = ""
        For Each Item As String In clbAssessTypes.CheckedItems
            Types = Types & Item & ","
        Next

        '*** Initiate deletion
        Dim Message As String = "Are you sure that you want to delete: " & vbCrLf
        Message = Message & "ITEMS: " & sData & vbCrLf
        Message = Message & "PERIODS: " & Periods & vbCrLf
        Message = Message & "OPTIONS: "
        ' Descriptions are looked up by index, which relies on clbOptions item i being option i.
        For Each Index As Integer In clbOptions.CheckedIndices
            Message = Message & basMain.GetOptionDesc(Index) & ","
        Next
        Message = Message & vbCrLf
        Message = Message & "LEVELS: "
        For Each Item As Integer In Levels
            Message = Message & CStr(Item) & ","
        Next
        Message = Message & vbCrLf
        Message = Message & "ASSESSMENT TYPES: "
        For Each Index As Integer In clbAssessTypes.CheckedIndices
            Message = Message & basMain.Links.AssessmentTypeDescription(Index) & ","
        Next

        If MsgBox(Message, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The undo entry is added before any field is changed.
            basMain.Undos.Add("Delete assessments")

            'cycle through links
            For Each Link In basMain.Links.List
                Dim DeleteAssessments As New List(Of clsAssessment) 'list of assessments to be deleted

                'cycle through assessments
                For Each Assessment1 In basMain.Links.Item(Link.Key).AssessmentList
                    Dim Assessment2 As clsAssessment = basMain.Links.Item(Link.Key).Assessment(Assessment1.Key) 'for easier reading

                    ' Checked indices are compared directly with AssessmentType, OptionNum and
                    ' Period, so item i in each list must stand for value i. UpdateOptions fills
                    ' the lists in that order.
                    If clbAssessTypes.CheckedIndices.Contains(Assessment1.AssessmentType) Then 'check for type only

                        If clbOptions.CheckedIndices.Contains(Assessment1.OptionNum) Then 'check for option only

                            If Levels.Contains(Assessment1.Level) Then 'check levels

                                If clbPeriods.CheckedIndices.Contains(Assessment1.Period) Then 'check period
                                    If chbThruput.Checked Then
                                        Assessment2.ThruPut = " "
                                    End If
                                    If chbLOS.Checked Then
                                        Assessment2.OptionLOS = " "
                                        Assessment2.BaseLOS = " "
                                    End If
                                    If chbAssessment.Checked Then
                                        Assessment2.LOSChange = " "
                                        Assessment2.Confidence = " "
                                    End If
                                    If chbAssessmentPost.Checked Then
                                        Assessment2.LOS_post = " "
                                        Assessment2.LOSChange_post = " "
                                        Assessment2.Confidence_post = " "
                                    End If
                                    If chbCommentsA.Checked Then
                                        Assessment2.CommentsA = ""
                                    End If
                                    If chbCommentsB.Checked Then
                                        Assessment2.CommentsB = ""
                                    End If
                                    If chbCommentsC.Checked Then
                                        Assessment2.CommentsC = ""
                                    End If

                                    'check if all fields of this assessment were cleared, if so then delete the assessment
                                    Dim AllFieldsChecked As Boolean
                                    ' Every control in grpData is cast to CheckBox, so any other
                                    ' control type placed in that group would throw here.
                                    ' AllFieldsChecked ends True only when every data box is
                                    ' checked; one unchecked box leaves it False and the
                                    ' assessment is kept with only the chosen fields blanked.
                                    For Each Field As CheckBox In grpData.Controls
                                        AllFieldsChecked = False
                                        If Not Field.Checked Then
                                            Exit For
                                        End If
                                        AllFieldsChecked = True
                                    Next
                                    If AllFieldsChecked Then
                                        DeleteAssessments.Add(Assessment1)
                                    End If

                                End If 'periods
                            End If 'levels
                        End If 'options
                    End If 'types

                    Assessment2 = Nothing '101109 clear variable

                Next Assessment1

                'delete assessments marked for deletion
                For Each MarkedAssessment In DeleteAssessments
                    ' Removal waits until the scan of AssessmentList is done, so that list is not
                    ' changed while it is being enumerated.
                    basMain.Links.Item(Link.Key).RemoveAssessment(MarkedAssessment.Key)
                Next

            Next Link

            'Remove any "hanging" options, if all assessments are deleted for an option then delete the option
            'this is done after all assessments are deleted to cover case where option is used multiple times but maybe only
            'one assement is deleted, then don't delete the option
            For Each Index As Integer In clbOptions.CheckedIndices
                ' Every assessment left for the option is counted, at all levels, types and
                ' periods.
                Dim OptionCount As Integer = 0
                For Each Link In basMain.Links.List
                    For Each Assessment1 In basMain.Links.Item(Link.Key).AssessmentList
                        If Assessment1.OptionNum = Index Then
                            OptionCount = OptionCount + 1
                        End If
                    Next
                Next
                If OptionCount = 0 Then
                    ' The slot is blanked rather than removed, so later option numbers keep their
                    ' indices.
                    basMain.Project.Options(Index) = ""
                End If
            Next

            'update
            basMain.LoadOptionsList(frmMain.tlscboOption)
            ' The options list and assessment data are refreshed before the graphs and list view
            ' are redrawn.
            basMain.Links.UpdateAllAssessments(-1) 'update assessment data
            Draw.basDraw.Main(frmMain.picMain, basMain.CurrentOptions) 'update graph
            frmMain.LoadAssessments(False, True) 'update assessment listview
            Draw.basDraw.SummaryTotalGraphs(basMain.CurrentOptions) 'update summary total graph

        End If

        ' OK is returned whether the user answered Yes or No to the confirmation.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub frmDeleteAssessments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Form initialization

        UpdateOptions()
    End Sub

    Private Sub UpdateOptions()
        'started 101106

        'setup assessment types
        clbAssessTypes.Items.Clear()
        ' Two types, indices 0 and 1. These are the only AssessmentType values that can match.
        For i As Integer = 0 To 1
            clbAssessTypes.Items.Add(basMain.Links.AssessmentTypeDescription(i))
        Next i
        ' SelectedIndex only highlights the first item and does not check it, so nothing is
        ' selected for deletion until the user checks items.
        clbAssessTypes.SelectedIndex = 0

        'setup options
        clbOptions.Items.Clear()
        ' Options 0 to 50 give 51 items. An OptionNum outside that range never matches.
        For i As Integer = 0 To 50
            clbOptions.Items.Add(basMain.GetOptionDesc(i))
        Next
        clbOptions.SelectedIndex = 0

        'setup active periods
        clbPeriods.Items.Clear()
        ' Periods 0 to 10 give 11 items, matched by index against Period.
        For i As Integer = 0 To 10
            clbPeriods.Items.Add(basMain.Config.PeriodList(i))
        Next

        'setup data
        chbCommentsA.Text = basMain.Project.CommentsAHeader
        chbCommentsB.Text = basMain.Project.CommentsBHeader
        chbCommentsC.Text = basMain.Project.CommentsCHeader

        'set all check boxes to checked
        chbThruput.Checked = True
        chbLOS.Checked = True
        chbAssessment.Checked = True
        chbAssessmentPost.Checked = True
        chbCommentsA.Checked = True
        chbCommentsB.Checked = True
        chbCommentsC.Checked = True

    End Sub

End Class
