' Event handlers for the configuration form that copy each edit from a control into the shared
' Config object, and sometimes rebuild derived lists, tables or icons afterwards. Most handlers
' return at once while Loading is True, so filling controls from code does not write back into
' Config. Numbered controls share one handler, which reads the array index from the last one or
' two characters of the sender's name. The priority rules are kept in Config.PriorityRules and
' shown in dgvPriorities, with list index and grid row always changed together. AddRule and
' UpdateRuleEditFields set Loading while they write to controls, so the edit-field handlers do not
' call UpdateRule back.
Imports System.IO
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

#Region "Network Feasibility"

    Private Sub chbUseThruLinkRPF_CheckedChanged(sender As Object, e As EventArgs) Handles chbUseThruLinkRPF0.CheckedChanged
        If Loading Then Exit Sub
        ' The index is the last character of the control name, so "chbUseThruLinkRPF0" gives 0;
        ' only single-digit suffixes can be told apart this way.
        Dim modeIndex As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, CheckBox).Name, 1))
        Config.MODEUseThruLinkRPF(modeIndex) = CType(sender, CheckBox).Checked
        ' Rebuilds the descriptor lists so the changed mode setting shows up in the rest of the
        ' interface.
        Config.SetInterfaceDescriptors()
    End Sub

    Private Sub cboModeIcon_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboModeIcon0.SelectedIndexChanged
        If Loading Then Exit Sub
        Dim i As Integer
        ' Names as long as "cboModeIcon0" have one digit; longer names take two, so
        ' "cboModeIcon12" gives Val("12") = 12.
        If CType(sender, ComboBox).Name.Length = "cboModeIcon0".Length Then
            i = Val(Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 1))
        Else : i = Val(Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 2))
        End If
        Config.MODEIcon(i) = CType(sender, ComboBox).Text
        ' Writes the stored value back into the box, so it shows what Config actually holds.
        CType(sender, ComboBox).Text = Config.MODEIcon(i).ToString
        ' Images are reloaded from the new icon settings before DrawModeIcons paints them.
        Config.LoadModeImages()
        DrawModeIcons()
    End Sub

#End Region

#Region "Network Parameter"

#Region "Reliability Factors"

    Private Sub txtRPFWeighting_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRPFWeighting.TextChanged
        If Loading Then Exit Sub
        ' Val reads the leading number and ignores the rest, so "12x" stores 12 and "abc" stores
        ' 0.
        Config.DefaultCALNETIX_RPFWeight = Val(txtRPFWeighting.Text)
    End Sub

    Private Sub txtMSF_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMSF5.TextChanged, txtMSF4.TextChanged, txtMSF3.TextChanged, txtMSF2.TextChanged, txtMSF1.TextChanged, txtMSF0.TextChanged
        If Loading Then Exit Sub
        Dim method As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))

        ' Only the last digit of the name is used, so txtMSF0 to txtMSF5 map to DefaultMSFs(0) to
        ' DefaultMSFs(5).
        Config.DefaultMSFs(method) = Val(CType(sender, TextBox).Text)
    End Sub

    Private Sub cboRelLOS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRelLOS5.SelectedIndexChanged, cboRelLOS4.SelectedIndexChanged, cboRelLOS3.SelectedIndexChanged, cboRelLOS2.SelectedIndexChanged, cboRelLOS1.SelectedIndexChanged
        If Loading Then Exit Sub
        Dim method As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 1))
        ' The selected item is stored as it is, not converted. The handled boxes end in 1 to 5, so
        ' index 0 of DefaultRelLOSs is never written here.
        Config.DefaultRelLOSs(method) = CType(sender, ComboBox).SelectedItem
    End Sub


    Private Sub cboDefaultSubBaseLOS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDefaultUnsatisfactoryLOS.SelectedIndexChanged
        If Loading Then Exit Sub
        Config.DefaultUnsatisfactoryLOS = CType(sender, ComboBox).SelectedItem
    End Sub

