' Toolbar buttons, scroll bars, the table grid and the network context menu are wired here to the
' shared state held in basMain. Most handlers change that state (the current intersection or link,
' the options, the undo list) and then redraw picMain through basDraw.Main, which draws from that
' shared state. Actions that replace the data first offer to save when DataHasChanged is set, and
' they stop if the user picks Cancel. Handlers that change data record an undo entry before the
' change, so RestoreLast can return to the earlier state. The grid handlers keep row heights,
' scroll bars and commits in step, so comment cells can be edited in tall wrapped rows while other
' cells commit as soon as they change.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Form Events" '===========================================================================================================

#Region "Intersection" 'Change Intersection Features -------------------------------------------------------------------------------

    ''' <summary>
    ''' The font size goes only to the intersection whose key is CurrentKey. Each combo item is
    ''' converted with CInt, so every item must be numeric text. No undo entry is recorded here.
    ''' </summary>
    Private Sub cboInterFontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInterFontSize.SelectedIndexChanged
        basMain.Intersections.Item(basMain.Intersections.CurrentKey).fontSize = CInt(cboInterFontSize.SelectedItem)
        Call CALNETIX.Draw.basDraw.Main(picMain, basMain.CurrentOptions)
    End Sub
    ''' <summary>
    ''' Like the font size, this changes only the current intersection and then redraws, so the
    ''' label change shows at once.
    ''' </summary>
    Private Sub chbInterFontBold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbInterFontBold.CheckedChanged
        basMain.Intersections.Item(basMain.Intersections.CurrentKey).fontBold = chbInterFontBold.Checked
        Call CALNETIX.Draw.basDraw.Main(picMain, basMain.CurrentOptions)
    End Sub
    Private Sub chbInterUnderlineText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbInterUnderlineText.CheckedChanged
        basMain.Intersections.Item(basMain.Intersections.CurrentKey).underlineText = chbInterUnderlineText.Checked
        Call CALNETIX.Draw.basDraw.Main(picMain, basMain.CurrentOptions)
    End Sub

    ''' <summary>
    ''' Both scroll handlers rebuild the whole point from both bars, so X always comes from the
    ''' horizontal bar and Y from the vertical bar, whichever one moved.
    ''' </summary>
    Private Sub vsbMain_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbMain.Scroll
        basMain.CurrentOptions.TopLeft(False) = New Point(hsbMain.Value, vsbMain.Value)
        Call CALNETIX.Draw.basDraw.Main(picMain, basMain.CurrentOptions)
    End Sub

    ''' <summary>
    ''' This mirrors vsbMain_Scroll, so scrolling in either direction gives the same TopLeft and the
    ''' same redraw.
    ''' </summary>
    Private Sub hsbMain_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbMain.Scroll
        basMain.CurrentOptions.TopLeft(False) = New Point(hsbMain.Value, vsbMain.Value)
        Call CALNETIX.Draw.basDraw.Main(picMain, basMain.CurrentOptions)
    End Sub

#End Region

