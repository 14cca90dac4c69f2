Imports CALNETIX.Draw

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Map clicks. Network coordinates are the picture point plus TopLeft. The right button opens
    ''' cmsNetworkMenu, whose Opening handler filters the items by what lies at SelectedLoc. The
    ''' left button selects in the current view, or finishes the link or rectangle tool that a
    ''' menu item started.
    ''' </summary>
    Private Sub picMain_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseClick
        SelectedLoc = New Point(e.X + CurrentOptions.TopLeft(True).X, e.Y + CurrentOptions.TopLeft(True).Y)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            CurrentOptions.ContextMenuOwner = "picMain"
            Me.cmsNetworkMenu.Show(picMain, e.Location)
            Exit Sub
        End If
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Select Case CurrentOptions.CurrentTool
            Case Tool.Modify
                ' Intersections are tested first, then links, then features; one object is selected.
                Intersections.CurrentKey = ""
                Links.CurrentKey(True) = ""
                Features.CurrentKey = ""
                If Intersections.SetCurrent(SelectedLoc.X, SelectedLoc.Y) = "" Then
                    If Links.SetCurrent(SelectedLoc.X, SelectedLoc.Y, False) = "" Then
                        Features.SetCurrent(SelectedLoc.X, SelectedLoc.Y)
                    End If
                End If
                UpdateLayout(False, False)

            Case Tool.Gaps, Tool.Assessment, Tool.PostAssessment, Tool.ThruputView
                ' A link approach is picked by its handle, which also sets Links.Direction.
                Links.SetCurrent(SelectedLoc.X, SelectedLoc.Y, True)
                UpdateLayout(False, True)

            Case Tool.AddLink
                Dim k As String = Intersections.GetKey(SelectedLoc.X, SelectedLoc.Y, False)
                If k <> "" Then
                    ' Draw.Main puts the confirmed link's label and selector point halfway along it.
                    Links.AddConfirm(k, Intersections.Item(k).Location)
                Else
                    Links.RemoveTemp()
                End If
                Links.CurrentKey(True) = ""
                CurrentOptions.CurrentTool = Tool.Modify

            Case Tool.DeleteSelect, Tool.CropSelect, Tool.StretchSelect
                ' The menu item took the undo point and RectStartloc; this click is the second corner.
                Dim r As Rectangle = Rectangle.FromLTRB(Math.Min(RectStartloc.X, SelectedLoc.X), Math.Min(RectStartloc.Y, SelectedLoc.Y), Math.Max(RectStartloc.X, SelectedLoc.X), Math.Max(RectStartloc.Y, SelectedLoc.Y))
                Select Case CurrentOptions.CurrentTool
                    Case Tool.DeleteSelect
                        RemoveNetwork(r, True)
                    Case Tool.CropSelect
                        ClipNetwork(r, True)
                    Case Tool.StretchSelect
                        Dim c As New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
                        StretchExtent(1.25, c, c, r)
                End Select
                CurrentOptions.CurrentTool = Tool.Modify
        End Select
    End Sub

    ''' <summary>
    ''' Map moves: the rubber band of a link being added or of a rectangle tool, and dragging the
    ''' selected intersection (its links follow) or feature with the left button in Modify view.
    ''' </summary>
    Private Sub picMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseMove
        If formLoading Then Exit Sub
        Dim loc As New Point(e.X + CurrentOptions.TopLeft(True).X, e.Y + CurrentOptions.TopLeft(True).Y)

        Select Case CurrentOptions.CurrentTool
            Case Tool.AddLink
                If Links.CurrentKey(True) <> "" Then
                    Links.SetLocation2(Links.CurrentKey(True), loc)
                    basDraw.Main(picMain, CurrentOptions)
                End If

            Case Tool.DeleteSelect, Tool.CropSelect, Tool.StretchSelect
                basDraw.Main(picMain, CurrentOptions)
                Using g As Graphics = Graphics.FromImage(picMain.Image), p As New Pen(Color.Red)
                    p.DashStyle = Drawing2D.DashStyle.Dash
                    Dim a As New Point(RectStartloc.X - CurrentOptions.TopLeft(True).X, RectStartloc.Y - CurrentOptions.TopLeft(True).Y)
                    g.DrawRectangle(p, Math.Min(a.X, e.X), Math.Min(a.Y, e.Y), Math.Abs(e.X - a.X), Math.Abs(e.Y - a.Y))
                End Using
                picMain.Refresh()

            Case Tool.Modify
                If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
                ' Only the object under the pointer is dragged; a press elsewhere moves nothing.
                If Intersections.CurrentKey <> "" Then
                    If Intersections.GetKey(loc.X, loc.Y, True) <> Intersections.CurrentKey Then Exit Sub
                    Intersections.SetLocation(Intersections.CurrentKey, loc)
                    Links.Update(Intersections.CurrentKey, Intersections.Item(Intersections.CurrentKey).Location)
                    basDraw.Main(picMain, CurrentOptions)
                ElseIf Features.CurrentKey <> "" Then
                    If Features.GetKey(loc.X, loc.Y) <> Features.CurrentKey Then Exit Sub
                    Features.SetLocation(Features.CurrentKey, loc)
                    basDraw.Main(picMain, CurrentOptions)
                End If
        End Select
    End Sub

End Class
