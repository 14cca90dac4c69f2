''' <summary>
''' Renames the option selected in frmProjectInfo.lsbOption, whose index is the option number.
''' Option 0, the Base Case, has no name to edit.
''' </summary>
Public Class frmRenameOption
    Private opt As Integer

    Private Sub frmRenameOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        opt = frmProjectInfo.lsbOption.SelectedIndex
        If opt < 0 Then opt = 0
        lblOption.Text = "Option " & opt
        txtOptionName.Text = Project.Options(opt)
        txtOptionName.Enabled = opt > 0
        OK_Button.Enabled = opt > 0
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Project.Options(opt) = txtOptionName.Text.Trim
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