#End Region

    Private Sub txtPeriod_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPeriod0.TextChanged
        If Loading Then Exit Sub
        Dim period As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        ' The full and short period names feed the period lists elsewhere, so descriptors are
        ' rebuilt after each keystroke.
        Config.PeriodList(period) = CType(sender, TextBox).Text
        Config.SetInterfaceDescriptors()
    End Sub

    Private Sub txtPeriodShort_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPeriodShort0.TextChanged
        If Loading Then Exit Sub
        Dim period As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.PeriodShortList(period) = CType(sender, TextBox).Text
        Config.SetInterfaceDescriptors()
    End Sub

    Private Sub txtPeriodWeighting_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPeriodWeighting0.TextChanged
        If Loading Then Exit Sub
        Dim period As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        ' Non-numeric weighting text is stored as 0 by Val.
        Config.PeriodWeighting(period) = Val(CType(sender, TextBox).Text)
        Config.SetInterfaceDescriptors()
    End Sub

#Region "Mode Costs"

    Private Sub txtCost_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCost5.TextChanged, txtCost4.TextChanged, txtCost3.TextChanged, txtCost2.TextChanged, txtCost1.TextChanged, txtCost0.TextChanged
        If Loading Then Exit Sub
        Dim mode As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        ' Costs are held per period and then per mode, at the period chosen in cboREFPeriod. This
        ' needs a selection there, since an index of -1 is out of range. For example, txtCost3
        ' with period 1 writes ModeCost(1)(3).
        Dim period As Integer = cboREFPeriod.SelectedIndex
        Config.ModeCost(period)(mode) = Val(CType(sender, TextBox).Text)
    End Sub

    Private Sub txtOccupancy_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtOccupancy5.TextChanged, txtOccupancy4.TextChanged, txtOccupancy3.TextChanged, txtOccupancy2.TextChanged, txtOccupancy1.TextChanged, txtOccupancy0.TextChanged
        If Loading Then Exit Sub
        Dim mode As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Dim period As Integer = cboREFPeriod.SelectedIndex
        ' Same indexing as txtCost: ModeOccupancy(period)(mode), with the period taken from
        ' cboREFPeriod.
        Config.ModeOccupancy(period)(mode) = Val(CType(sender, TextBox).Text)
    End Sub

    Private Sub txtBaseVolume_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBaseVolume.TextChanged
        If Loading Then Exit Sub
        Config.BaseVolume = Val(txtBaseVolume.Text)
        ' Writing the parsed value back changes the text (e.g. "007" to its number), and this
        ' raises TextChanged once more. On that second pass the text already equals the stored
        ' value, so it settles.
        txtBaseVolume.Text = Config.BaseVolume.ToString
    End Sub

    Private Sub txtBaseCost_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBaseCost.TextChanged
        If Loading Then Exit Sub
        Config.BaseCost = Val(txtBaseCost.Text)
        txtBaseCost.Text = Config.BaseCost.ToString
    End Sub

    Private Sub txtBaseOccupancy_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBaseOccupancy.TextChanged
        If Loading Then Exit Sub
        Config.BaseOccupancy = Val(txtBaseOccupancy.Text)
        txtBaseOccupancy.Text = Config.BaseOccupancy.ToString
    End Sub

    Private Sub cboREFPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboREFPeriod.SelectedIndexChanged
        If Loading Then Exit Sub
        ' The cost and occupancy boxes read and write at cboREFPeriod's index, so the form is
        ' redrawn from Config whenever the period changes.
        UpdateForm()
    End Sub

    Private Sub txtThruPutUnits_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtThruPutUnits0.TextChanged, txtThruPutUnits5.TextChanged, txtThruPutUnits4.TextChanged, txtThruPutUnits3.TextChanged, txtThruPutUnits2.TextChanged, txtThruPutUnits1.TextChanged
        Dim thruput As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        ' Units are kept as raw text; the max and interval handlers below parse their text with
        ' Val instead.
        Config.ThruPutUnits(thruput) = CType(sender, TextBox).Text
    End Sub

    Private Sub txtThruPutMax_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtThruPutMax5.TextChanged, txtThruPutMax4.TextChanged, txtThruPutMax3.TextChanged, txtThruPutMax2.TextChanged, txtThruPutMax1.TextChanged, txtThruPutMax0.TextChanged
        Dim thruput As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ThruPutMax(thruput) = Val(CType(sender, TextBox).Text)
    End Sub

    Private Sub txtThruPutInterval_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtThruPutInterval5.TextChanged, txtThruPutInterval4.TextChanged, txtThruPutInterval3.TextChanged, txtThruPutInterval2.TextChanged, txtThruPutInterval1.TextChanged, txtThruPutInterval0.TextChanged
        Dim thruput As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ThruPutInterval(thruput) = Val(CType(sender, TextBox).Text)
    End Sub

    ''' <summary>
    ''' Paints Config.MODEImages into picMode0 to picMode13, in two rows of seven. Each PictureBox
    ''' must already hold an Image, because Graphics.FromImage draws on that image.
    ''' </summary>
    Private Sub DrawModeIcons()
        Dim s As Integer
        For i As Integer = 0 To 1
            For j As Integer = 0 To 6
                If i = 1 Then
                    ' Row 1 starts at picture box 7, so for example i = 1, j = 2 gives picMode9;
                    ' row 0 maps j straight to picMode0 to picMode6.
                    s = 6 + j + 1
                Else
                    s = j
                End If
                Dim g As Graphics = Graphics.FromImage(CType(GetControlByName(grpModes, "picMode" & s), PictureBox).Image)
                ' Clearing to the form's back colour first keeps earlier icons from showing
                ' through transparent parts.
                g.Clear(Me.BackColor)
                Dim iconWidth As Integer = CType(GetControlByName(grpModes, "picMode" & s), PictureBox).Width
                ' Drawn as a square, using the box width for both sides.
                g.DrawImage(Config.MODEImages(j, i), 0, 0, iconWidth, iconWidth)
                ' The Graphics is disposed before Refresh, so the drawing is finished on the image
                ' before the box repaints.
                g.Dispose()
                CType(GetControlByName(grpModes, "picMode" & s), PictureBox).Refresh()
            Next
        Next
    End Sub

