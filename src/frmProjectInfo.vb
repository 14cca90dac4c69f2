''' <summary>
''' Edits the shared Project's descriptive fields in one dialog. Each text box and date picker
''' writes straight into Project on every change, and UpdateForm copies Project back into the
''' controls. UpdateForm runs on load and again after each child dialog (rename, copy, delete)
''' closes, so the controls show whatever those dialogs changed. Setting control values inside
''' UpdateForm raises the same change handlers, which write the unchanged values back; for the three
''' comment headers this also rebuilds lists in frmCopyAssessmentPeriods and frmMain.
''' </summary>
Public Class frmProjectInfo
    Private Sub frmProjectInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Controls start empty, so Project's values are copied in before any user edit can
        ' overwrite them.
        UpdateForm()
    End Sub

    ''' <summary>
    ''' Edits reach Project as they are typed, so closing reverts nothing; the undo entry for the
    ''' whole session is recorded before the dialog opens (frmMain.tlsbtnOptions_Click). Escape
    ''' also runs this handler because btnClose is the form's CancelButton.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        ' ShowDialog blocks until the rename dialog closes, so the refresh steps below see the new
        ' option names.
        frmRenameOption.ShowDialog()
        UpdateForm()
        ' frmMain's toolbar combo also lists option names, so it is rebuilt alongside lsbOption
        ' before the main layout is updated.
        LoadOptionsList(frmMain.tlscboOption)
        frmMain.UpdateLayout(False, True)
    End Sub

    Private Sub btnCopyAssessments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyAssessments.Click
        frmCopyAssessments.ShowDialog()
        ' The copy may change Project, so the controls are reloaded to match.
        UpdateForm()
    End Sub

    Private Sub btnDeleteAssessment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAssessment.Click
        frmDeleteAssessments.ShowDialog()
        UpdateForm()
    End Sub

    Private Sub txtAssessor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessor.TextChanged
        ' Stored on every keystroke with no checks, so an emptied box stores an empty string.
        Project.Assessor = txtAssessor.Text
    End Sub

    Private Sub txtFacilitator_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFacilitator.TextChanged
        Project.CALNETIX_Facilitator = txtFacilitator.Text
    End Sub

    Private Sub txtOperator_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOperator.TextChanged
        Project.CALNETIX_Operator = txtOperator.Text
    End Sub

    Private Sub txtWorkshopLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWorkshopLocation.TextChanged
        Project.WorkshopLocation = txtWorkshopLocation.Text
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        ' Fires on every picker change, including the assignment made by UpdateForm.
        Project.AssessmentDate = dtpDate.Value
    End Sub

    Private Sub txtFacilitatorPost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFacilitatorPost.TextChanged
        Project.CALNETIX_Facilitator_post = txtFacilitatorPost.Text
    End Sub

    Private Sub txtOperatorPost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOperatorPost.TextChanged
        Project.CALNETIX_Operator_post = txtOperatorPost.Text
    End Sub

    Private Sub dtpDatePost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatePost.ValueChanged
        Project.AssessmentDate_post = dtpDatePost.Value
    End Sub

    Private Sub txtWorkshopLocationPost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWorkshopLocationPost.TextChanged
        Project.WorkshopLocation_post = txtWorkshopLocationPost.Text
    End Sub

    Private Sub txtAssessorPost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessorPost.TextChanged
        Project.Assessor_post = txtAssessorPost.Text
    End Sub

    Private Sub txtMapRef_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMapRef.TextChanged
        Project.MapRef = txtMapRef.Text
    End Sub

    Private Sub txtLGA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLGA.TextChanged
        Project.LGA = txtLGA.Text
    End Sub

    Private Sub UpdateForm()
        Dim i As Integer

        txtAssessor.Text = Project.Assessor
        txtFacilitator.Text = Project.CALNETIX_Facilitator
        txtOperator.Text = Project.CALNETIX_Operator
        txtWorkshopLocation.Text = Project.WorkshopLocation
        ' A DateTimePicker throws ArgumentOutOfRangeException if the value lies outside its
        ' MinDate to MaxDate, so Project.AssessmentDate must stay within that range.
        dtpDate.Value = Project.AssessmentDate

        txtMapRef.Text = Project.MapRef
        txtLGA.Text = Project.LGA
        txtProposedWorks.Text = Project.ProposedWorks
        txtAssumptions.Text = Project.Assumptions
        txtConclusions.Text = Project.Conclusions

        txtAssessorPost.Text = Project.Assessor_post
        txtFacilitatorPost.Text = Project.CALNETIX_Facilitator_post
        txtOperatorPost.Text = Project.CALNETIX_Operator_post
        txtWorkshopLocationPost.Text = Project.WorkshopLocation_post
        ' The same range rule applies to AssessmentDate_post.
        dtpDatePost.Value = Project.AssessmentDate_post

        ' Clearing first stops repeated refreshes from appending duplicate entries.
        lsbOption.Items.Clear()
        ' The range 0 To 50 is inclusive, so 51 descriptions are listed and each list index equals
        ' the number passed to GetOptionDesc.
        For i = 0 To 50
            lsbOption.Items.Add(GetOptionDesc(i))
        Next

        ' The loop always adds 51 items, so index 0 exists; each refresh resets the selection to
        ' the first option.
        lsbOption.SelectedIndex = 0

        ' When a header's text changes, its handler fires and rebuilds lists in two other forms,
        ' so one refresh can cause up to three rebuilds of each.
        txtCommentsAHeader.Text = Project.CommentsAHeader
        txtCommentsBHeader.Text = Project.CommentsBHeader
        txtCommentsCHeader.Text = Project.CommentsCHeader
    End Sub

    Private Sub txtProposedWorks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProposedWorks.TextChanged
        ' Multiline text is stored whole on each change, not when the box loses focus.
        Project.ProposedWorks = txtProposedWorks.Text
    End Sub

    Private Sub txtAssumptions_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssumptions.TextChanged
        Project.Assumptions = txtAssumptions.Text
    End Sub

    Private Sub txtConclusions_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConclusions.TextChanged
        Project.Conclusions = txtConclusions.Text
    End Sub

    Private Sub txtCommentsAHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommentsAHeader.TextChanged
        Project.CommentsAHeader = txtCommentsAHeader.Text
        ' Header text is shown in other forms, so frmCopyAssessmentPeriods and frmMain are rebuilt
        ' on every keystroke; the B and C handlers repeat this same order.
        frmCopyAssessmentPeriods.LoadLists()
        frmMain.LoadAssessments(True, True)
    End Sub

    Private Sub txtCommentsBHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommentsBHeader.TextChanged
        Project.CommentsBHeader = txtCommentsBHeader.Text
        frmCopyAssessmentPeriods.LoadLists()
        frmMain.LoadAssessments(True, True)
    End Sub

    Private Sub txtCommentsCHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommentsCHeader.TextChanged
        Project.CommentsCHeader = txtCommentsCHeader.Text
        frmCopyAssessmentPeriods.LoadLists()
        frmMain.LoadAssessments(True, True)
    End Sub
End Class
