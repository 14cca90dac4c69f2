' Configuration form whose load path resets its controls while Loading is held true, then
' refreshes them through UpdateForm and LoadAuditList. Closing recomputes every link assessment
' and refreshes the main layout before the form closes. Saving writes Config to a text file in the
' working directory, and resetting overwrites the open configuration with defaults and reloads the
' form. A right-click on either level grid records that grid in CurrentOptions.ContextMenuOwner,
' which the copy-to-clipboard menu item later reads.
Imports System.IO
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadForm()

    End Sub
    Private Sub LoadForm()

        Me.TopLevelControl.Cursor = Cursors.WaitCursor
        ' The earlier Loading value is restored at the end rather than forced to False, so a
        ' caller already loading keeps that state.
        Dim WasLoading As Boolean = Loading
        Loading = True

        cboREFPeriod.SelectedIndex = 0
        UpdateForm()
        LoadAuditList()

        Loading = WasLoading
        ' Save is enabled only when no project file name is set.
        If Project.FileName = "" Then
            btnSave.Enabled = True
        Else : btnSave.Enabled = False
        End If
        Me.TopLevelControl.Cursor = Cursors.Default
        tabTools.SelectedIndex = 0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Links.UpdateAllAssessments(-1)
        frmMain.UpdateLayout(False, True)
        Me.Close()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If PasswordCheck() = True Then
            'config entries are saved in the current directory, not the database
            Dim outfile As Integer = FreeFile()
            ' The path depends on the current directory at click time, not on the project file's
            ' location.
            Dim filename As String = IO.Directory.GetCurrentDirectory & "\NFAconfig.txt"

            FileOpen(outfile, filename, OpenMode.Output)
            Config.Save(outfile)
            MsgBox("NFAconfig.txt saved", MsgBoxStyle.Information)
            FileClose(outfile)
        End If
    End Sub
    Private Sub btnUpdateCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateCurrent.Click

        If MsgBox("All configuration items in currently open file will be over-written with defaults", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' Defaults are loaded first so that the descriptors and mode images rebuilt next come
            ' from them, and LoadForm then shows the new values.
            Config.LoadDefaults()
            Config.DefaultDiff.Clear()
            Config.SetInterfaceDescriptors()
            Config.LoadModeImages()

            LoadForm()
        End If
    End Sub


#Region " LOS figure " '-------------------------------------------------------------------

    Private Sub mnuCopyImageToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyImageToClipboard.Click
        ' The grid name stored by the right-click handler below chooses what gets copied.
        CopyToClipboard(CurrentOptions.ContextMenuOwner)
    End Sub
    Private Sub cmsNetworkMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsNetworkMenu.MouseLeave
        cmsNetworkMenu.Close()
    End Sub
#End Region

    Private Sub dgvLevel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvLevel1.MouseClick, dgvLevel2.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case DirectCast(sender, DataGridView).Name
                Case "dgvLevel1"
                    CurrentOptions.ContextMenuOwner = "dgvLevel1"
                    ' The menu sits at form left plus grid left plus click X, e.g. 100 + 10 + 5 =
                    ' 115, and Y gets an extra 40.
                    cmsNetworkMenu.Show((Me.Left + dgvLevel1.Left + e.X), (Me.Top + dgvLevel1.Top + e.Y) + 40)
                Case "dgvLevel2"
                    CurrentOptions.ContextMenuOwner = "dgvLevel2"
                    cmsNetworkMenu.Show((Me.Left + dgvLevel2.Left + e.X), (Me.Top + dgvLevel2.Top + e.Y) + 40)
            End Select


        End If
    End Sub

End Class