#End Region

    Private Sub LoadAuditList()
        ' Cleared first, so refilling does not duplicate entries.
        lsbAudit.Items.Clear()
        For Each s As String In Config.DefaultDiff
            lsbAudit.Items.Add(s)
        Next
    End Sub
#End Region

#Region "Priorities"

    Private Sub btnAddRow_Click(sender As Object, e As EventArgs) Handles btnAddRow.Click
        Dim rule As New clsPriorityRule
        ' The rule goes into the list before the grid row is added, so list index and row index
        ' stay equal.
        Config.PriorityRules.Add(rule)
        ' Rows.Count is past the last row index, which makes AddRule append instead of insert.
        AddRule(rule, dgvPriorities.Rows.Count)
    End Sub

    Private Sub btnInsertRow_Click(sender As Object, e As EventArgs) Handles btnInsertRow.Click
        If dgvPriorities.Rows.Count > 0 Then
            Dim rule As New clsPriorityRule
            Dim Row As Integer = dgvPriorities.CurrentCell.RowIndex
            ' The new rule goes in above the current row, at the same index in both the list and
            ' the grid.
            Config.PriorityRules.Insert(Row, rule)
            AddRule(rule, Row)
        End If
    End Sub


    Private Sub btnDeleteRow_Click(sender As Object, e As EventArgs) Handles btnDeleteRow.Click
        If dgvPriorities.Rows.Count > 0 Then
            Dim selRow As Integer = dgvPriorities.CurrentCell.RowIndex
            ' The rule is removed before its row, because removing the row moves the current cell
            ' and raises row events.
            Config.PriorityRules.RemoveAt(selRow)
            dgvPriorities.Rows.RemoveAt(selRow)
            If dgvPriorities.Rows.Count > 0 Then
                ' After the removal the grid has moved the current cell to another row, and the
                ' edit fields are refilled from that row's rule.
                selRow = dgvPriorities.CurrentCell.RowIndex
                UpdateRuleEditFields(Config.PriorityRules(selRow))
            End If
        End If
    End Sub

    Private Sub cboAssessType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAssessType.SelectedIndexChanged
        ' Every edit field, like this one, calls UpdateRule to rewrite the whole current rule from
        ' all fields at once.
        UpdateRule()
    End Sub

    Private Sub cboLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLevel.SelectedIndexChanged
        UpdateRule()
    End Sub

    Private Sub cboMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMode.SelectedIndexChanged
        UpdateRule()
    End Sub

    Private Sub cboPriority_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPriority.SelectedIndexChanged
        UpdateRule()
    End Sub

    Private Sub cboPriorityRoute_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPriorityRoute.SelectedIndexChanged
        UpdateRule()
    End Sub

    Private Sub cboPrincipalNetwork_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrincipalNetwork.SelectedIndexChanged
        UpdateRule()
    End Sub

    ''' <summary>
    ''' This runs on selection change, and UpdateRule then reads every check state.
    ''' </summary>
    Private Sub clbPlaces_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbPlaces.SelectedIndexChanged
        UpdateRule()
    End Sub

    Private Sub clbPeriods_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbPeriods.SelectedIndexChanged
        UpdateRule()
    End Sub


    Private Sub dgvPriorities_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPriorities.RowEnter
        If Loading Then Exit Sub
        Dim selRow As Integer = e.RowIndex
        ' Shows the entered row's rule in the edit fields. This relies on row index and list index
        ' matching.
        UpdateRuleEditFields(Config.PriorityRules(selRow))
    End Sub

    ''' <summary>
    ''' Copies each edit field into two places: the current grid row gets the display text and
    ''' Config.PriorityRules gets the converted value. It does nothing while Loading, or when no
    ''' cell is current.
    ''' </summary>
    Private Sub UpdateRule()
        Dim selRow As Integer
        Dim periods As String
        Dim places As String
        If Not Loading AndAlso dgvPriorities.CurrentCell IsNot Nothing Then
            selRow = dgvPriorities.CurrentCell.RowIndex
            dgvPriorities.CurrentRow.Cells("Type").Value = cboAssessType.SelectedItem
            ' The description text is turned back into a numeric value by a lookup on Links or
            ' Config; the same is done for mode, priority, route and network below.
            Config.PriorityRules(selRow).Type = Links.AssessmentTypeValue(cboAssessType.SelectedItem.ToString)
            dgvPriorities.CurrentRow.Cells("Level").Value = cboLevel.SelectedItem
            Config.PriorityRules(selRow).Level = CInt(cboLevel.SelectedItem)
            dgvPriorities.CurrentRow.Cells("Mode").Value = cboMode.SelectedItem
            Config.PriorityRules(selRow).Mode = Config.ModeValue(cboMode.SelectedItem.ToString)
            dgvPriorities.CurrentRow.Cells("Priority").Value = cboPriority.SelectedItem
            Config.PriorityRules(selRow).Priority = Links.PriorityValue(cboPriority.SelectedItem.ToString)
            dgvPriorities.CurrentRow.Cells("PriorityRoute").Value = cboPriorityRoute.SelectedItem
            Config.PriorityRules(selRow).PriorityRoute = Config.RTValue(cboPriorityRoute.SelectedItem.ToString)
            dgvPriorities.CurrentRow.Cells("PrincipalNetwork").Value = cboPrincipalNetwork.SelectedItem
            Config.PriorityRules(selRow).PrincipalNetwork = Config.PNValue(cboPrincipalNetwork.SelectedItem.ToString)

            ' The rule's place list is cleared and rebuilt from the check marks, so unchecked
            ' places are dropped.
            Config.PriorityRules(selRow).Places.Clear()
            places = ""
            For i As Integer = 0 To clbPlaces.Items.Count - 1
                If clbPlaces.GetItemChecked(i) Then
                    ' Builds the cell text from short names, each followed by a comma: with items
                    ' 0 and 2 checked, it is PLACEShortList(0) & "," & PLACEShortList(2) & ",".
                    places = places & Config.PLACEShortList(i) & ","
                    Config.PriorityRules(selRow).Places.Add(i)
                End If
            Next
            dgvPriorities.CurrentRow.Cells("Places").Value = places

            ' Periods follow the same clear-and-rebuild pattern as places, using the short period
            ' names.
            Config.PriorityRules(selRow).Periods.Clear()
            periods = ""
            For i As Integer = 0 To clbPeriods.Items.Count - 1
                If clbPeriods.GetItemChecked(i) Then
                    periods = periods & Config.PeriodShortList(i) & ","
                    Config.PriorityRules(selRow).Periods.Add(i)
                End If
            Next
            dgvPriorities.CurrentRow.Cells("Periods").Value = periods
        End If
    End Sub

    ''' <summary>
    ''' Writes one rule into the grid as a new row, at row or at the end, makes that row current,
    ''' and by default loads the rule into the edit fields.
    ''' </summary>
    Private Sub AddRule(rule As clsPriorityRule, row As Integer, Optional updateEditFields As Boolean = True)
        Dim newRow As Integer
        Dim periods As String
        Dim places As String
        ' The earlier Loading value is restored at the end, not False, so a call made during an
        ' outer load leaves that load in force.
        Dim wasLoading As Boolean = Loading
        ' Setting CurrentCell and the edit fields raises RowEnter and SelectedIndexChanged;
        ' Loading keeps those from writing back into Config.
        Loading = True
        ' An index past the last row appends; any other index inserts one row there and pushes the
        ' rows below it down.
        If row > dgvPriorities.Rows.Count - 1 Then
            newRow = dgvPriorities.Rows.Add()
        Else
            dgvPriorities.Rows.Insert(row, 1)
            newRow = row
        End If
        dgvPriorities.CurrentCell = dgvPriorities.Rows(newRow).Cells(0)
        dgvPriorities("Type", newRow).Value = Links.AssessmentTypeDescription(rule.Type)
        dgvPriorities("Level", newRow).Value = rule.Level
        dgvPriorities("Mode", newRow).Value = Config.ModeDesc(rule.Mode, rule.Type)
        dgvPriorities("Priority", newRow).Value = Links.PriorityDescription(rule.Priority)
        ' A negative route means none and shows as an empty cell. UpdateRuleEditFields maps it to
        ' combo index 0 through its +1 offset.
        If rule.PriorityRoute >= 0 Then
            dgvPriorities("PriorityRoute", newRow).Value = Config.RTList(rule.PriorityRoute)
        Else
            dgvPriorities("PriorityRoute", newRow).Value = ""
        End If
        ' Same convention as PriorityRoute: a negative value shows as an empty cell.
        If rule.PrincipalNetwork >= 0 Then
            dgvPriorities("PrincipalNetwork", newRow).Value = Config.PNList(rule.PrincipalNetwork)
        Else
            dgvPriorities("PrincipalNetwork", newRow).Value = ""
        End If

        places = ""
        ' Cell text is built the same way as in UpdateRule, so both paths show the same format.
        For Each place As Integer In rule.Places
            places = places & Config.PLACEShortList(place) & ","
        Next
        dgvPriorities("Places", newRow).Value = places

        periods = ""
        For Each period As Integer In rule.Periods
            periods = periods & Config.PeriodShortList(period) & ","
        Next
        dgvPriorities("Periods", newRow).Value = periods

        If updateEditFields Then UpdateRuleEditFields(rule)
        Loading = wasLoading
    End Sub

    ''' <summary>
    ''' Sets each edit control from the rule, inside a Loading block so the change handlers do not
    ''' call UpdateRule.
    ''' </summary>
    Private Sub UpdateRuleEditFields(rule As clsPriorityRule)
        Dim wasLoading As Boolean = Loading
        Loading = True
        cboAssessType.SelectedIndex = rule.Type
        ' Levels start at 1 and combo indexes at 0, so Level 1 selects item 0.
        cboLevel.SelectedIndex = rule.Level - 1
        ' The mode combo lists six entries per assessment type in order, so Type 1, Mode 2 selects
        ' item 1 * 6 + 2 = 8.
        cboMode.SelectedIndex = rule.Mode + rule.Type * 6
        cboPriority.SelectedIndex = rule.Priority
        ' Item 0 stands for none, so route -1 selects 0 and route 2 selects 3; the principal
        ' network uses the same offset.
        cboPriorityRoute.SelectedIndex = rule.PriorityRoute + 1
        cboPrincipalNetwork.SelectedIndex = rule.PrincipalNetwork + 1

        ' All checks are cleared first, so only the rule's own places are left checked.
        For i As Integer = 0 To clbPlaces.Items.Count - 1
            clbPlaces.SetItemChecked(i, False)
        Next
        For Each place As Integer In rule.Places
            clbPlaces.SetItemChecked(place, True)
        Next

        For i As Integer = 0 To clbPeriods.Items.Count - 1
            clbPeriods.SetItemChecked(i, False)
        Next
        For Each period As Integer In rule.Periods
            clbPeriods.SetItemChecked(period, True)
        Next
        Loading = wasLoading
    End Sub