#Region "CALNETIX Toolbar" '=========================================================================================================
    ''' <summary>
    ''' SaveFile with True as its first argument returns the user's choice. Cancel leaves the
    ''' current data untouched, and any other answer goes on to clear the data.
    ''' </summary>
    Private Sub tlsbtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnNew.Click
        If basMain.DataHasChanged = True Then
            If basMain.SaveFile(True, "", True, "") = MsgBoxResult.Cancel Then Exit Sub
        End If
        Call basMain.ClearAll()
        ' Both arguments are True, so the layout is fully refreshed after ClearAll; on a
        ' right-click the context menu passes False and False instead.
        Call UpdateLayout(True, True)
    End Sub

    ''' <summary>
    ''' This uses the same unsaved-data guard as New, but the network selection dialog then does the
    ''' work instead of ClearAll.
    ''' </summary>
    Private Sub tlsBtnNewSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsBtnNewSelect.Click
        If basMain.DataHasChanged = True Then
            If basMain.SaveFile(True, "", True, "") = MsgBoxResult.Cancel Then Exit Sub
        End If
        Call frmSelectNetwork.ShowDialog()
    End Sub

    Private Sub tlsbtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnSave.Click
        ' Here the first argument is False, unlike the guarded calls, and the returned result is
        ' ignored because nothing follows the save.
        Call basMain.SaveFile(False, "", True, "")
    End Sub

    Private Sub tlsbtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnOpen.Click
        ' Cancel in the save prompt stops before the open dialog is shown.
        If basMain.DataHasChanged = True Then
            If basMain.SaveFile(True, "", True, "") = MsgBoxResult.Cancel Then Exit Sub
        End If
        With dlgOpenFile
            ' The dialog starts in the process's current working directory, which is not fixed and
            ' can change between calls.
            .InitialDirectory = System.IO.Directory.GetCurrentDirectory
            .Filter = "CALNETIX Files|*.calnetix"
            ' Clearing FileName stops the previous choice from being preselected.
            .FileName = ""
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is opened, and the tool is reset, only when the dialog returns OK.
                Call basMain.OpenFile(.FileName, False, False)
                ' After a file is opened, the view returns to Modify (view 0).
                basMain.CurrentOptions.CurrentTool = Tool.Modify
            End If
        End With
    End Sub

    Private Sub tlsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnHelp.Click
        ' The help form is modal, so the main form waits until it is closed.
        Call frmHelp.ShowDialog()
    End Sub

    Private Sub tlsbtnWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnWeb.Click
        ' Process.Start passes the address to the shell, which opens it in the default browser.
        Process.Start("http://www.traffic-authority.example/network-planning/")
    End Sub

    Private Sub tlsbtnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnConfig.Click
        ' The undo entry is added before the dialog opens, so changes made in the dialog can be
        ' undone. An entry is added even if the dialog changes nothing.
        Call basMain.Undos.Add("Configuration changes")
        Call frmConfig.ShowDialog()
        ' Every assessment is recomputed because the configuration may have changed. The argument
        ' here is -1, while the operation-type buttons pass 0 or 1.
        Call basMain.Links.UpdateAllAssessments(-1)
    End Sub

#End Region

