' Handles the main form's map-editing commands. These cover right-click menus over the summary,
' total and legend pictures, clipboard export, undo, and creating, splitting, reversing, deleting
' and reordering network objects. It also writes edits from the property controls back into the
' currently selected intersection, link or feature. All handlers share the Intersections, Links
' and Features collections, whose CurrentKey marks the selection, plus SelectedLoc, CurrentOptions
' and Undos. Each menu edit calls Undos.Add with a label before it changes anything. Each handler
' ends by redrawing with basDraw.Main or UpdateLayout. Property handlers act only on the object
' selected when the control changes.
Imports System
Imports System.IO
Imports System.Drawing.Printing
Imports CALNETIX.Draw

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records which picture opened the menu in CurrentOptions.ContextMenuOwner, so that Copy Image
    ''' later copies that picture. The menu position adds the click point, relative to the picture,
    ''' to the form and picture offsets plus the toolstrip height.
    ''' </summary>
    Private Sub picSummary_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSummary.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CurrentOptions.ContextMenuOwner = "picSummary"
            Me.cmsNetworkMenu.Show(e.X + Me.Left + Me.picSummary.Left, e.Y + Me.Top + Me.picSummary.Top + Me.ToolStrip1.Height)
        End If
    End Sub

    ''' <summary>
    ''' Works the same as the summary picture handler, but positions the menu against picTotal's
    ''' offsets.
    ''' </summary>
    Private Sub picTotal_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTotal.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CurrentOptions.ContextMenuOwner = "picTotal"
            Me.cmsNetworkMenu.Show(e.X + Me.Left + Me.picTotal.Left, e.Y + Me.Top + Me.picTotal.Top + Me.ToolStrip1.Height)
        End If
    End Sub

    ''' <summary>
    ''' Positions the menu using tabLegendDisplay's offsets rather than picLegend's own, plus a
    ''' fixed 20 pixels vertically.
    ''' </summary>
    Private Sub picLegend_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLegend.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CurrentOptions.ContextMenuOwner = "picLegend"
            Me.cmsNetworkMenu.Show(e.X + Me.Left + Me.tabLegendDisplay.Left, e.Y + Me.Top + Me.tabLegendDisplay.Top + 20 + Me.ToolStrip1.Height)
        End If
    End Sub

    ''' <summary>
    ''' Restores the most recent undo entry and then rebuilds the layout so the map shows the
    ''' restored network.
    ''' </summary>
    Private Sub mnuUndoLastChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndoLastChange.Click
        Undos.RestoreLast()
        UpdateLayout(False, False)
    End Sub

    ''' <summary>
    ''' Copies whichever picture last opened the shared context menu, as recorded by the right-click
    ''' handlers.
    ''' </summary>
    Private Sub mnuCopyImageToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopyImageToClipboard.Click
        CopyToClipboard(CurrentOptions.ContextMenuOwner)
    End Sub

    ''' <summary>
    ''' Renders the whole network off-screen rather than copying the visible view. The rectangle
    ''' from GetNetworkRectangle sizes a new PictureBox and bitmap. TopLeft is moved to that
    ''' rectangle's corner on the object returned by CurrentOptions.Clone, not on CurrentOptions,
    ''' before basDraw.Main draws into the bitmap.
    ''' </summary>
    Private Sub mnuCopyWholeMapToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopyWholeMapToClipboard.Click
        Dim newRect As Rectangle = GetNetworkRectangle(100, 100, 100, 100)
        Dim newoptions As clsOptions = CurrentOptions.Clone
        newoptions.TopLeft(False) = New Drawing.Point(newRect.Left, newRect.Top)
        Dim newpic2 As New PictureBox
        newpic2.BackColor = Color.White
        newpic2.Width = newRect.Width
        newpic2.Height = newRect.Height
        newpic2.Image = New Bitmap(newRect.Width, newRect.Height)
        basDraw.Main(newpic2, newoptions)

        'This resizes large exports to ensure they won't overflow the clipboard
        If newRect.Width * newRect.Height > 4000000 Then
            ' Dividing both sides by the square root of the area ratio keeps the aspect ratio and
            ' brings the area to about 4,000,000 pixels. For example, 4000 x 2000 is 8,000,000
            ' pixels, giving a ratio of 2 and a scale of about 1.414, so the bitmap becomes about
            ' 2828 x 1414.
            Dim newscale As Single = Math.Sqrt(newRect.Width * newRect.Height / 4000000)
            Dim bm1 As New Bitmap(CInt(newRect.Width / newscale), CInt(newRect.Height / newscale))
            Dim g As Graphics = Graphics.FromImage(bm1)
            ' High-quality interpolation gives a smoother result when the full-size render is
            ' shrunk into the smaller bitmap.
            g.InterpolationMode = Drawing2D.InterpolationMode.High
            g.DrawImage(newpic2.Image, 0, 0, bm1.Width, bm1.Height)
            ' The Graphics object is released before the bitmap goes to the clipboard. Only the
            ' scaled bitmap is placed there; the full-size image is not.
            g.Dispose()
            Clipboard.SetDataObject(bm1)
        Else
            Clipboard.SetDataObject(newpic2.Image)
        End If
    End Sub

    ''' <summary>
    ''' Selects every cell so GetClipboardContent covers the whole grid, with header text included.
    ''' It then clears the selection, so the grid does not stay all-selected; any earlier selection
    ''' is not restored.
    ''' </summary>
    Private Sub mnuCopyTableToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopyTableToClipboard.Click
        dgvEdit.SelectAll()
        dgvEdit.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Clipboard.SetDataObject((dgvEdit.GetClipboardContent()))
        dgvEdit.ClearSelection()
    End Sub

    Private Sub mnuCopyAssessmentToOtherPeriods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyAssessmentToOtherPeriods.Click
        ' Opens the copy-assessment dialog modally; this handler does no further work after it
        ' closes.
        My.Forms.frmCopyAssessmentPeriods.ShowDialog()
    End Sub

