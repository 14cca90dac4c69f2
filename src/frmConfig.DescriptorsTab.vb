' Loads the configuration form's descriptor, weighting, REF, throughput, change-value and import
' controls from the shared Config object, and writes single edits back to it. UpdateForm fills
' every control while the Loading flag is set. Each change handler checks that flag, so the fills
' UpdateForm makes in code don't feed back into Config. A handler finds which array slot to update
' from the numeric suffix of the sender's name, the same suffix UpdateForm uses with
' GetControlByName. Most handlers then call Config.SetInterfaceDescriptors, but mode colour
' changes instead reload the mode images and redraw the icons.
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every control on these tabs from Config and can be called again at any time: item
    ''' lists and grids are cleared before they are refilled, and the other controls are simply
    ''' overwritten.
    ''' </summary>
    Private Sub UpdateForm()

        ' Keeps the old Loading value and restores it at the end instead of resetting it to False,
        ' so a caller that is itself loading stays guarded after this returns.
        Dim OldLoading As Boolean = Loading

        Loading = True

        DrawModeIcons()

        Config.FillChangeTable(dgvLevel1, 1)
        Config.FillChangeTable(dgvLevel2, 2)

        ' These combos are filled by position. Assessment types 0–1 and priorities 0–5 use their
        ' Links descriptions, and levels are the numbers 1 and 2, so level 1 sits at index 0.
        cboAssessType.Items.Clear()
        For AssessType As Integer = 0 To 1
            cboAssessType.Items.Add(Links.AssessmentTypeDescription(AssessType))
        Next

        cboLevel.Items.Clear()
        For Level As Integer = 1 To 2
            cboLevel.Items.Add(Level)
        Next

        cboPriority.Items.Clear()
        For Priority As Integer = 0 To 5
            cboPriority.Items.Add(Links.PriorityDescription(Priority))
        Next

        For SurveyNum As Integer = 0 To 6
            CType(GetControlByName(grpPN, "txtPN" & SurveyNum), TextBox).Text = Config.PNList(SurveyNum)
            CType(GetControlByName(grpPN, "txtPNShort" & SurveyNum), TextBox).Text = Config.PNShortList(SurveyNum)
            CType(GetControlByName(grpPN, "cboPNMode" & SurveyNum), ComboBox).SelectedIndex = Config.PNMode(SurveyNum)

            CType(GetControlByName(grpPNImport, "lblImportPN" & SurveyNum), Label).Text = Config.PNList(SurveyNum)
            CType(GetControlByName(grpPNImport, "txtImportPNFieldName" & SurveyNum), TextBox).Text = Config.ImportPNFieldNames(SurveyNum)
            CType(GetControlByName(grpPNImport, "txtImportPNMatchText" & SurveyNum), TextBox).Text = Config.ImportPNMatchText(SurveyNum)

        Next

        For Place As Integer = 0 To 6
            CType(GetControlByName(grpPlaces, "txtPlace" & Place), TextBox).Text = Config.PLACEList(Place)
            CType(GetControlByName(grpPlaces, "txtPlaceShort" & Place), TextBox).Text = Config.PLACEShortList(Place)

            CType(GetControlByName(grpPlaceImport, "lblImportPlace" & Place), Label).Text = Config.PLACEList(Place)
            CType(GetControlByName(grpPlaceImport, "txtImportPlaceFieldName" & Place), TextBox).Text = Config.ImportPlaceFieldNames(Place)
            CType(GetControlByName(grpPlaceImport, "txtImportPlaceMatchText" & Place), TextBox).Text = Config.ImportPlaceMatchText(Place)

        Next

        For RouteType As Integer = 0 To 13
            ' Route controls use two-digit suffixes. Right("0" & 7, 2) gives "07", and Right("0" &
            ' 13, 2) gives "13" from "013". The route handlers read the last two characters back
            ' with Val, so "07" becomes 7.
            Dim RouteNum As String = Microsoft.VisualBasic.Right("0" & RouteType, 2)
            CType(GetControlByName(grpPriorityRoutes, "txtRT" & RouteNum), TextBox).Text = Config.RTList(RouteType)
            CType(GetControlByName(grpPriorityRoutes, "btnRTColor" & RouteNum), Button).BackColor = Config.RTColor(RouteType)
            CType(GetControlByName(grpPriorityRoutes, "cboRTLineType" & RouteNum), ComboBox).SelectedIndex = Config.RTLineType(RouteType)
            CType(GetControlByName(grpPriorityRoutes, "cboRTMode" & RouteNum), ComboBox).SelectedIndex = Config.RTMode(RouteType)
            CType(GetControlByName(grpPriorityRoutes, "cboRTOffset" & RouteNum), ComboBox).SelectedIndex = Config.RTOffset(RouteType)
            CType(GetControlByName(grpPriorityRoutes, "chbRTShowIcon" & RouteNum), CheckBox).Checked = Config.RTShowIcon(RouteType)

            ' Only route types 1 to 13 get import controls; type 0 appears in the route group but
            ' is skipped here.
            If RouteType > 0 Then
                CType(GetControlByName(grpRTImport, "lblImportRT" & RouteNum), Label).Text = Config.RTList(RouteType)
                CType(GetControlByName(grpRTImport, "txtImportRTFieldName" & RouteNum), TextBox).Text = Config.ImportRTFieldNames(RouteType)
                CType(GetControlByName(grpRTImport, "txtImportRTMatchText" & RouteNum), TextBox).Text = Config.ImportRTMatchText(RouteType)
            End If

        Next

        For Mode As Integer = 0 To 13

            CType(GetControlByName(grpModes, "txtMode" & Mode), TextBox).Text = Config.MODEList(Mode)
            ' Modes 6 and 13 have no short-description box, so looking one up would give Nothing
            ' and the CType would fail.
            If Mode <> 6 And Mode <> 13 Then CType(GetControlByName(grpModes, "txtModeShort" & Mode), TextBox).Text = Config.ModeShortDesc(Mode, 0)
            ' Only modes 0 to 5 have pedestrian and through-link RPF checkboxes, which is why
            ' chbIsPed_CheckedChanged can read a single-digit suffix.
            If Mode < 6 Then
                CType(GetControlByName(grpModes, "chbIsPed" & Mode), CheckBox).Checked = Config.MODEIsPed(Mode)

                CType(GetControlByName(grpModes, "chbUseThruLinkRPF" & Mode), CheckBox).Checked = Config.MODEUseThruLinkRPF(Mode)

            End If

            CType(GetControlByName(grpModes, "btnMode" & Mode), Button).BackColor = Config.MODEColor(Mode)

            CType(GetControlByName(grpModes, "cboModeIcon" & Mode), ComboBox).SelectedIndex = Config.MODEIcon(Mode)

        Next

        ' There are ten periods, 0 to 9. The same PeriodList names are reused below as the Period
        ' choices in the import grid.
        For Period As Integer = 0 To 9
            CType(GetControlByName(grpPeriods, "txtPeriod" & Period), TextBox).Text = Config.PeriodList(Period)
            CType(GetControlByName(grpPeriods, "txtPeriodShort" & Period), TextBox).Text = Config.PeriodShortList(Period)
            CType(GetControlByName(grpPeriods, "txtPeriodWeighting" & Period), TextBox).Text = Config.PeriodWeighting(Period).ToString
        Next

        ' Sets a fixed custom palette for dlgColor, the dialog used by both the route and the mode
        ' colour buttons. VB's RGB puts red in the low byte, which is the packed form
        ' ColorDialog.CustomColors expects.
        Dim CustomColors As Integer() = New Integer(7) {}
        CustomColors(0) = RGB(0, 204, 255)
        CustomColors(1) = RGB(51, 204, 51)
        CustomColors(2) = RGB(255, 153, 0)
        CustomColors(3) = RGB(197, 0, 255)
        CustomColors(4) = RGB(255, 150, 255)
        CustomColors(5) = RGB(0, 0, 0)
        CustomColors(6) = RGB(150, 150, 150)
        CustomColors(7) = RGB(100, 100, 100)
        dlgColor.CustomColors = CustomColors

        txtRPFWeighting.Text = Config.DefaultCALNETIX_RPFWeight.ToString

        ' MSF boxes exist only for places 0 to 5, although the place descriptors above run from 0
        ' to 6.
        For Place As Integer = 0 To 5
            CType(GetControlByName(tabWeightings, "txtMSF" & Place), TextBox).Text = Config.DefaultMSFs(Place).ToString
        Next
        ' Relative LOS combos are numbered 1 to 5, so mode 0 has none. Each combo is selected by
        ' matching the stored value against its items, not by index.
        For Mode As Integer = 1 To 5
            CType(GetControlByName(tabWeightings, "cboRelLOS" & Mode), ComboBox).SelectedItem = Config.DefaultRelLOSs(Mode)
        Next

        cboDefaultUnsatisfactoryLOS.SelectedItem = Config.DefaultUnsatisfactoryLOS

        ' Rows are appended in Config.PriorityRules order, so a grid row index is also that rule's
        ' index. The UpdateRuleEditFields call below depends on this.
        dgvPriorities.Rows.Clear()
        For Each PriorityRule As clsPriorityRule In Config.PriorityRules
            AddRule(PriorityRule, dgvPriorities.Rows.Count, False)
        Next

        ' cboMode holds twelve entries: the six level-0 mode descriptions, then the six level-1
        ' ones. So the item index is Level * 6 + Mode; for example, level 1 mode 2 is index 8.
        cboMode.Items.Clear()
        For Level As Integer = 0 To 1
            For Mode As Integer = 0 To 5
                cboMode.Items.Add(Config.ModeDesc(Mode, Level))
            Next
        Next

        ' Guarded because an empty grid has no current row. When there are rows, the edit fields
        ' show the rule under the current row.
        If dgvPriorities.Rows.Count > 0 Then UpdateRuleEditFields(Config.PriorityRules(dgvPriorities.CurrentRow.Index))

        txtBaseVolume.Text = Config.BaseVolume.ToString
        txtBaseCost.Text = Config.BaseCost.ToString
        txtBaseOccupancy.Text = Config.BaseOccupancy.ToString

        ' Cost and occupancy are stored per REF period, then per mode. The values shown here
        ' follow whichever period cboREFPeriod has selected at the moment of the call.
        Dim REFPeriod As Integer = cboREFPeriod.SelectedIndex
        For Mode As Integer = 0 To 5
            CType(GetControlByName(tabREF, "txtCost" & Mode), TextBox).Text = Config.ModeCost(REFPeriod)(Mode).ToString
            CType(GetControlByName(tabREF, "txtOccupancy" & Mode), TextBox).Text = Config.ModeOccupancy(REFPeriod)(Mode).ToString

        Next
        For Mode As Integer = 0 To 5

            CType(GetControlByName(tabThruPut, "txtThruPutUnits" & Mode), TextBox).Text = Config.ThruPutUnits(Mode)
            CType(GetControlByName(tabThruPut, "txtThruPutMax" & Mode), TextBox).Text = Config.ThruPutMax(Mode).ToString
            CType(GetControlByName(tabThruPut, "txtThruPutInterval" & Mode), TextBox).Text = Config.ThruPutInterval(Mode).ToString
        Next

        ' These loops run to each list's Count, so every entry in Config's change and confidence
        ' lists needs a matching label and text box on the tab.
        For Level1 As Integer = 0 To Config.ChangeListLevel1.Count - 1
            CType(GetControlByName(tabChangeValues, "lblChangeLevel1" & Level1), Label).Text = Config.ChangeListLevel1(Level1)
            CType(GetControlByName(tabChangeValues, "txtChangeLevel1" & Level1), TextBox).Text = Config.ChangeValueLevel1(Level1).ToString
        Next

        For Level2 As Integer = 0 To Config.ChangeListLevel2.Count - 1
            CType(GetControlByName(tabChangeValues, "lblChangeValue2" & Level2), Label).Text = Config.ChangeListLevel2(Level2)
            CType(GetControlByName(tabChangeValues, "txtChangeValue2" & Level2), TextBox).Text = Config.ChangeValueLevel2(Level2).ToString
        Next

        ' Both confidence levels share one list of labels, but each level has its own value array.
        For Confidence As Integer = 0 To Config.ConfidenceList.Count - 1
            CType(GetControlByName(tabChangeValues, "lblConfidenceLevel1" & Confidence), Label).Text = Config.ConfidenceList(Confidence)
            CType(GetControlByName(tabChangeValues, "txtConfidenceLevel1" & Confidence), TextBox).Text = Config.ConfidenceValueLevel1(Confidence).ToString
            CType(GetControlByName(tabChangeValues, "lblConfidenceLevel2" & Confidence), Label).Text = Config.ConfidenceList(Confidence)
            CType(GetControlByName(tabChangeValues, "txtConfidenceLevel2" & Confidence), TextBox).Text = Config.ConfidenceValueLevel2(Confidence).ToString
        Next

        txtImportMinDistBtnInter.Text = Config.ImportMinDistBtnInter.ToString
        chbImportFlipYCoord.Checked = Config.ImportFlipYCoord
        txtCSVPath.Text = Config.ImportCSVPath
        txtLinkID.Text = Config.ImportLinkIDFieldName
        txtLinkIDOpp.Text = Config.ImportLinkIDOppFieldName
        txtXCoordStart.Text = Config.ImportStartXFieldName
        txtYCoordStart.Text = Config.ImportStartYFieldName
        txtXCoordEnd.Text = Config.ImportEndXFieldName
        txtYCoordEnd.Text = Config.ImportEndYFieldName
        txtRoadName.Text = Config.ImportRoadNameFieldName
        txtNoAssess.Text = Config.ImportNoAssessFieldName
        txtRegion1.Text = Config.ImportRegion1FieldName
        txtRegion1FieldLength.Text = Config.ImportRegion1FieldLength.ToString
        txtRegion1Desc.Text = Config.ImportRegion1Desc
        txtRegion2.Text = Config.ImportRegion2FieldName
        txtRegion2FieldLength.Text = Config.ImportRegion2FieldLength.ToString
        txtRegion2Desc.Text = Config.ImportRegion2Desc

        ' The import grid is disabled while it is rebuilt. Its columns are recreated on every
        ' call, so the combo columns pick up the current mode and period descriptions.
        dgvImportData.Enabled = False
        dgvImportData.Rows.Clear()
        dgvImportData.Columns.Clear()
        dgvImportData.Columns.Add("FieldName", "Field Name")

        Dim cboModes As New DataGridViewComboBoxColumn
        cboModes.Name = "Mode"
        cboModes.HeaderText = "Mode"
        For Mode As Integer = 0 To 5
            cboModes.Items.Add(Config.ModeDesc(Mode, 0))
        Next
        Dim ModeID As Integer = dgvImportData.Columns.Add(cboModes)

        Dim cboPeriods As New DataGridViewComboBoxColumn
        cboPeriods.Name = "Period"
        cboPeriods.HeaderText = "Period"
        For Period As Integer = 0 To 9
            cboPeriods.Items.Add(Config.PeriodList(Period))
        Next
        ModeID = dgvImportData.Columns.Add(cboPeriods)

        Dim cboDatas As New DataGridViewComboBoxColumn
        cboDatas.Name = "Data"
        cboDatas.HeaderText = "Data Type"
        ' Data types are looped from ImportDataType.None to LOS, so the combo items follow the
        ' enum's numeric order.
        For DataType As ImportDataType = ImportDataType.None To ImportDataType.LOS
            cboDatas.Items.Add(ImportDataTypeDescription(DataType))
        Next
        ModeID = dgvImportData.Columns.Add(cboDatas)

        ' Adds 101 rows (fields 0 to 100). The rows were cleared first, so each new RowNum equals
        ' FieldNum. Cells hold description strings, not indices: a stored mode index is shown
        ' through ModeDesc(..., 0) and a period through PeriodList, matching the items added to
        ' those columns above.
        For FieldNum As Integer = 0 To 100
            Dim RowNum As Integer = dgvImportData.Rows.Add()
            dgvImportData.Rows(RowNum).Cells("FieldName").Value = Config.ImportDataFieldNames(RowNum)
            dgvImportData.Rows(RowNum).Cells("Mode").Value = Config.ModeDesc(Config.ImportDataModes(RowNum), 0)
            dgvImportData.Rows(RowNum).Cells("Period").Value = Config.PeriodList(Config.ImportDataPeriods(RowNum))
            dgvImportData.Rows(RowNum).Cells("Data").Value = ImportDataTypeDescription(Config.ImportDataTypes(RowNum))
        Next

        cboImportDefaultPedPriorityPlace.Items.Clear()
        cboImportDefaultPedPriorityPlace.Items.Add("None")
        For Each Place As String In Config.PLACEList
            cboImportDefaultPedPriorityPlace.Items.Add(Place)
        Next
        ' "None" sits at index 0, so the stored place is shifted by one. Place 2 selects index 3,
        ' and a stored -1 selects "None".
        cboImportDefaultPedPriorityPlace.SelectedIndex = Config.ImportDefaultPedPriorityPlace + 1

        dgvImportData.Enabled = True

        Loading = OldLoading

    End Sub

    ''' <summary>
    ''' Survey names end in a single digit (0–6), so the last character picks the Config slot; for
    ''' example, "txtPN4" writes PNList(4). Edits are ignored while UpdateForm is filling the box.
    ''' </summary>
    Private Sub txtPN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPN0.TextChanged
        If Loading = False Then
            Dim SurveyNum As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
            Config.PNList(SurveyNum) = CType(sender, TextBox).Text
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same one-digit suffix as txtPN_TextChanged, but writes the short survey
    ''' description.
    ''' </summary>
    Private Sub txtPNShort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPNShort0.TextChanged
        If Loading = False Then
            Dim SurveyNum As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
            Config.PNShortList(SurveyNum) = CType(sender, TextBox).Text
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    ''' <summary>
    ''' Only stores the selected index; unlike the text handlers, it does not call
    ''' SetInterfaceDescriptors.
    ''' </summary>
    Private Sub cboPNMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPNMode0.SelectedIndexChanged
        If Loading = False Then
            Dim SurveyNum As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 1))
            Config.PNMode(SurveyNum) = CType(sender, ComboBox).SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Uses the same single-digit suffix scheme as the survey handlers; "txtPlace6" updates
    ''' PLACEList(6).
    ''' </summary>
    Private Sub txtPlace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlace0.TextChanged
        If Loading = False Then
            Dim PlaceNum As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
            Config.PLACEList(PlaceNum) = CType(sender, TextBox).Text
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    Private Sub txtPlaceShort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlaceShort0.TextChanged
        If Loading = False Then
            Dim PlaceNum As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
            Config.PLACEShortList(PlaceNum) = CType(sender, TextBox).Text
            Config.SetInterfaceDescriptors()
        End If
    End Sub

    ''' <summary>
    ''' Route names carry the two-digit suffix written by UpdateForm, so "txtRT09" gives Val("09") =
    ''' 9.
    ''' </summary>
    Private Sub txtRT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRT00.TextChanged
        If Loading = False Then
            Dim RouteType As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 2))
            Config.RTList(RouteType) = CType(sender, TextBox).Text
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    ''' <summary>
    ''' The dialog opens on the button's current colour. On Cancel, neither Config nor the button
    ''' changes; on OK, both are updated before the descriptors are refreshed.
    ''' </summary>
    Private Sub btnRTColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTColor00.Click
        If Loading = False Then
            Dim RouteType As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, Button).Name, 2))

            dlgColor.Color = CType(sender, Button).BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Config.RTColor(RouteType) = dlgColor.Color
                CType(sender, Button).BackColor = dlgColor.Color
                Config.SetInterfaceDescriptors()
            End If
        End If
    End Sub
    Private Sub cboRTLineType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRTLineType00.SelectedIndexChanged
        If Loading = False Then
            Dim RouteType As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 2))
            Config.RTLineType(RouteType) = CType(sender, ComboBox).SelectedIndex
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    ''' <summary>
    ''' Like cboPNMode, this only stores the index and does not call SetInterfaceDescriptors.
    ''' </summary>
    Private Sub cboRTMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRTMode00.SelectedIndexChanged
        If Loading = False Then
            Dim RouteType As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 2))
            Config.RTMode(RouteType) = CType(sender, ComboBox).SelectedIndex
        End If
    End Sub
    Private Sub cboRTOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRTOffset00.SelectedIndexChanged
        If Loading = False Then
            Dim RouteType As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, ComboBox).Name, 2))
            Config.RTOffset(RouteType) = CType(sender, ComboBox).SelectedIndex
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    Private Sub chbRTShowIcon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbRTShowIcon00.CheckedChanged
        If Loading = False Then
            Dim RouteType As Integer = Val(Microsoft.VisualBasic.Right(CType(sender, CheckBox).Name, 2))
            Config.RTShowIcon(RouteType) = CType(sender, CheckBox).Checked
            Config.SetInterfaceDescriptors()
        End If
    End Sub

    Private Sub txtMode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMode0.TextChanged
        If Loading = False Then
            Dim ModeNum As Integer
            ' Mode names end in one or two digits, because modes run 0 to 13. "txtMode0" is 8
            ' characters, so a 9-character name such as "txtMode11" needs the last two characters.
            If CType(sender, TextBox).Name.Length = "txtMode0".Length Then
                ModeNum = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
            Else
                ModeNum = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 2))
            End If
            Config.MODEList(ModeNum) = CType(sender, TextBox).Text
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same length test as txtMode_TextChanged, against "txtModeShort0" (13 characters).
    ''' "txtModeShort12" has 14, so its last two characters give 12. The text goes to MODEShortList.
    ''' </summary>
    Private Sub txtModeShort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModeShort0.TextChanged
        If Loading = False Then
            Dim ModeNum As Integer
            If CType(sender, TextBox).Name.Length = "txtModeShort0".Length Then
                ModeNum = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
            Else
                ModeNum = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 2))
            End If

            Config.MODEShortList(ModeNum) = CType(sender, TextBox).Text
            Config.SetInterfaceDescriptors()
        End If
    End Sub
    ''' <summary>
    ''' The suffix is parsed as in txtMode_TextChanged. On OK the colour is stored, then
    ''' Config.LoadModeImages runs and DrawModeIcons repaints, instead of calling
    ''' SetInterfaceDescriptors.
    ''' </summary>
    Private Sub btnMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMode0.Click
        If Loading = False Then
            Dim ModeNum As Integer
            If CType(sender, Button).Name.Length = "btnMode0".Length Then
                ModeNum = Val(Microsoft.VisualBasic.Right(CType(sender, Button).Name, 1))
            Else
                ModeNum = Val(Microsoft.VisualBasic.Right(CType(sender, Button).Name, 2))
            End If

            dlgColor.Color = CType(sender, Button).BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Config.MODEColor(ModeNum) = dlgColor.Color
                CType(sender, Button).BackColor = dlgColor.Color
                Config.LoadModeImages()
                DrawModeIcons()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A single-digit suffix is enough because only modes 0 to 5 have an IsPed checkbox.
    ''' </summary>
    Private Sub chbIsPed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbIsPed0.CheckedChanged
        If Loading = False Then
            Dim ModeNum As Integer = Val(Microsoft.VisualBasic.Right((CType(sender, CheckBox).Name), 1))
            Config.MODEIsPed(ModeNum) = CType(sender, CheckBox).Checked
            Config.SetInterfaceDescriptors()
        End If
    End Sub

End Class