#Region "Table View" 'Edit Data Grid View -------------------------------------------------------------------------------------------

    ''' <summary>
    ''' CellEnter undoes the enlargement made by EditingControlShowing. In table view it resets
    ''' every tall row. In other views the grid is short, and a vertical scroll bar shows that a row
    ''' is still enlarged.
    ''' </summary>
    Private Sub dgvEdit_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEdit.CellEnter
        'Force all CELLS THAT HAVE A RESET HEIGHT
        If basMain.CurrentOptions.CurrentTool = Tool.TableView Then
            ' Table view (view 6) can hold several rows enlarged for comment editing. Any row
            ' taller than 41 returns to the standard 17.
            Dim dgvRow As DataGridViewRow
            For Each dgvRow In dgvEdit.Rows
                ' A comment row is set to 100, so it passes the 41 test and drops back to 17. A
                ' row with a height between 18 and 41 keeps its height.
                If dgvRow.Height > 41 Then
                    dgvRow.Height = 17
                End If
            Next

        ElseIf dgvEdit.ScrollBars = ScrollBars.Vertical Then
            'Force First 6 Rows
            Dim r As Integer
            ' The first six rows are reset, so the grid must hold at least six rows in this state.
            For r = 0 To 5
                dgvEdit.Rows(r).Height = 17
            Next
            ' Removing the bar clears the marker, so later CellEnter events skip this branch until
            ' a comment cell is edited again.
            dgvEdit.ScrollBars = Windows.Forms.ScrollBars.None
        End If
    End Sub

    ''' <summary>
    ''' Non-comment cells commit each dirty change at once, so CellValueChanged fires straight away
    ''' (for example on a combo pick) without leaving the cell. Comment cells commit only when the
    ''' cell is left, so typing several lines does not recalculate on every keystroke.
    ''' </summary>
    Public Sub dgvEdit_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles dgvEdit.CurrentCellDirtyStateChanged
        ' While the grid is disabled, dirty changes are not committed here; CellValueChanged uses
        ' the same check.
        If dgvEdit.Enabled = True Then
            Select Case True
                Case dgvEdit.Columns(dgvEdit.CurrentCell.ColumnIndex).Name = "CommentsA",
                     dgvEdit.Columns(dgvEdit.CurrentCell.ColumnIndex).Name = "CommentsB",
                     dgvEdit.Columns(dgvEdit.CurrentCell.ColumnIndex).Name = "CommentsC"
                    'Do Nothing
                    'ALLOW ENTER KEY TO CONTROL TEXT PUT COMIT callED HER BECAUSE IT DOES NOT REQUIRE COMIT UNLESS FINISHED WITH CELL
                Case Else
                    If dgvEdit.IsCurrentCellDirty Then
                        dgvEdit.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The edited row is mapped back to one link assessment. The handler finds or creates the
    ''' assessment that matches the row's direction, mode and period at the current option and
    ''' level. It copies each editable cell into it and writes each value back so the cell shows
    ''' what was stored. It then recalculates the link, fills the derived columns and redraws.
    ''' </summary>
    Private Sub dgvEdit_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEdit.CellValueChanged
        If dgvEdit.Enabled = True And skip_Check = False Then
        ' Writing cell values below raises CellValueChanged again. While the flag is set, those
        ' nested events do nothing, and Finally clears the flag even if an exception occurs.
        skip_Check = True 'Use this to prevent this event firing twice
        Try
        ' The row comes from CurrentRow, not e.RowIndex, so the handler works on the row that
        ' holds the current cell.
        Dim r As Integer = dgvEdit.CurrentRow.Index
        ' The clone takes the row's direction, mode and period, so the global view options keep
        ' their own values.
        Dim o As clsOptions = basMain.CurrentOptions.Clone 'Make a copy of the current options so that we can set the options at the desired edit level
        Dim k As String = "" 'Assessment key
        ' Links.CurrentKey and Direction are global, so editing a row also moves the link
        ' selection to that row's link.
        basMain.Links.CurrentKey = CStr(dgvEdit("Link", r).Value)
        basMain.Links.Direction = dgvEdit("Direction", r).Value
        o.CALNETIX_Direction = dgvEdit("Direction", r).Value
        ' The Mode and Period cells hold display text, and Config turns it into the numeric values
        ' that the options and assessments use.
        o.CALNETIX_Mode = basMain.Config.ModeValue(dgvEdit("Mode", r).Value) 'Set options for new assessment 
        o.CALNETIX_Period = basMain.Config.PeriodValue(dgvEdit("Period", r).Value)
        ' An empty key means no assessment matches this link and these options.
        k = basMain.Links.GetAssessmentKey(basMain.Links.CurrentKey, o)
        ' The undo entry is recorded before any change, whether the assessment is new or already
        ' exists.
        basMain.Undos.AddNewAssessmentUndo(o.CALNETIX_Option, o.CALNETIX_Level, basMain.Links.CurrentKey, basMain.Links.Direction)
        If k = "" Then 'If none exists then add one
            ' A new assessment takes its level, option number and type from the cloned options,
            ' which still match the current view, and its direction, mode and period from the row.
            Dim new_a As New clsAssessment
            new_a.LinkDirection = basMain.Links.Direction
            new_a.Level = o.CALNETIX_Level
            new_a.Period = o.CALNETIX_Period
            new_a.OptionNum = o.CALNETIX_Option
            new_a.AssessmentType = o.CALNETIX_Type
            new_a.Mode = o.CALNETIX_Mode
            basMain.Links.Item(basMain.Links.CurrentKey).AddAssessment(new_a)
            k = new_a.Key
        End If
        Dim ass As clsAssessment = basMain.Links.Item(basMain.Links.CurrentKey).Assessment(k)
        ' Each value is written to the assessment and then read back into the cell, so the grid
        ' shows the value as the property stored it.
        ass.ThruPut = dgvEdit("ThruPut", r).Value
        dgvEdit("ThruPut", r).Value = ass.ThruPut
        ass.Confidence = dgvEdit("Confidence", r).Value
        dgvEdit("Confidence", r).Value = ass.Confidence
        ass.Confidence_post = dgvEdit("ConfidencePost", r).Value
        dgvEdit("ConfidencePost", r).Value = ass.Confidence_post
        ' At level 1 the change is entered directly in the Impact columns. At level 2 the change
        ' is worked out from the LOS entries when they are filled in.
        Select Case basMain.CurrentOptions.CALNETIX_Level
            Case 1 'Level 1 only has LOSChange no LOS direct entry
                ass.LOSChange = dgvEdit("Impact", r).Value
                dgvEdit("Impact", r).Value = ass.LOSChange
                ass.LOSChange_post = dgvEdit("ImpactPost", r).Value
                dgvEdit("ImpactPost", r).Value = ass.LOSChange_post
            Case 2
                Dim sBaseLOS As String = CStr(dgvEdit("BaseLOS", r).Value).Trim
                Dim sOptionLOS As String = CStr(dgvEdit("OptionLOS", r).Value).Trim
                Dim iChangeValue As Single = 0
                Dim sChange As String = ""
                ' When both base and option LOS are filled in, the change is GetLOSValue(base)
                ' minus GetLOSValue(option), turned into text by GetChangeString. For example,
                ' values of 3 and 1 pass 2 to GetChangeString.
                If sBaseLOS <> "" And sOptionLOS <> "" Then
                    iChangeValue = basMain.Links.GetLOSValue(CStr(dgvEdit("BaseLOS", r).Value)) - basMain.Links.GetLOSValue(CStr(dgvEdit("OptionLOS", r).Value))
                    sChange = basMain.Links.GetChangeString(basMain.CurrentOptions.CALNETIX_Level, iChangeValue)
                    ' The message appears when the Change cell differs from the stored change,
                    ' meaning Change was typed while both LOS cells were filled. The computed
                    ' change is still stored afterwards.
                    If ass.LOSChange <> CStr(dgvEdit("Change", r).Value) Then
                        MsgBox("Assessment LOS must be blank before Change can be edited", MsgBoxStyle.Information)
                    End If
                    ass.LOSChange = sChange
                    dgvEdit("Change", r).Value = ass.LOSChange
                Else
                    ' With either LOS cell blank, the Change typed by the user is kept as it is.
                    ass.LOSChange = dgvEdit("Change", r).Value
                    dgvEdit("Change", r).Value = ass.LOSChange
                End If
                Dim sPostLOS As String = CStr(dgvEdit("LOSPost", r).Value).Trim
                Dim iChangeValue_post As Single = 0
                Dim sChange_Post As String = ""
                ' The post change follows the same rule, using base LOS against post LOS.
                If sBaseLOS <> "" And sPostLOS <> "" Then
                    iChangeValue_post = basMain.Links.GetLOSValue(CStr(dgvEdit("BaseLOS", r).Value)) - basMain.Links.GetLOSValue(CStr(dgvEdit("LOSPost", r).Value))
                    sChange_Post = basMain.Links.GetChangeString(basMain.CurrentOptions.CALNETIX_Level, iChangeValue_post)
                    If ass.LOSChange_post <> CStr(dgvEdit("ChangePost", r).Value) Then
                        MsgBox("Assessment Post LOS must be blank before Change can be edited", MsgBoxStyle.Information)
                    End If
                    ass.LOSChange_post = sChange_Post
                    dgvEdit("ChangePost", r).Value = ass.LOSChange_post
                Else
                    ass.LOSChange_post = dgvEdit("ChangePost", r).Value
                    dgvEdit("ChangePost", r).Value = ass.LOSChange_post
                End If
                ' The LOS texts are stored after the change has been derived from the cell values.
                ass.BaseLOS = dgvEdit("BaseLOS", r).Value
                dgvEdit("BaseLOS", r).Value = ass.BaseLOS
                ass.OptionLOS = dgvEdit("OptionLOS", r).Value
                dgvEdit("OptionLOS", r).Value = ass.OptionLOS
                ass.LOS_post = dgvEdit("LOSPost", r).Value
                dgvEdit("LOSPost", r).Value = ass.LOS_post
                ass.LOSChange_post = dgvEdit("ChangePost", r).Value
                dgvEdit("ChangePost", r).Value = ass.LOSChange_post
        End Select

        ' Comments are stored without being written back, so text being typed in a comment cell is
        ' not replaced.
        ass.CommentsA = dgvEdit("CommentsA", r).Value
        ass.CommentsB = dgvEdit("CommentsB", r).Value
        ass.CommentsC = dgvEdit("CommentsC", r).Value
        ' The link's assessments are recalculated so that the derived values read next include
        ' this edit.
        basMain.Links.UpdateLinkAssessments(basMain.Links.CurrentKey)
        ' This reads the assessment for the row's options, and its calculated fields fill the
        ' read-only result columns.
        Dim av As clsAssessment = basMain.Links.Assessment(basMain.Links.CurrentKey, o)
        dgvEdit("RelLOS", r).Value = av.RelLOS
        dgvEdit("RPF", r).Value = av.RPF
        dgvEdit("REF", r).Value = av.REF
        dgvEdit("MSF", r).Value = av.MSF
        dgvEdit("PW", r).Value = av.PeriodWeighting
        dgvEdit("Worst", r).Value = av.WorstScore
        dgvEdit("Best", r).Value = av.BestScore
        dgvEdit("WorstPost", r).Value = av.WorstScore_post
        dgvEdit("BestPost", r).Value = av.BestScore_post
        dgvEdit("OG", r).Value = av.OG
        'Required to force the internal collection to force no change !IMPORTANT as the wrong assessment level is drawn re [level and post]
        ass = Nothing
        ' One edit affects the map, the table totals, the summary graphs and the legend, so all
        ' four are refreshed.
        Call CALNETIX.Draw.basDraw.Main(picMain, basMain.CurrentOptions)
        Call UpdateTableTotals()
        Call CALNETIX.Draw.basDraw.SummaryTotalGraphs(basMain.CurrentOptions)
        Call CALNETIX.Draw.basDraw.Legend(basMain.CurrentOptions)
        Finally
        skip_Check = False
        End Try
        End If
    End Sub

  ''' <summary>
  ''' Comment cells are recognised by the cell style Tag "Comments". Their row grows to 100 and the
  ''' three comment columns wrap text aligned to the top left. Outside table view a vertical scroll
  ''' bar is added, and CellEnter later uses it as the sign to reset. Any other editor puts its row
  ''' back to 17.
  ''' </summary>
  Private Sub dgvEdit_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvEdit.EditingControlShowing
        ' And evaluates both sides, so the Tag is converted with CStr even when the control is not
        ' a TextBox.
        If TypeOf (e.Control) Is TextBox And CStr(e.CellStyle.Tag) = "Comments" Then
            Dim txt As TextBox = CType(e.Control, TextBox)
            If Not txt Is Nothing Then
                With dgvEdit.CurrentRow
                    .Height = 100
                End With
                Select Case True
                    Case basMain.CurrentOptions.CurrentTool <> Tool.TableView
                        dgvEdit.ScrollBars = Windows.Forms.ScrollBars.Vertical
                End Select
                With dgvEdit.Columns("CommentsA")
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                End With
                With dgvEdit.Columns("CommentsB")
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                End With
                With dgvEdit.Columns("CommentsC")
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                End With
            End If
        Else
            ' Starting to edit a non-comment cell shrinks its row at once. Outside table view the
            ' bar is removed as well, so CellEnter skips its reset.
            dgvEdit.CurrentRow.Height = 17
            If basMain.CurrentOptions.CurrentTool <> Tool.TableView Then
                dgvEdit.ScrollBars = Windows.Forms.ScrollBars.None
            End If
        End If
    End Sub

    Private Sub dgvEdit_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvEdit.MouseClick
        ' The owner name is saved before the menu opens, because cmsNetworkMenu_Opening chooses
        ' its items from it.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            basMain.CurrentOptions.ContextMenuOwner = "dgvEdit"
            ' The screen position is built by adding the form position, the grid offset and the
            ' toolbar height to the click point.
            cmsNetworkMenu.Show(e.X + Me.Left + dgvEdit.Left, e.Y + Me.Top + dgvEdit.Top + ToolStrip1.Height)
        End If
    End Sub

    Private Sub dgvEdit_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEdit.CellMouseEnter
        ' The tooltip covers only the last four columns, and the header row (RowIndex -1) is
        ' excluded. For example, with 20 columns it covers indices 16 to 19.
        If e.ColumnIndex >= dgvEdit.ColumnCount - 4 And e.RowIndex >= 0 Then
            Dim sMsg As String = ""
            If dgvEdit(e.ColumnIndex, e.RowIndex).Value IsNot Nothing Then
                sMsg = dgvEdit(e.ColumnIndex, e.RowIndex).Value.ToString
            End If
            ' If the text is empty, or the same as the last text shown, the tooltip is closed
            ' instead. So moving into a second cell with the same text hides it.
            If sMsg <> "" And sMsg <> sLastToolTip Then
                frmToolTip.lblToolTip.Text = sMsg
                ' The tooltip form takes the size of its label, so the label must already fit the
                ' new text.
                frmToolTip.Width = frmToolTip.lblToolTip.Width
                frmToolTip.Height = frmToolTip.lblToolTip.Height
                Dim cell As Rectangle = dgvEdit.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                ' The tooltip sits just right of the cell: the cell's screen X plus the column
                ' width, at the same top.
                frmToolTip.Left = dgvEdit.PointToScreen(cell.Location).X + dgvEdit.Columns(e.ColumnIndex).Width
                frmToolTip.Top = dgvEdit.PointToScreen(cell.Location).Y
                frmToolTip.Show()
            Else
                frmToolTip.Close()
            End If
            sLastToolTip = sMsg
        End If
    End Sub

    Private Sub dgvEdit_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEdit.CellMouseLeave
        ' Leaving any cell closes the tooltip, so it never stays over a cell the pointer has left.
        frmToolTip.Close()
    End Sub