#End Region

#Region "Import"

#Region "Settings"
    Private Sub txtChangeLevel1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtChangeLevel10.TextChanged, txtChangeLevel11.TextChanged, txtChangeLevel12.TextChanged
        If Loading Then Exit Sub
        ' Only the last digit is read, so txtChangeLevel12 gives index 2; the "1" before it names
        ' the level-1 group.
        Dim level As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ChangeValueLevel1(level) = Val(CType(sender, TextBox).Text)
        ' The level-1 table is rebuilt after every change, so it always matches the current
        ' values.
        Config.FillChangeTable(dgvLevel1, 1)
    End Sub

    Private Sub txtChangeValue2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtChangeValue20.TextChanged, txtChangeValue21.TextChanged, txtChangeValue22.TextChanged, txtChangeValue23.TextChanged, txtChangeValue24.TextChanged, txtChangeValue25.TextChanged, txtChangeValue26.TextChanged, txtChangeValue27.TextChanged, txtChangeValue28.TextChanged
        If Loading Then Exit Sub
        ' txtChangeValue20 to txtChangeValue28 map to indices 0 to 8 of ChangeValueLevel2.
        Dim level As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ChangeValueLevel2(level) = Val(CType(sender, TextBox).Text)
        Config.FillChangeTable(dgvLevel2, 2)
    End Sub

    Private Sub txtConfidenceLevel2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtConfidenceLevel20.TextChanged, txtConfidenceLevel21.TextChanged, txtConfidenceLevel22.TextChanged
        If Loading Then Exit Sub
        Dim level As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ConfidenceValueLevel2(level) = Val(CType(sender, TextBox).Text)
        ' Confidence values are shown in the same level-2 table as the change values, so the same
        ' table is rebuilt.
        Config.FillChangeTable(dgvLevel2, 2)
    End Sub

    Private Sub txtConfidenceLevel1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtConfidenceLevel10.TextChanged, txtConfidenceLevel11.TextChanged, txtConfidenceLevel12.TextChanged
        If Loading Then Exit Sub
        Dim level As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ConfidenceValueLevel1(level) = Val(CType(sender, TextBox).Text)
        Config.FillChangeTable(dgvLevel1, 1)
    End Sub

    Private Sub txtImportMinDistBtnInter_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtImportMinDistBtnInter.TextChanged
        If Loading Then Exit Sub
        Config.ImportMinDistBtnInter = Val(txtImportMinDistBtnInter.Text)
    End Sub

    Private Sub chbImportFlipYCoord_CheckedChanged(sender As Object, e As EventArgs) Handles chbImportFlipYCoord.CheckedChanged
        If Loading Then Exit Sub
        Config.ImportFlipYCoord = chbImportFlipYCoord.Checked
    End Sub

    Private Sub cboImportDefaultPedPriorityPlace_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboImportDefaultPedPriorityPlace.SelectedIndexChanged
        If Loading Then Exit Sub
        ' Item 0 is stored as -1 and item n as n - 1, so the list's first entry takes no place
        ' index.
        Config.ImportDefaultPedPriorityPlace = cboImportDefaultPedPriorityPlace.SelectedIndex - 1
    End Sub