#Region "Object Creation Copying and Deleting Functions"

    ''' <summary>
    ''' Clears the selection in all three collections, so only the new object ends up selected. It
    ''' adds an intersection at SelectedLoc with the value 50, then selects it through SetCurrent at
    ''' the same coordinates.
    ''' </summary>
    Private Sub mnuAddIntersection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddIntersection.Click
        Undos.Add("Add Intersection")
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        Features.CurrentKey = ""
        Intersections.Add(SelectedLoc, 50, "")
        Intersections.SetCurrent(SelectedLoc.X, SelectedLoc.Y)
        UpdateLayout(False, False)
    End Sub

    ''' <summary>
    ''' Identical to adding an intersection except for the value 35 passed to Intersections.Add in
    ''' place of 50.
    ''' </summary>
    Private Sub mnuAddMinorIntersection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddMinorIntersection.Click
        Undos.Add("Add Minor Intersection")
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        Features.CurrentKey = ""
        Intersections.Add(SelectedLoc, 35, "")
        Intersections.SetCurrent(SelectedLoc.X, SelectedLoc.Y)
        UpdateLayout(False, False)
    End Sub

    ''' <summary>
    ''' Only starts a link here. If an intersection lies at SelectedLoc, AddTemp begins a temporary
    ''' link from its key and location, and the tool switches to Tool.AddLink. If there is none, k
    ''' is empty and nothing starts, but the undo entry is still recorded and the map redrawn.
    ''' </summary>
    Private Sub mnuAddLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddLink.Click
        Undos.Add("Add Link")
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        Features.CurrentKey = ""
        Dim k As String = Intersections.GetKey(SelectedLoc.X, SelectedLoc.Y, False)
        If k <> "" Then
            Links.AddTemp(Intersections.Item(k).Key, Intersections.Item(k).Location)
            CurrentOptions.CurrentTool(True) = Tool.AddLink
        End If
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' Adds a feature at SelectedLoc and selects it by the same coordinates, following the same
    ''' steps as adding an intersection.
    ''' </summary>
    Private Sub mnuAddFeature_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddFeature.Click
        Undos.Add("Add Feature")
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        Features.CurrentKey = ""
        Features.Add(SelectedLoc)
        Features.SetCurrent(SelectedLoc.X, SelectedLoc.Y)
        UpdateLayout(False, False)
    End Sub

    ''' <summary>
    ''' Links.SetCurrent returns an empty string when no link is at SelectedLoc, and then Split is
    ''' skipped. After a split, all selections are cleared again, so nothing stays selected.
    ''' </summary>
    Private Sub mnuSplitLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSplitLink.Click
        Undos.Add("Split Link")
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        Features.CurrentKey = ""
        If Links.SetCurrent(SelectedLoc.X, SelectedLoc.Y, False) <> "" Then Links.Split(Links.CurrentKey(True))
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        Features.CurrentKey = ""
        UpdateLayout(False, True)
    End Sub

    ''' <summary>
    ''' Like splitting, but the reversed link stays selected after Reverse because the keys are not
    ''' cleared afterwards.
    ''' </summary>
    Private Sub mnuReverseLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReverseLink.Click
        Undos.Add("Reverse Link")
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        Features.CurrentKey = ""
        If Links.SetCurrent(SelectedLoc.X, SelectedLoc.Y, False) <> "" Then Links.Reverse(Links.CurrentKey(True))
        UpdateLayout(False, True)
    End Sub

    ''' <summary>
    ''' DeleteObject acts on whatever is currently selected. The undo entry is recorded first.
    ''' </summary>
    Private Sub mnuDeleteObject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteObject.Click
        Undos.Add("Delete Object")
        DeleteObject()
        UpdateLayout(False, True)
    End Sub

    ''' <summary>
    ''' Does not delete anything here. It arms the DeleteSelect tool and stores SelectedLoc as the
    ''' rectangle's first corner. The undo entry is recorded now, before the rectangle is completed.
    ''' </summary>
    Private Sub mnuDeleteNetworkInRectangle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteNetworkInRectangle.Click
        Undos.Add("Delete Network In Rectangle")
        CurrentOptions.CurrentTool(True) = Tool.DeleteSelect
        RectStartloc = SelectedLoc
    End Sub

    ''' <summary>
    ''' Moves the current feature to the end of Features.List. The object is taken out before
    ''' Remove, so the same instance can be re-added. There is no empty-key check, so this relies on
    ''' a feature being selected.
    ''' </summary>
    Private Sub mnuBringToFront_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBringToFront.Click
        Undos.Add("Bring Feature to front")
        Dim temp As clsFeature = Features.List.Item(Features.CurrentKey)
        Features.Remove(Features.CurrentKey)
        Features.List.Add(temp)
        UpdateLayout(False, True)
    End Sub

    ''' <summary>
    ''' Same as bring-to-front, except the feature is inserted at index 0 of Features.List instead
    ''' of appended.
    ''' </summary>
    Private Sub mnuSendToBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSendToBack.Click
        Undos.Add("Send Feature to back")
        Dim temp As clsFeature = Features.List.Item(Features.CurrentKey)
        Features.Remove(Features.CurrentKey)
        Features.List.Insert(0, temp)
        UpdateLayout(False, True)
    End Sub

    ''' <summary>
    ''' Places the copy 50 pixels right of and below the original. For example, a feature at (200,
    ''' 120) is copied to (250, 170). Intersection and link selections are cleared, but
    ''' Features.CurrentKey is left unchanged here.
    ''' </summary>
    Private Sub mnuCopyFeature_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopyFeature.Click
        Undos.Add("Copy Feature")
        Dim temp As clsFeature = Features.List.Item(Features.CurrentKey)
        Dim location As New Point(temp.Location.X + 50, temp.Location.Y + 50)
        Features.AddCopy(location, temp)
        Intersections.CurrentKey = ""
        Links.CurrentKey(True) = ""
        basDraw.Main(picMain, CurrentOptions)
        UpdateLayout(False, True)
    End Sub

#End Region

#Region "Changing Properties of Selected Objects"
    ''' <summary>
    ''' Writes the ID on every keystroke. The empty-key check makes text changes do nothing when no
    ''' intersection is selected.
    ''' </summary>
    Private Sub txtIntersectionID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIntersectionID.TextChanged
        If Intersections.CurrentKey <> "" Then
            Intersections.Item(Intersections.CurrentKey).ID = txtIntersectionID.Text
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' The formLoading check stops values set while the controls are being filled from a selection
    ''' from being written back to the object.
    ''' </summary>
    Private Sub numDiameter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDiameter.ValueChanged
        If formLoading Then Exit Sub
        If Intersections.CurrentKey <> "" Then
            Intersections.Item(Intersections.CurrentKey).Diameter = numDiameter.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the intersection handler, this writes without checking CurrentKey. It relies on a
    ''' link being current whenever this text box changes.
    ''' </summary>
    Private Sub txtLinkID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLinkID.TextChanged
        Links.Item(Links.CurrentKey(True)).ID = txtLinkID.Text
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' Re-syncs the link's PriorityRoutes from every B item on each change. Item i maps to route i
    ''' + 7, so checking item 2 adds route 9. Checked routes are added only if absent and unchecked
    ''' ones removed only if present, so the list never holds duplicates.
    ''' </summary>
    Private Sub clbPriorityRoutesB_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbPriorityRoutesB.SelectedValueChanged
        Dim i, j As Integer
        For i = 0 To clbPriorityRoutesB.Items.Count - 1
            j = i + 6 + 1
            If clbPriorityRoutesB.GetItemChecked(i) Then
                If Links.Item(Links.CurrentKey(True)).PriorityRoutes.Contains(j) = False Then Links.Item(Links.CurrentKey(True)).PriorityRoutes.Add(j)
            Else
                If Links.Item(Links.CurrentKey(True)).PriorityRoutes.Contains(j) Then Links.Item(Links.CurrentKey(True)).PriorityRoutes.Remove(j)
            End If
        Next
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' Treats list A as a single choice. It unchecks every item and removes routes 0 to Count - 1
    ''' from the link, then checks the chosen item. It adds that index only when it is above 0, so
    ''' item 0 leaves no A route. For example, choosing item 3 keeps any B routes of 7 and up and
    ''' adds route 3.
    ''' </summary>
    Private Sub clbPriorityRoutesA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbPriorityRoutesA.SelectedIndexChanged
        Dim i, x As Integer
        x = clbPriorityRoutesA.SelectedIndex
        If x = -1 Then Exit Sub
        For i = 0 To clbPriorityRoutesA.Items.Count - 1
            clbPriorityRoutesA.SetItemChecked(i, False)
            If Links.Item(Links.CurrentKey(True)).PriorityRoutes.Contains(i) Then Links.Item(Links.CurrentKey(True)).PriorityRoutes.Remove(i)
        Next
        clbPriorityRoutesA.SetItemChecked(x, True)
        If x > 0 Then Links.Item(Links.CurrentKey(True)).PriorityRoutes.Add(x)
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' Same add-if-absent and remove-if-present sync as list B, but the item index itself is stored
    ''' as the network number.
    ''' </summary>
    Private Sub clbPrincipalNetwork_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbPrincipalNetwork.SelectedValueChanged
        Dim i As Integer
        For i = 0 To clbPrincipalNetwork.Items.Count - 1
            If clbPrincipalNetwork.GetItemChecked(i) Then
                If Links.Item(Links.CurrentKey(True)).PrincipalNetworks.Contains(i) = False Then Links.Item(Links.CurrentKey(True)).PrincipalNetworks.Add(i)
            Else
                If Links.Item(Links.CurrentKey(True)).PrincipalNetworks.Contains(i) Then Links.Item(Links.CurrentKey(True)).PrincipalNetworks.Remove(i)
            End If
        Next
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' Single-choice list that can also be emptied. If the clicked item ends up unchecked, n
    ''' becomes -1. All items and the link's Places are then cleared, and the handler exits before
    ''' adding anything.
    ''' </summary>
    Private Sub clbPlace_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbPlace.SelectedValueChanged
        Dim i, n As Integer
        n = clbPlace.SelectedIndex
        If clbPlace.GetItemChecked(n) = False Then n = -1
        For i = 0 To clbPlace.Items.Count - 1
            clbPlace.SetItemChecked(i, False)
            If Links.Item(Links.CurrentKey(True)).Places.Contains(i) Then Links.Item(Links.CurrentKey(True)).Places.Remove(i)
        Next
        ' At this point an unchecked click has already emptied Places. Exiting here also skips the
        ' redraw.
        If n = -1 Then Exit Sub
        clbPlace.SetItemChecked(n, True)
        Links.Item(Links.CurrentKey(True)).Places.Add(n)
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' Same guarded, per-keystroke ID write as for intersections, applied to the current feature.
    ''' </summary>
    Private Sub txtFeatureID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFeatureID.TextChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).ID = txtFeatureID.Text
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Width and height are set separately, each guarded by formLoading and a current feature.
    ''' </summary>
    Private Sub numFeatureWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFeatureWidth.ValueChanged
        If formLoading Then Exit Sub
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).Size.Width = numFeatureWidth.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub numFeatureHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFeatureHeight.ValueChanged
        If formLoading Then Exit Sub
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).Size.Height = numFeatureHeight.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub numArrowLength_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numArrowLength.ValueChanged
        If formLoading Then Exit Sub
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).arrowLength = numArrowLength.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Stores the combo's SelectedIndex itself as the shape value, so the order of the combo items
    ''' defines the shape numbering.
    ''' </summary>
    Private Sub cboFeatureShape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeatureShape.SelectedIndexChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).shape = cboFeatureShape.SelectedIndex
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' The button's back colour is set to the chosen colour so it shows the feature's background
    ''' colour. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub btnBgdColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBgdColor.Click
        If Features.CurrentKey <> "" Then
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                btnBgdColor.BackColor = dlgColor.Color
                Features.Item(Features.CurrentKey).graphicBgdColor = dlgColor.Color
                basDraw.Main(picMain, CurrentOptions)
            End If
        End If
    End Sub

    ''' <summary>
    ''' As with the shape, the line type is stored as the combo's index.
    ''' </summary>
    Private Sub cboFeatureLineType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeatureLineType.SelectedIndexChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).lineType = cboFeatureLineType.SelectedIndex
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the eight arrow boxes numbered 1 to 9 without 5. It guards on Loading
    ''' rather than formLoading. arrowLocs is rebuilt from every box on each change, so it always
    ''' lists the checked positions in ascending order.
    ''' </summary>
    Private Sub chbArrowLoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbArrowLoc1.CheckedChanged, chbArrowLoc2.CheckedChanged, chbArrowLoc3.CheckedChanged, chbArrowLoc4.CheckedChanged, chbArrowLoc6.CheckedChanged, chbArrowLoc7.CheckedChanged, chbArrowLoc8.CheckedChanged, chbArrowLoc9.CheckedChanged
        If Not Loading Then
            If Features.CurrentKey <> "" Then
                Dim i As Integer
                i = Val(Strings.Right(CType(sender, CheckBox).Name, 1))
                Features.Item(Features.CurrentKey).arrowLocs.Clear()
                For i = 1 To 9
                    If i <> 5 Then
                        ' Each box is looked up by name inside grpGraphicOptions. Position 5 is
                        ' skipped because no chbArrowLoc5 is wired to this handler.
                        If CType(basMain.GetControlByName(grpGraphicOptions, "chbArrowLoc" & i), CheckBox).Checked Then Features.Item(Features.CurrentKey).arrowLocs.Add(i)
                    End If
                Next
                basDraw.Main(picMain, CurrentOptions)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces periodhide with the indices currently checked in clbPeriodHide, so the list mirrors
    ''' the control after each change.
    ''' </summary>
    Private Sub clbPeriodHide_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbPeriodHide.SelectedIndexChanged
        If Loading Then Exit Sub
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).periodhide.Clear()
            Dim i As Integer
            For Each i In clbPeriodHide.CheckedIndices
                Features.Item(Features.CurrentKey).periodhide.Add(i)
            Next
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Assigns the selected combo item object directly as the font size.
    ''' </summary>
    Private Sub cboFeatureFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeatureFontSize.SelectedIndexChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).fontSize = cboFeatureFontSize.SelectedItem
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub chbFeatureCentreText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbFeatureCentreText.CheckedChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).centreText = chbFeatureCentreText.Checked
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub chbFeatureFontBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbFeatureFontBold.CheckedChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).fontBold = chbFeatureFontBold.Checked
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub chbFeatureUnderlineText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbFeatureUnderlineText.CheckedChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).underlineText = chbFeatureUnderlineText.Checked
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub chbFeatureWrapText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbFeatureWrapText.CheckedChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).wrapText = chbFeatureWrapText.Checked
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Writes without checking Features.CurrentKey, so a feature must be selected when this box
    ''' changes.
    ''' </summary>
    Private Sub chbIDVerticalFeature_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIDVerticalFeature.CheckedChanged
        Features.Item(Features.CurrentKey).IDVertical = chbIDVerticalFeature.Checked
        basDraw.Main(picMain, CurrentOptions)
    End Sub


    ''' <summary>
    ''' Zoom, rotation and transparency follow the same pattern: skip while the form loads, then
    ''' write only when a feature is selected.
    ''' </summary>
    Private Sub numGraphicZoom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numGraphicZoom.ValueChanged
        If formLoading Then Exit Sub
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).graphicZoom = numGraphicZoom.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub numRotation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numRotation.ValueChanged
        If formLoading Then Exit Sub
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).graphicRotation = numRotation.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    Private Sub numTransparency_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTransparency.ValueChanged
        If formLoading Then Exit Sub
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).graphicTransparency = numTransparency.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Stores the sync-zoom flag without a formLoading check, unlike the numeric graphic settings.
    ''' </summary>
    Private Sub chbGraphicSync_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbGraphicSync.CheckedChanged
        If Features.CurrentKey <> "" Then
            Features.Item(Features.CurrentKey).graphicSyncZoom = chbGraphicSync.Checked
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Offers .bmp files starting from the current working directory. Only the file name, without
    ''' its folder, is kept in graphicfile, while the image itself is loaded from the full chosen
    ''' path. Cancelling leaves the feature unchanged.
    ''' </summary>
    Private Sub picGraphic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGraphic.Click
        dlgOpenFile.InitialDirectory = Directory.GetCurrentDirectory()
        dlgOpenFile.Filter = "Graphics Files|" & "*.bmp"
        dlgOpenFile.FileName = ""
        If dlgOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Features.Item(Features.CurrentKey).graphicfile = Path.GetFileName(dlgOpenFile.FileName)
            Features.Item(Features.CurrentKey).graphic = Image.FromFile(dlgOpenFile.FileName)
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' The link property handlers below write to Links.Item(Links.CurrentKey(True)) without
    ''' checking the key, so they rely on a link being selected.
    ''' </summary>
    Private Sub chbIDVerticalLink_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIDVerticalLink.CheckedChanged
        Links.Item(Links.CurrentKey(True)).IDVertical = chbIDVerticalLink.Checked
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub cboLinkFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLinkFontSize.SelectedIndexChanged
        Links.Item(Links.CurrentKey(True)).fontSize = cboLinkFontSize.SelectedItem
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub chbLinkFontBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbLinkFontBold.CheckedChanged
        Links.Item(Links.CurrentKey(True)).fontBold = chbLinkFontBold.Checked
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub chbLinkUnderlineText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbLinkUnderlineText.CheckedChanged
        Links.Item(Links.CurrentKey(True)).underlineText = chbLinkUnderlineText.Checked
        basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' NoAssess is indexed, and the two check boxes set entries 0 and 1.
    ''' </summary>
    Private Sub chbLinkNoAssess0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbLinkNoAssess0.CheckedChanged
        Links.Item(Links.CurrentKey(True)).NoAssess(0) = chbLinkNoAssess0.Checked
        basDraw.Main(picMain, CurrentOptions)
    End Sub
    Private Sub chbLinkNoAssess1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbLinkNoAssess1.CheckedChanged
        Links.Item(Links.CurrentKey(True)).NoAssess(1) = chbLinkNoAssess1.Checked
        basDraw.Main(picMain, CurrentOptions)
    End Sub


    ''' <summary>
    ''' The link offset handlers are guarded only by formLoading. The intersection versions below
    ''' write to the current intersection in the same way.
    ''' </summary>
    Private Sub numIDDisplayOffsetX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIDDisplayOffsetX.ValueChanged
        If Not formLoading Then
            Links.Item(Links.CurrentKey(True)).IDDisplayOffsetX = numIDDisplayOffsetX.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub
    Private Sub numIDDisplayOffsetXInter_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numIDDisplayOffsetXInter.ValueChanged
        If Not formLoading Then
            Intersections.Item(Intersections.CurrentKey).IDDisplayOffsetX = numIDDisplayOffsetXInter.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub
    Private Sub numIDDisplayOffsetYInter_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numIDDisplayOffsetYInter.ValueChanged
        If Not formLoading Then
            Intersections.Item(Intersections.CurrentKey).IDDisplayOffsetY = numIDDisplayOffsetYInter.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub
    Private Sub numIDDisplayOffsetY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numIDDisplayOffsetY.ValueChanged
        If Not formLoading Then
            Links.Item(Links.CurrentKey(True)).IDDisplayOffsetY = numIDDisplayOffsetY.Value
            basDraw.Main(picMain, CurrentOptions)
        End If
    End Sub

    ''' <summary>
    ''' Writes without checking Intersections.CurrentKey, so an intersection must be selected when
    ''' this box changes.
    ''' </summary>
    Private Sub chbIDVerticalInter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIDVerticalInter.CheckedChanged
        Intersections.Item(Intersections.CurrentKey).IDVertical = chbIDVerticalInter.Checked
        basDraw.Main(picMain, CurrentOptions)
    End Sub
#End Region

End Class