#End Region

#Region "Options Toolbar" ' ================================================================================================================

    Private Sub tlsbtnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnOptions.Click
        ' The undo entry is recorded before the dialog opens, as for the configuration.
        Undos.Add("Project Info change")
        ' The dialog is modal and owned by this form.
        frmProjectInfo.ShowDialog(Me)
    End Sub

    Private Sub tlsbtnOptionsSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnOptionsSummary.Click
        ' The new instance is replaced at once by the clone. The clone lets the period be changed
        ' for the total picture without changing the main view.
        Dim o As New clsOptions 'Make a copy of the current options so that we can set the options at the desired edit level
        o = basMain.CurrentOptions.Clone
        ' The size is updated first, so both pictures are drawn at the dialog's current size.
        frmOptionSummary.UpdateSize()
        Call CALNETIX.Draw.basDraw.Summary(frmOptionSummary.picSummary, o, True)
        ' The first picture uses the current period. The total picture uses period value 10 on the
        ' same cloned options.
        o.CALNETIX_Period = 10
        Call CALNETIX.Draw.basDraw.Summary(frmOptionSummary.picTotal, o, True)
        Call frmOptionSummary.ShowDialog(Me)
    End Sub

    Private Sub tlsbtnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnReport.Click
        Call frmReport.ShowDialog()
    End Sub