#End Region


#Region "Import Fields"

    Private Sub txtCSVPath_TextChanged(sender As Object, e As EventArgs) Handles txtCSVPath.TextChanged
        If Loading Then Exit Sub
        Config.ImportCSVPath = txtCSVPath.Text
    End Sub

    Private Sub txtXCoordStart_TextChanged(sender As Object, e As EventArgs) Handles txtXCoordStart.TextChanged
        If Loading Then Exit Sub
        Config.ImportStartXFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtYCoordStart_TextChanged(sender As Object, e As EventArgs) Handles txtYCoordStart.TextChanged
        If Loading Then Exit Sub
        Config.ImportStartYFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtXCoordEnd_TextChanged(sender As Object, e As EventArgs) Handles txtXCoordEnd.TextChanged
        If Loading Then Exit Sub
        Config.ImportEndXFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtYCoordEnd_TextChanged(sender As Object, e As EventArgs) Handles txtYCoordEnd.TextChanged
        If Loading Then Exit Sub
        Config.ImportEndYFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtLinkID_TextChanged(sender As Object, e As EventArgs) Handles txtLinkID.TextChanged
        If Loading Then Exit Sub
        Config.ImportLinkIDFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtLinkIDOpp_TextChanged(sender As Object, e As EventArgs) Handles txtLinkIDOpp.TextChanged
        If Loading Then Exit Sub
        Config.ImportLinkIDOppFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtRoadName_TextChanged(sender As Object, e As EventArgs) Handles txtRoadName.TextChanged
        If Loading Then Exit Sub
        Config.ImportRoadNameFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtNoAssess_TextChanged(sender As Object, e As EventArgs) Handles txtNoAssess.TextChanged
        If Loading Then Exit Sub
        Config.ImportNoAssessFieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtRegion1_TextChanged(sender As Object, e As EventArgs) Handles txtRegion1.TextChanged
        If Loading Then Exit Sub
        Config.ImportRegion1FieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtRegion1Desc_TextChanged(sender As Object, e As EventArgs) Handles txtRegion1Desc.TextChanged
        If Loading Then Exit Sub
        Config.ImportRegion1Desc = CType(sender, TextBox).Text
    End Sub

    Private Sub txtRegion1FieldLength_TextChanged(sender As Object, e As EventArgs) Handles txtRegion1FieldLength.TextChanged
        If Loading Then Exit Sub
        Config.ImportRegion1FieldLength = Val(CType(sender, TextBox).Text)
    End Sub

    Private Sub txtRegion2_TextChanged(sender As Object, e As EventArgs) Handles txtRegion2.TextChanged
        If Loading Then Exit Sub
        Config.ImportRegion2FieldName = CType(sender, TextBox).Text
    End Sub

    Private Sub txtRegion2Desc_TextChanged(sender As Object, e As EventArgs) Handles txtRegion2Desc.TextChanged
        If Loading Then Exit Sub
        Config.ImportRegion2Desc = CType(sender, TextBox).Text
    End Sub

    Private Sub txtRegion2FieldLength_TextChanged(sender As Object, e As EventArgs) Handles txtRegion2FieldLength.TextChanged
        If Loading Then Exit Sub
        Config.ImportRegion2FieldLength = Val(CType(sender, TextBox).Text)
    End Sub

    Private Sub txtImportPNFieldName_TextChanged(sender As Object, e As EventArgs) Handles txtImportPNFieldName0.TextChanged
        If Loading Then Exit Sub
        ' Only one digit is read here, so these boxes can only be told apart for indices 0 to 9.
        Dim pn As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ImportPNFieldNames(pn) = CType(sender, TextBox).Text
    End Sub

    Private Sub txtImportPNMatchText_TextChanged(sender As Object, e As EventArgs) Handles txtImportPNMatchText0.TextChanged
        If Loading Then Exit Sub
        Dim pn As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ImportPNMatchText(pn) = CType(sender, TextBox).Text
    End Sub

    Private Sub txtImportPlaceFieldName_TextChanged(sender As Object, e As EventArgs) Handles txtImportPlaceFieldName0.TextChanged
        If Loading Then Exit Sub
        Dim pn As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ImportPlaceFieldNames(pn) = CType(sender, TextBox).Text
    End Sub

    Private Sub txtImportPlaceMatchText_TextChanged(sender As Object, e As EventArgs) Handles txtImportPlaceMatchText0.TextChanged
        If Loading Then Exit Sub
        Dim pn As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        Config.ImportPlaceMatchText(pn) = CType(sender, TextBox).Text
    End Sub

    Private Sub txtImportRTFieldName_TextChanged(sender As Object, e As EventArgs) Handles txtImportRTFieldName01.TextChanged
        If Loading Then Exit Sub
        ' Route-type boxes end in two digits, so "txtImportRTFieldName01" gives Val("01") = 1.
        Dim rt As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 2))
        Config.ImportRTFieldNames(rt) = CType(sender, TextBox).Text
    End Sub

    Private Sub txtImportRTMatchText_TextChanged(sender As Object, e As EventArgs) Handles txtImportRTMatchText01.TextChanged
        If Loading Then Exit Sub
        Dim rt As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 2))
        Config.ImportRTMatchText(rt) = CType(sender, TextBox).Text
    End Sub


    ''' <summary>
    ''' Saves every mode image as a bitmap file in the working directory, named after the mode with
    ''' a "_1" suffix.
    ''' </summary>
    Private Sub btnDownloadModeIcons_Click(sender As Object, e As EventArgs) Handles btnDownloadModeIcons.Click
        Dim b As Bitmap
        Dim s As Integer
        Dim WritePath As String

        For k As Integer = 0 To 1
            For j As Integer = 0 To 6
                If k = 1 Then
                    ' Same slot mapping as DrawModeIcons: column k = 1 names files after
                    ' MODEList(7) to MODEList(13), and k = 0 after MODEList(0) to MODEList(6).
                    s = 6 + j + 1
                Else
                    s = j
                End If
                WritePath = IO.Directory.GetCurrentDirectory & "\" & Config.MODEList(s) & "_1" & ".bmp"
                b = Config.MODEImages(j, k)
                b.Save(WritePath)
            Next
        Next
    End Sub

