''' <summary>
''' Handles the option summary window, which shows two pictures, picSummary and picTotal, and a
''' right-click menu that copies an image to the clipboard. A right click stores the picture's name
''' in CurrentOptions.ContextMenuOwner, and the copy handler passes that name to CopyToClipboard.
''' UpdateSize sets the height from the number of used options and, at level 1, hides picSummary.
''' </summary>
Public Class frmOptionSummary

    Private Sub mnuCopyImageToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyImageToClipboard.Click
        CopyToClipboard(CurrentOptions.ContextMenuOwner)
    End Sub

    Private Sub cmsNetworkMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsNetworkMenu.MouseLeave
        cmsNetworkMenu.Close()
    End Sub

    Private Sub picSummary_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSummary.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CurrentOptions.ContextMenuOwner = "OptionSummary_picSummary"
            ' The menu is placed using the click position plus the form and picture offsets and 20
            ' more pixels down.
            cmsNetworkMenu.Show(e.X + Me.Left, e.Y + Me.Top + picSummary.Top + 20)
        End If
    End Sub

    Private Sub picTotal_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTotal.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CurrentOptions.ContextMenuOwner = "OptionSummary_picTotal"
            cmsNetworkMenu.Show(e.X + Me.Left + picTotal.Left, e.Y + Me.Top + picTotal.Top + 20)
        End If
    End Sub

    Sub UpdateSize()
        Dim tempOptions As New clsOptions
        tempOptions = CurrentOptions.Clone()

        'Set the form's dimensions for drawing the table.
        Dim numtableentries As Integer
        numtableentries = Links.UsedOptions(tempOptions.CALNETIX_Level).Count

        ' Allows 19 pixels for each used option plus four more rows; for example, 6 options give
        ' (6 + 4) * 19 = 190.
        picSummary.Height = (numtableentries + 4) * 19
        picTotal.Height = picSummary.Height

        If tempOptions.CALNETIX_Level = 1 Then
            picSummary.Width = 0
            picTotal.Width = Me.Width
            picTotal.Left = 0
        Else
            picSummary.Width = Me.Width / 2
            picTotal.Width = picSummary.Width
            picSummary.Left = 0
            picTotal.Left = picSummary.Left + picSummary.Width
        End If

        Me.Height = picSummary.Height
        ' The form ends up 30 pixels taller than the pictures.
        Me.Height = picSummary.Height + 30

    End Sub
End Class