#End Region

#Region "Network Enlarge & Context Menus"


    Private Sub cmsNetworkMenu_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsNetworkMenu.MouseLeave
        ' The menu closes as soon as the pointer leaves it.
        cmsNetworkMenu.Close()
    End Sub

    ''' <summary>
    ''' Every item is first hidden and disabled, and then only the items that fit the menu owner and
    ''' the current state are turned back on. Undo and Copy Image are always shown.
    ''' </summary>
    Private Sub cmsNetworkMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsNetworkMenu.Opening
        Dim item As ToolStripItem
        For Each item In cmsNetworkMenu.Items
            item.Enabled = False
            item.Visible = False
        Next
        mnuUndoLastChange.Text = basMain.Undos.LastUndoDescription
        mnuUndoLastChange.Visible = True
        ' The undo item is always visible, but it can be clicked only when at least one undo entry
        ' exists.
        If basMain.Undos.Count > 0 Then mnuUndoLastChange.Enabled = True
        mnuCopyImageToClipboard.Visible = True
        mnuCopyImageToClipboard.Enabled = True
        '========================================================================================================
        Select Case True
            Case basMain.CurrentOptions.ContextMenuOwner = "dgvEdit" 'Table Edit
                mnuCopyTableToClipboard.Visible = True
                mnuCopyTableToClipboard.Enabled = True
            Case basMain.CurrentOptions.ContextMenuOwner = "picMain" 'CALNETIX Image
                mnuCopyWholeMapToClipboard.Visible = True
                mnuCopyWholeMapToClipboard.Enabled = True
                'ADD ONCE THEN OPEN UP OTHER PERIODS
                If basMain.CurrentOptions.CALNETIX_Type = 0 Then
                    ' Copying to other periods is offered only for type 0, in the assessment or
                    ' post-assessment tool, and with a link selected.
                    If basMain.CurrentOptions.CurrentTool = Tool.Assessment Or basMain.CurrentOptions.CurrentTool = Tool.PostAssessment Then
                        If basMain.Links.CurrentKey <> "" Then
                            mnuCopyAssessmentToOtherPeriods.Enabled = True
                            mnuCopyAssessmentToOtherPeriods.Visible = True
                        End If
                    End If
                End If
                Select Case True
                    ' Editing items appear only in Modify view (view 0).
                    Case basMain.CurrentOptions.CurrentTool = Tool.Modify
                        Dim bAdd As Boolean = True
                        '--------------------------------------------------- Add Feature
                        If basMain.Intersections.SetCurrent(SelectedLoc.X, SelectedLoc.Y) <> "" Then bAdd = False
                        If basMain.Links.SetCurrent(SelectedLoc.X, SelectedLoc.Y, False) <> "" Then bAdd = False
                        If basMain.Features.SetCurrent(SelectedLoc.X, SelectedLoc.Y) <> "" Then bAdd = False
                        ' The panels follow the selection the right-click made, as after a left-click.
                        UpdateLayout(False, False)
                        mnuAddFeature.Enabled = bAdd
                        mnuAddFeature.Visible = bAdd
                        mnuAddIntersection.Enabled = bAdd
                        mnuAddIntersection.Visible = bAdd
                        mnuAddMinorIntersection.Enabled = bAdd
                        mnuAddMinorIntersection.Visible = bAdd
                        '--------------------------------------------------- Split Link
                        If basMain.Links.CurrentKey <> "" Then
                            ' For a temporary link the menu is closed, but the code below still
                            ' goes on to set the items.
                            If basMain.Links.Item(basMain.Links.CurrentKey).Temp Then
                                cmsNetworkMenu.Close()
                            End If
                        End If
                        ' Add Link needs a selected intersection. Split and Reverse need a
                        ' selected link. Delete is shown if any of the three collections has a
                        ' selection.
                        If basMain.Intersections.CurrentKey <> "" Then
                            mnuAddLink.Enabled = True
                            mnuAddLink.Visible = True
                        End If
                        If basMain.Links.CurrentKey <> "" Then
                            mnuSplitLink.Enabled = True
                            mnuSplitLink.Visible = True
                            mnuReverseLink.Enabled = True
                            mnuReverseLink.Visible = True
                        End If

                        '--------------------------------------------------- Copy Feature
                        If basMain.Features.CurrentKey <> "" Then
                            mnuBringToFront.Enabled = True
                            mnuBringToFront.Visible = True
                            mnuSendToBack.Enabled = True
                            mnuSendToBack.Visible = True
                            mnuCopyFeature.Enabled = True
                            mnuCopyFeature.Visible = True
                        End If
                        '--------------------------------------------------- Delete Object
                        If basMain.Intersections.CurrentKey <> "" Then
                            mnuDeleteObject.Enabled = True
                            mnuDeleteObject.Visible = True
                        End If
                        If basMain.Links.CurrentKey <> "" Then
                            mnuDeleteObject.Enabled = True
                            mnuDeleteObject.Visible = True
                        End If
                        If basMain.Features.CurrentKey <> "" Then
                            mnuDeleteObject.Enabled = True
                            mnuDeleteObject.Visible = True
                        End If

                        '--------------------------------------------------- Stretch Network in Rectangle
                        mnuStretchNetworkInRectanglex125.Enabled = True
                        mnuStretchNetworkInRectanglex125.Visible = True
                        mnuDeleteNetworkInRectangle.Enabled = True
                        mnuDeleteNetworkInRectangle.Visible = True
                        mnuCropNetworkToRectangle.Enabled = True
                        mnuCropNetworkToRectangle.Visible = True
                        mnuCropNetworkToViewArea.Enabled = True
                        mnuCropNetworkToViewArea.Visible = True
                End Select
                ' The zoom and recentre items are shown in every tool whenever the owner is
                ' picMain.
                mnuCopyImageToClipboard.Enabled = True
                mnuCopyImageToClipboard.Visible = True
                '--------------------------------------------------- Zoom In
                mnuZoomIn.Enabled = True
                mnuZoomIn.Visible = True
                mnuZoomInBig.Enabled = True
                mnuZoomInBig.Visible = True
                mnuZoomOut.Enabled = True
                mnuZoomOut.Visible = True
                mnuZoomOutBig.Enabled = True
                mnuZoomOutBig.Visible = True
                mnuRecentreNetwork.Enabled = True
                mnuRecentreNetwork.Visible = True
        End Select
    End Sub

    'Change method of operation
    Private Sub tlsbtnOperations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnOperations.Click
        ' Changing the operation type recomputes every assessment for type 0, clears the
        ' intersection and feature selection, cleans the data and reloads the assessments before
        ' the full layout refresh.
        basMain.SetType(0)
        basMain.Links.UpdateAllAssessments(0)
        basMain.Intersections.CurrentKey = ""
        basMain.Features.CurrentKey = ""
        basMain.CleanUpData()
        Call LoadAssessments(True, True)
        Call UpdateLayout(True, True)
    End Sub

    Private Sub tlsbtnLiveability_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnLiveability.Click
        ' This runs the same sequence as tlsbtnOperations_Click, using type 1.
        basMain.SetType(1)
        basMain.Links.UpdateAllAssessments(1)
        basMain.Intersections.CurrentKey = ""
        basMain.Features.CurrentKey = ""
        basMain.CleanUpData()
        Call LoadAssessments(True, True)
        Call UpdateLayout(True, True)
    End Sub