#End Region


#Region "Import Data Fields"

    Private Sub dgvImportData_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvImportData.CellValueChanged
        If Loading Then Exit Sub
        ' The whole current row is read back, not just the changed cell, so all four arrays at
        ' that index are rewritten together.
        Dim r As Integer = dgvImportData.CurrentRow.Index
        ' Each of the four cells must hold a value, since ToString is called on each; the text is
        ' then turned into a mode, period or data type by a lookup.
        Config.ImportDataFieldNames(r) = dgvImportData.Rows(r).Cells("FieldName").Value.ToString
        Config.ImportDataModes(r) = Config.ModeValue(dgvImportData.Rows(r).Cells("Mode").Value.ToString)
        Config.ImportDataPeriods(r) = Config.PeriodValue(dgvImportData.Rows(r).Cells("Period").Value.ToString)
        Config.ImportDataTypes(r) = ImportDataTypeValue(dgvImportData.Rows(r).Cells("Data").Value.ToString)
    End Sub

#End Region

#End Region

#Region "Tools"

    Private Sub tabTools_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabTools.SelectedIndexChanged
        ' Moving to any tab other than the first needs PasswordCheck to pass, unless the main form
        ' is still loading. Setting the index back to 0 raises this event again, but index 0 skips
        ' the check.
        If Not frmMain.formLoading Then
            If tabTools.SelectedIndex <> 0 Then
                If Not PasswordCheck() Then tabTools.SelectedIndex = 0
            End If
        End If
        ' Descriptor edits rebuild the lists the other tabs use and clear the REF period
        ' (Config.SetInterfaceDescriptors); choosing the period again refills the form.
        If cboREFPeriod.SelectedIndex < 0 Then cboREFPeriod.SelectedIndex = 0
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        ' The list position picks the export; position 0 is the only one handled, and no selection
        ' (-1) does nothing.
        Dim type As Integer = lsbExport.SelectedIndex

        Select Case type
            Case 0 : ExportBaseCaseOGbyLinkkeyPeriodMode()
        End Select
    End Sub

#End Region

End Class
