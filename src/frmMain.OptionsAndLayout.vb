' Handles the main form's view commands (zoom, recentre, stretch and crop), the toolbar's period,
' level and option choices, and the display-tab settings. Most handlers write the new value into
' CurrentOptions, the current link or the feature list, then refresh the view through
' Draw.basDraw.Main, LoadAssessments, SummaryTotalGraphs or the fuller UpdateLayout. UpdateLayout
' picks which panels and toolbar items show for CurrentOptions.CurrentTool, then calls
' UpdateSplitLayout, which sizes the map picture box and its scroll bars over a 0 to 5000 scroll
' range. The shared formLoading flag is raised while layout code sets controls, so guarded
' handlers skip their own work. UpdateLayout does nothing until picMain has an image, unless it is
' called with initialise set.
Imports System.IO
Imports CALNETIX.Draw

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Doubles the drawing scale about the centre of the visible map area and records an undo entry
    ''' before the network is changed.
    ''' </summary>
    Private Sub mnuZoomInBig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZoomInBig.Click
        Dim DrawScale As Single
        Dim Loc As Point

        Undos.Add("Zoom In")

        DrawScale = 2

        ' The centre is the view's top-left plus half the picture box size; with TopLeft (2100,
        ' 2264) and an 800 by 473 box this gives (2500, 2500), because CInt rounds 2500.5 to the
        ' even 2500.
        Loc = New Point(CInt(CurrentOptions.TopLeft(True).X + picMain.Width / 2), CInt(CurrentOptions.TopLeft(True).Y + picMain.Height / 2))

        StretchNetwork(DrawScale, Loc, GetNetworkRectangle(0, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Uses the same call as zoom-in, but with a scale of 1, so the network is re-placed about the
    ''' view centre without being enlarged.
    ''' </summary>
    Private Sub mnuRecentreNetwork_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRecentreNetwork.Click
        Dim DrawScale As Single
        Dim Loc As Point

        Undos.Add("Recentre Network")

        DrawScale = 1

        Loc = New Point(CInt(CurrentOptions.TopLeft(True).X + picMain.Width / 2), CInt(CurrentOptions.TopLeft(True).Y + picMain.Height / 2))

        StretchNetwork(DrawScale, Loc, GetNetworkRectangle(0, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Only switches to the stretch-select tool and seeds the rectangle start from the current
    ''' selected location; the stretch is not carried out here.
    ''' </summary>
    Private Sub mnuStretchNetworkInRectanglex125_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStretchNetworkInRectanglex125.Click
        Undos.Add("Stretch Network in rectangle")
        CurrentOptions.CurrentTool = Tool.StretchSelect
        RectStartloc = SelectedLoc
    End Sub

    ''' <summary>
    ''' The undo entry is recorded before the confirmation prompt, so it is added whether or not the
    ''' user confirms.
    ''' </summary>
    Private Sub mnuCropNetworkToViewArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCropNetworkToViewArea.Click
        'Clip network
        Dim R As Rectangle

        Undos.Add("Crop Network to View Area")

        If MsgBox("Network data will be removed outside current viewing area. Are you sure you want to proceed?", vbOKCancel) = vbOK Then
            Me.Cursor = Cursors.WaitCursor

            ' The clip rectangle is in picture box coordinates, starting at 0,0 and covering the
            ' whole visible map.
            R = New Rectangle(0, 0, picMain.Width, picMain.Height)

            ClipNetwork(R, False)

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Like the stretch command, this only arms the crop-select tool and sets the rectangle start;
    ''' no clipping happens here.
    ''' </summary>
    Private Sub mnuCropNetworkToRectangle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCropNetworkToRectangle.Click
        'Clip network
        Undos.Add("Crop Network to rectangle")


        CurrentOptions.CurrentTool = Tool.CropSelect
        RectStartloc = SelectedLoc

    End Sub

    Private Sub tlscboPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlscboPeriod.SelectedIndexChanged
        Dim cbo As ToolStripComboBox
        ' The combo is taken from the field rather than from sender, so it is always the toolbar
        ' period combo.
        cbo = CType(tlscboPeriod,
        ToolStripComboBox)

        ' A list with a single entry maps to period 10. This is the value UpdateLayout sets when
        ' it loads the single-entry period list, and it swaps 10 back to 0 when it loads the
        ' per-period list.
        If cbo.Items.Count = 1 Then
            SetPeriod(10)
        Else
            SetPeriod(cbo.SelectedIndex)
        End If

        ' Skipped while loading, because UpdateLayout itself changes this combo and would
        ' otherwise call back into itself.
        If formLoading = False Then UpdateLayout()
    End Sub

    Private Sub tlstxtLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnLevel1.Click, tlsbtnLevel2.Click
        Dim tlstxt As ToolStripButton
        Dim Level As Integer

        tlstxt = CType(sender, ToolStripButton)

        ' Only the two level buttons are wired to this handler; any other name would leave Level
        ' at 0.
        Select Case tlstxt.Name
            Case "tlsbtnLevel1"
                Level = 1
            Case "tlsbtnLevel2"
                Level = 2
        End Select

        SetLevel(Level)

        ' From any other tool (Modify, Gaps, ThruputView) choosing a level moves to the Assessment
        ' tool; TableView and PostAssessment keep their current view.
        If CurrentOptions.CurrentTool <> Tool.TableView And CurrentOptions.CurrentTool <> Tool.PostAssessment Then CurrentOptions.CurrentTool = Tool.Assessment

        UpdateLayout()
    End Sub

    Private Sub tlscboOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlscboOption.SelectedIndexChanged
        ' Changes made while the combo is disabled are ignored, so filling it programmatically
        ' does not change the option or the tool.
        If tlscboOption.Enabled = True Then
            CurrentOptions.CALNETIX_Option = tlscboOption.SelectedIndex


            ' Option 0 forces the Gaps tool from the assessment-style tools, and any option above
            ' 0 sends Gaps back to Assessment. Modify and ThruputView are left as they are.
            Select Case CurrentOptions.CurrentTool

                Case Tool.Assessment, Tool.PostAssessment, Tool.TableView
                    If CurrentOptions.CALNETIX_Option = 0 Then
                        CurrentOptions.CurrentTool = Tool.Gaps
                    End If
                Case Tool.Gaps
                    If CurrentOptions.CALNETIX_Option > 0 Then
                        CurrentOptions.CurrentTool = Tool.Assessment
                    End If
            End Select

            UpdateLayout()
        End If
    End Sub

    Private Sub tlsbtnCopyAssessments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnCopyAssessments.Click
        frmCopyAssessments.ShowDialog()
    End Sub

    Private Sub tlsbtnDeleteAssessments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnDeleteAssessments.Click
        frmDeleteAssessments.ShowDialog()
    End Sub

    Private Sub chbSumApproaches_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbSumApproaches.CheckedChanged
        CurrentOptions.SumApproaches(False) = chbSumApproaches.Checked
        ' Only the map is redrawn here, and not during loading. The sum-modes handler below always
        ' redraws and also reloads the assessments, summary graphs and legend.
        If Not formLoading Then Call Draw.basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub chbSumModes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbSumModes.CheckedChanged
        CurrentOptions.SumModes(False) = chbSumModes.Checked
        Call Draw.basDraw.Main(picMain, CurrentOptions)
        LoadAssessments(False, True)
        SummaryTotalGraphs(CurrentOptions)
        Call Draw.basDraw.Legend(CurrentOptions)
    End Sub

    Private Sub chbIncludeREF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIncludeREF.CheckedChanged
        CurrentOptions.CALNETIX_IncludeREF(False) = chbIncludeREF.Checked
        ' Assessments are recomputed for the new setting before UpdateLayout redraws, so the
        ' display reflects the changed inclusion. The REF, MSF and RPF handlers follow the same
        ' pattern.
        Links.UpdateAllAssessments(-1)
        UpdateLayout()
    End Sub

    Private Sub chbIncludeMSF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIncludeMSF.CheckedChanged
        CurrentOptions.CALNETIX_IncludeMSF(False) = chbIncludeMSF.Checked
        Links.UpdateAllAssessments(-1)
        UpdateLayout()
    End Sub

    Private Sub chbIncludeRPF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIncludeRPF.CheckedChanged
        CurrentOptions.CALNETIX_IncludeRPF(False) = chbIncludeRPF.Checked
        Links.UpdateAllAssessments(-1)
        UpdateLayout()
    End Sub

    Private Sub chbShowIcons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbShowIcons.CheckedChanged
        ' Applies to the currently selected link only, looked up by Links.CurrentKey(True).
        Links.Item(Links.CurrentKey(True)).ShowIcons = chbShowIcons.Checked
        Call Draw.basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub chbIgnoreThruLinkRPF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIgnoreThruLinkRPF.CheckedChanged
        ' Stored on the current link; UpdateLayout is used rather than a plain redraw so that
        ' assessments and tables are reloaded too.
        Links.Item(Links.CurrentKey(True)).IgnoreThruLinkRPF = chbIgnoreThruLinkRPF.Checked
        UpdateLayout()
    End Sub

    Private Sub tbrGraphZoom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrGraphZoom.Scroll
        CurrentOptions.CALNETIX_MiniGraphZoom(True) = tbrGraphZoom.Value
        Call Draw.basDraw.Main(picMain, CurrentOptions)
    End Sub

    ''' <summary>
    ''' Recalculation waits until the mouse is released, because the Scroll handler below only
    ''' stores the value on each tick.
    ''' </summary>
    Private Sub tbrMSF_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbrMSF0.MouseUp
        Links.UpdateAllAssessments(-1)
        UpdateLayout()
    End Sub

    Private Sub tbrMSF_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrMSF0.Scroll
        Dim iPeriod As Integer

        ' The period comes from the last character of the control's name, so tbrMSF0 gives period
        ' 0. The name must end in a single digit for the string to convert to an Integer.
        iPeriod = Microsoft.VisualBasic.Right(CType(sender, TrackBar).Name, 1)
        ' The 0 to 100 track value is rounded to one decimal step: 87 becomes 8.7, CInt makes 9,
        ' and the result is 0.9. With 85, banker's rounding gives 8, and the result is 0.8.
        CurrentOptions.MSF(iPeriod, True) = CInt(CType(sender, TrackBar).Value / 10) / 10

    End Sub

    Private Sub cboRelLOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRelLOS5.SelectedIndexChanged
        Dim iPeriod As Integer

        If formLoading = True Then Exit Sub
        ' As with the MSF slider, the period is the final digit of the name, so cboRelLOS5 writes
        ' period 5.
        iPeriod = Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 1)
        CurrentOptions.RelLOS(iPeriod, False) = CStr(CType(sender, ComboBox).SelectedItem)

        Links.UpdateAllAssessments(-1)
        UpdateLayout()
    End Sub

    Private Sub cboSubBaseLOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnsatisfactoryLOS.SelectedIndexChanged
        If formLoading = True Then Exit Sub
        ' Guarded by formLoading so that filling the combo during a load does not store values or
        ' trigger a full recalculation.
        CurrentOptions.UnsatisfactoryLOS(False) = CStr(CType(sender, ComboBox).SelectedItem)

        Links.UpdateAllAssessments(-1)
        UpdateLayout()
    End Sub

    Private Sub clbShow_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbShow.SelectedIndexChanged

        ' Copies the checked state of the first 22 entries (indices 0 to 21) into ShowIncluded, so
        ' the list must hold at least 22 items or GetItemChecked throws.
        For i As Integer = 0 To 21
            CurrentOptions.ShowIncluded(i, False) = clbShow.GetItemChecked(i)
        Next
        Call Draw.basDraw.Main(picMain, CurrentOptions)
        LoadAssessments(False, True)


        SummaryTotalGraphs(CurrentOptions)
        Call Draw.basDraw.Legend(CurrentOptions)

    End Sub

    Private Sub numRouteTypeWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numRouteTypeWidth.ValueChanged
        If formLoading = True Then Exit Sub
        CurrentOptions.RouteTypeWidth(False) = numRouteTypeWidth.Value
        Call Draw.basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub numMinVisDescLinkLen_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numMinVisDescLinkLen.ValueChanged
        If formLoading = True Then Exit Sub
        CurrentOptions.MinVisDescLinkLen(False) = numMinVisDescLinkLen.Value
        Call Draw.basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub numLinkSelectorLineWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numLinkSelectorLineWidth.ValueChanged
        If formLoading = True Then Exit Sub
        CurrentOptions.LinkSelectorLineWidth(False) = numLinkSelectorLineWidth.Value
        Call Draw.basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub numGlobalFeatureTransparency_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numGlobalFeatureTransparency.ValueChanged
        ' A Static local keeps the previous spinner value between calls; it starts at 0.
        Static LastValue As Integer

        Dim newTransparency As Integer
        Dim amount As Integer

        If formLoading = False Then
            amount = 0
            ' Each change moves the transparency by a fixed 10 in the direction of the change,
            ' whatever the size of the step. A value that is not above the last one counts as a
            ' decrease.
            If numGlobalFeatureTransparency.Value > LastValue Then
                amount = 10
            Else
                amount = -10
            End If
            For Each f As clsFeature In Features.List
                ' Only features with a graphic file are adjusted.
                If Not (f.graphicfile = "") Then
                    newTransparency = f.graphicTransparency + amount
                    ' The result is clamped to 0 to 100; for example, 95 plus 10 gives 100, and 5
                    ' minus 10 gives 0.
                    If newTransparency > 100 Then newTransparency = 100
                    If newTransparency < 0 Then newTransparency = 0
                    f.graphicTransparency = newTransparency
                End If
            Next f

            Call Draw.basDraw.Main(picMain, CurrentOptions)
            Features.CurrentKey = Features.CurrentKey
            ' The new value is recorded only after the features are updated, and not during
            ' loading, so the first change after a load compares against the previous stored
            ' value.
            LastValue = CInt(numGlobalFeatureTransparency.Value)
        End If
    End Sub

    Private Sub chbUseBgdShading_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUseBgdShading.CheckedChanged
        If formLoading = True Then Exit Sub
        CurrentOptions.UseBgdShading(False) = chbUseBgdShading.Checked
        Call Draw.basDraw.Main(picMain, CurrentOptions)
    End Sub

    Private Sub chbUndo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbUndo.CheckedChanged
        ' Unchecking sets the undo limit to 0; checking restores a limit of 10.
        If chbUndo.Checked Then Undos.MaxUndo = 10 Else Undos.MaxUndo = 0
    End Sub

    Private Sub chbDropDownLists_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbDropDownLists.CheckedChanged
        LoadAssessments(True, True)
    End Sub

    Private Sub chbHideBlankAssessments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbHideBlankAssessments.CheckedChanged
        LoadAssessments(True, True)
    End Sub

    Private Sub tabLegend_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabLegend.MouseClick
        Call Draw.basDraw.Legend(CurrentOptions)
    End Sub

    Private Sub btnNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextPage.Click
        ' There is no range check here on the page number; LoadAssessments is then called with
        ' false for its second argument.
        CurrentOptions.SelectedTablePage += 1
        LoadAssessments(True, False)
    End Sub

    Private Sub btnPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevPage.Click
        CurrentOptions.SelectedTablePage -= 1
        LoadAssessments(True, False)
    End Sub

    ''' <summary>
    ''' Splitter moves made while loading, including those made by UpdateLayout itself, do not
    ''' re-run the split layout.
    ''' </summary>
    Private Sub spcMain_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles spcMain.SplitterMoved
        If Not formLoading Then
            UpdateSplitLayout()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole screen for the current tool: it sets panel and toolbar visibility, loads
    ''' the period list, fixes the splitter, redraws the map, summary graphs and legend, reloads the
    ''' assessments, and sets the window title.
    ''' </summary>
    Public Sub UpdateLayout(Optional ByVal initialise As Boolean = False, Optional ByVal updateTableColumns As Boolean = True)
        Dim mOLDFormLoading As Boolean

        ' Before UpdateSplitLayout has created the map bitmap there is nothing to draw on, so only
        ' an initialising call may continue.
        If Not initialise And IsNothing(picMain.Image) Then Exit Sub

        ' The caller's formLoading value is saved and formLoading is forced on, so the handlers
        ' for controls changed below skip their work. The saved value is restored at the end,
        ' which also keeps nested calls correct.
        mOLDFormLoading = formLoading
        formLoading = True

        If initialise Then
            ' The split container fills the form width minus the legend panel. It is kept at least
            ' 1 pixel wide, and the picture box leaves room for the vertical scroll bar plus a 10
            ' pixel margin.
            spcMain.Width = Me.Width - tabLegendDisplay.Width
            If spcMain.Width < 1 Then spcMain.Width = 1
            picMain.Width = spcMain.Width - vsbMain.Width - 10

            ' The first split puts the top pane just tall enough for the link group box and the
            ' splitter.
            spcMain.SplitterDistance = grpLink.Height + spcMain.SplitterWidth
            UpdateSplitLayout()

            grpIntersection.Left = 0
            grpLink.Left = 0
            grpFeature.Left = 0
            picSummary.Left = spcMain.Width
            picTotal.Left = spcMain.Width
            tabLegendDisplay.Left = spcMain.Width
            dgvEdit.Left = 0
            dgvEdit.Width = spcMain.Width
            dgvEdit.Top = 0
            grpIntersection.Top = 0
            grpLink.Top = 0
            grpFeature.Top = 0
        End If

        Select Case CurrentOptions.CurrentTool
            Case Tool.Assessment, Tool.PostAssessment

                grpIntersection.Visible = False
                grpLink.Visible = False
                grpFeature.Visible = False
                tabLegendDisplay.Visible = True
                If Links.CurrentKey(True) <> "" Then dgvEdit.Visible = True Else dgvEdit.Visible = False
                picMain.Visible = True
                vsbMain.Visible = True
                hsbMain.Visible = True
                picSummary.Visible = True
                If CurrentOptions.CALNETIX_Level > 1 Then picTotal.Visible = True Else picTotal.Visible = False
                tlslblPeriod.Visible = True
                ' At level 2 or above with CALNETIX_Type 0 the per-period list is loaded, and the
                ' sentinel period 10 is replaced by 0. In all other cases the single-entry list is
                ' loaded and the period is set to 10.
                If CurrentOptions.CALNETIX_Level > 1 And CurrentOptions.CALNETIX_Type = 0 Then
                    LoadPeriods(True, False)
                    If CurrentOptions.CALNETIX_Period = 10 Then SetPeriod(0)
                Else
                    LoadPeriods(False, True)
                    SetPeriod(10)
                End If
                tlslblLevel.Visible = True
                tlsbtnLevel1.Visible = True
                tlsbtnLevel2.Visible = True

                tlsbtnOptions.Visible = True
                tlsbtnOptionsSummary.Visible = True

                LoadOptionsList(Me.tlscboOption)
                tlscboOption.Visible = True

                btnPrevPage.Visible = False
                btnNextPage.Visible = False

            Case Tool.Gaps, Tool.ThruputView
                grpIntersection.Visible = False
                grpLink.Visible = False
                grpFeature.Visible = False
                tabLegendDisplay.Visible = True
                If Links.CurrentKey(True) <> "" Then dgvEdit.Visible = True Else dgvEdit.Visible = False
                picMain.Visible = True
                vsbMain.Visible = True
                hsbMain.Visible = True
                picSummary.Visible = True
                If CurrentOptions.CALNETIX_Level > 1 Then picTotal.Visible = True Else picTotal.Visible = False
                tlslblPeriod.Visible = True
                LoadPeriods(True, True)
                tlslblLevel.Visible = True
                tlsbtnLevel1.Visible = True
                tlsbtnLevel2.Visible = True
                tlsbtnOptions.Visible = True
                tlsbtnOptionsSummary.Visible = False
                LoadOptionsList(Me.tlscboOption)
                tlscboOption.Visible = True

                btnPrevPage.Visible = False
                btnNextPage.Visible = False
            Case Tool.TableView
                grpIntersection.Visible = False
                grpLink.Visible = False
                grpFeature.Visible = False
                tabLegendDisplay.Visible = True
                picMain.Visible = False
                vsbMain.Visible = False
                hsbMain.Visible = False
                dgvEdit.Visible = True
                picSummary.Visible = True
                If CurrentOptions.CALNETIX_Level > 1 Then picTotal.Visible = True Else picTotal.Visible = False
                ' Moving the splitter to the full height gives the table the whole pane, because
                ' UpdateSplitLayout sizes dgvEdit from SplitterDistance. The positive-height test
                ' there then skips rebuilding the map bitmap when no map room is left.
                spcMain.SplitterDistance = spcMain.Height
                UpdateSplitLayout()
                btnPrevPage.Visible = True
                btnNextPage.Visible = True
                ' The page buttons sit at the foot of the collapsed map pane (Mono loses their
                ' bottom anchoring when the pane shrinks).
                btnPrevPage.Top = spcMain.Panel2.ClientSize.Height - btnPrevPage.Height
                btnNextPage.Top = btnPrevPage.Top
                tlslblPeriod.Visible = True
                ' This test is not the same as the one in the assessment branch: only level 1 with
                ' CALNETIX_Type 0 gets the single-entry list here, and every other combination
                ' gets the per-period list.
                If CurrentOptions.CALNETIX_Level = 1 And CurrentOptions.CALNETIX_Type = 0 Then
                    LoadPeriods(False, True)
                    SetPeriod(10)
                Else
                    LoadPeriods(True, True)
                End If
                tlslblLevel.Visible = True
                tlsbtnLevel1.Visible = True
                tlsbtnLevel2.Visible = True

                tlsbtnOptions.Visible = True
                tlsbtnOptionsSummary.Visible = True

                LoadOptionsList(Me.tlscboOption)
                tlscboOption.Visible = True
            Case Tool.Modify
                If Intersections.CurrentKey <> "" Then grpIntersection.Visible = True Else grpIntersection.Visible = False
                If Links.CurrentKey(True) <> "" Then grpLink.Visible = True Else grpLink.Visible = False
                If Features.CurrentKey <> "" Then grpFeature.Visible = True Else grpFeature.Visible = False
                tabLegendDisplay.Visible = True
                If Links.CurrentKey(True) <> "" Then dgvEdit.Visible = True Else dgvEdit.Visible = False
                dgvEdit.Visible = False
                picMain.Visible = True
                vsbMain.Visible = True
                hsbMain.Visible = True
                picSummary.Visible = False
                picTotal.Visible = False
                tlslblPeriod.Visible = False
                tlslblLevel.Visible = False
                tlsbtnLevel1.Visible = False
                tlsbtnLevel2.Visible = False
                tlsbtnOptions.Visible = True
                tlsbtnOptionsSummary.Visible = False
                tlscboOption.Visible = False

                ' In Modify mode the period list is loaded as in the assessment branch, and the
                ' sentinel period 10 is turned back into period 0.
                LoadPeriods(True, False)
                If CurrentOptions.CALNETIX_Period = 10 Then SetPeriod(0)

                btnPrevPage.Visible = False
                btnNextPage.Visible = False
        End Select

        If CurrentOptions.CurrentTool <> Tool.TableView Then
            ' Leaving TableView can leave the splitter near the bottom. When it is past half the
            ' height (for example 600 on a 600 pixel container), it is reset to the feature
            ' group's height so the map is visible again.
            If spcMain.SplitterDistance > spcMain.Height / 2 Then
                spcMain.SplitterDistance = grpFeature.Height
                UpdateSplitLayout()
            End If
        End If

        ' UpdateDisplayOptions runs before the redraw because in Gaps and ThruputView it forces
        ' level 2, and the drawing below must use that level.
        UpdateDisplayOptions()

        Call Draw.basDraw.Main(picMain, CurrentOptions)

        SummaryTotalGraphs(CurrentOptions)
        Call Draw.basDraw.Legend(CurrentOptions)

        Select Case CurrentOptions.CurrentTool
            Case Is = Tool.Modify, Tool.Gaps, Tool.Assessment, Tool.PostAssessment, Tool.ThruputView
                LoadAssessments(updateTableColumns, True)
            Case Tool.TableView
                LoadAssessments(updateTableColumns, True)
        End Select

        Call Draw.basDraw.Legend(CurrentOptions)

        ' The window title shows the version description and the project file name without its
        ' path or extension.
        Me.Text = VersionDescription() & " : " & Path.GetFileNameWithoutExtension(Project.FileName)

        formLoading = mOLDFormLoading
    End Sub

    ''' <summary>
    ''' Splits the lower pane between the table and the map. The map height is the container height
    ''' minus the splitter distance, the horizontal scroll bar and 10 pixels; for example, 700 - 200
    ''' - 17 - 10 = 473.
    ''' </summary>
    Private Sub UpdateSplitLayout()
        Dim OldHeight As Integer
        Dim p As Point


        dgvEdit.Height = spcMain.SplitterDistance
        OldHeight = picMain.Height
        picMain.Height = spcMain.Height - spcMain.SplitterDistance - hsbMain.Height - 10

        ' The bitmap, scroll bars and view origin are rebuilt only when the map height actually
        ' changes and is positive, so splitter moves that leave the height unchanged do not reset
        ' the view.
        If picMain.Height <> OldHeight And picMain.Height > 0 Then
            picMain.Image = New Bitmap(picMain.Width, picMain.Height)
            Call Draw.basDraw.Main(picMain, CurrentOptions)
            vsbMain.Left = picMain.Left + picMain.Width
            vsbMain.Top = picMain.Top
            vsbMain.Height = picMain.Height
            vsbMain.Minimum = 0
            ' Both scroll bars span a fixed 0 to 5000 range. A large change equals one visible
            ' screen, and a small change equals a tenth of one.
            vsbMain.Maximum = 5000
            vsbMain.LargeChange = picMain.Height
            vsbMain.SmallChange = CInt(picMain.Height / 10)

            hsbMain.Top = picMain.Top + picMain.Height
            hsbMain.Left = picMain.Left
            hsbMain.Width = picMain.Width
            hsbMain.Minimum = 0
            hsbMain.Maximum = 5000
            hsbMain.LargeChange = picMain.Width
            hsbMain.SmallChange = CInt(picMain.Width / 10)

            ' The view is re-centred in the 5000 by 5000 space: an 800 by 473 map gives a top-left
            ' of (2100, 2264), since CInt rounds 2263.5 to the even 2264.
            p = New Point(CInt((5000 - picMain.Width) / 2), CInt((5000 - picMain.Height) / 2))
            CurrentOptions.TopLeft(True) = p


        End If

    End Sub

    ''' <summary>
    ''' Sets which controls on the display tab are visible for the current tool. Modify hides them
    ''' all, Assessment and PostAssessment show them all, Gaps and ThruputView hide only the
    ''' sum-modes box, and TableView hides both sum boxes.
    ''' </summary>
    Private Sub UpdateDisplayOptions()
        Select Case CurrentOptions.CurrentTool
            Case Tool.Modify
                For Each ctl As Control In tabDisplay.Controls
                    ctl.Visible = False
                Next ctl

            Case Is = Tool.Assessment, Tool.PostAssessment
                For Each ctl As Control In tabDisplay.Controls
                    ctl.Visible = True
                Next ctl
            Case Tool.Gaps, Tool.ThruputView
                For Each ctl As Control In tabDisplay.Controls
                    ctl.Visible = True
                Next ctl
                ' Gaps and ThruputView always work at level 2, so the level is forced here,
                ' whatever level was chosen before.
                SetLevel(2)
                chbSumModes.Visible = False
            Case Tool.TableView
                For Each ctl As Control In tabDisplay.Controls
                    ctl.Visible = True
                Next ctl
                chbSumApproaches.Visible = False
                chbSumModes.Visible = False

        End Select

        ' These general drawing and editing settings are shown again after every branch, so in
        ' Modify mode they are the only controls left visible on the tab.
        lblRouteTypeWidth.Visible = True
        numRouteTypeWidth.Visible = True
        lblMinVisDescLinkLen.Visible = True
        numMinVisDescLinkLen.Visible = True
        chbUseBgdShading.Visible = True
        lblGlobalTransparency.Visible = True
        numGlobalFeatureTransparency.Visible = True
        lblLinkSelectorLineWidth.Visible = True
        numLinkSelectorLineWidth.Visible = True
        chbUndo.Visible = True
        chbDropDownLists.Visible = True
        chbHideBlankAssessments.Visible = True

    End Sub


End Class