#End Region

#Region "CALNETIX View Toolbar" '===========================================================================================================
    Private Sub tlsbtnAssessment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnAssessment.Click
        ' These view buttons only set CurrentTool; the handlers themselves make no redraw or
        ' layout call.
        basMain.CurrentOptions.CurrentTool = Tool.Assessment
    End Sub

    Private Sub tlsbtnPostAssessment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnPostAssessment.Click
        basMain.CurrentOptions.CurrentTool = Tool.PostAssessment
    End Sub

    Private Sub tlsbtnGaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnGaps.Click
        basMain.CurrentOptions.CurrentTool = Tool.Gaps
    End Sub

    Private Sub tlsbtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnModify.Click
        basMain.CurrentOptions.CurrentTool = Tool.Modify
    End Sub

    Private Sub tlsbtnTableView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnTableView.Click
        basMain.CurrentOptions.CurrentTool = Tool.TableView
    End Sub

    Private Sub tlsbtnThruputView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnThruputView.Click
        basMain.CurrentOptions.CurrentTool = Tool.ThruputView
    End Sub

    Private Sub tlsbtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnUndo.Click
        ' The last undo entry is restored, then the layout is refreshed with both arguments False.
        basMain.Undos.RestoreLast()
        Call UpdateLayout(False, False)
    End Sub

#End Region

#Region "Stretch" '=====================================================================================================================

    Private Sub mnuZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomOut.Click
        ' An undo entry is recorded first. The network is then stretched about the centre of the
        ' visible area, which is TopLeft(True) plus half the picture size. For example, a TopLeft
        ' of (100, 50) and an 800 by 600 picture give (500, 350).
        basMain.Undos.Add("Zoom Out")
        Call CALNETIX.Draw.basDraw.StretchNetwork(0.8, New Point(CInt(basMain.CurrentOptions.TopLeft(True).X + (picMain.Width / 2)), CInt(basMain.CurrentOptions.TopLeft(True).Y + (picMain.Height / 2))), CALNETIX.Draw.basDraw.GetNetworkRectangle(0, 0, 0, 0))
    End Sub

    Private Sub mnuZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomIn.Click
        basMain.Undos.Add("Zoom In")
        ' 1.25 is the inverse of 0.8, so Zoom In followed by Zoom Out returns the same scale,
        ' since 0.8 × 1.25 = 1.
        Call CALNETIX.Draw.basDraw.StretchNetwork(1.25, New Point(CInt(basMain.CurrentOptions.TopLeft(True).X + (picMain.Width / 2)), CInt(basMain.CurrentOptions.TopLeft(True).Y + (picMain.Height / 2))), CALNETIX.Draw.basDraw.GetNetworkRectangle(0, 0, 0, 0))
    End Sub

    Private Sub mnuZoomOutBig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomOutBig.Click
        basMain.Undos.Add("Zoom Out")
        ' The big zoom-out halves distances about the same centre, and its undo entry has the same
        ' description as the ordinary Zoom Out.
        Call CALNETIX.Draw.basDraw.StretchNetwork(0.5, New Point(CInt(basMain.CurrentOptions.TopLeft(True).X + (picMain.Width / 2)), CInt(basMain.CurrentOptions.TopLeft(True).Y + (picMain.Height / 2))), CALNETIX.Draw.basDraw.GetNetworkRectangle(0, 0, 0, 0))
    End Sub

#End Region

#End Region

End Class
