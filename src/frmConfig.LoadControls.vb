' Builds the repeating rows of the configuration form at run time by copying template controls
' already placed on the form (suffix 0, 00 or 01) and stacking the copies beneath them. Each copy
' takes its template's Location and Size, so it keeps the template's Left, and its Top becomes the
' template's Top plus a step height times the row number. Each copy is named with the template's
' prefix plus its row number and added to the same group box, and all copies of one column share a
' single event handler. The route and mode sections split their rows into two blocks, leaving one
' row of space between them for a label. The templates must exist before LoadControls runs, and a
' second call would add a second set of copies under the same names.
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only creates, places and wires controls: copies start with no text, selection or check
    ''' state, apart from the button captions, the copied combo items and the mode pictures.
    ''' </summary>
    Public Sub LoadControls()
        Dim i As Integer = 0
        ' Added to every row's Top; it starts at zero and is set to zero again before the import
        ' sections, so rows sit exactly one step apart.
        Dim Offset As Integer = 0
        Dim txtPN As TextBox
        Dim txtPNShort As TextBox
        Dim cboPNMode As ComboBox
        Dim txtImportPNFieldName As TextBox

        ' Six PN rows numbered 1 to 6 under the row-0 templates. The three PN columns all step by
        ' cboPNMode0's height, so a row stays level across columns even if the text boxes are
        ' shorter; with a height of 21, row 3 sits 63 pixels below its template.
        For i = 1 To 6
            txtPN = New TextBox
            txtPN.Name = "txtPN" & i
            ' Location is copied to take the template's Left; the Top set two lines later
            ' overrides the copied vertical position.
            txtPN.Location = txtPN0.Location
            txtPN.Size = txtPN0.Size
            txtPN.Top = txtPN0.Top + (cboPNMode0.Height * i + Offset)
            grpPN.Controls.Add(txtPN)
            AddHandler txtPN.TextChanged, AddressOf txtPN_TextChanged

            txtPNShort = New TextBox
            txtPNShort.Name = "txtPNShort" & i
            txtPNShort.Location = txtPNShort0.Location
            txtPNShort.Size = txtPNShort0.Size
            txtPNShort.Top = txtPNShort0.Top + (cboPNMode0.Height * i + Offset)
            grpPN.Controls.Add(txtPNShort)
            AddHandler txtPNShort.TextChanged, AddressOf txtPNShort_TextChanged

            cboPNMode = New ComboBox
            cboPNMode.Name = "cboPNMode" & i
            cboPNMode.Location = cboPNMode0.Location
            cboPNMode.Size = cboPNMode0.Size
            cboPNMode.Top = cboPNMode0.Top + (cboPNMode0.Height * i + Offset)
            grpPN.Controls.Add(cboPNMode)
            AddHandler cboPNMode.SelectedIndexChanged, AddressOf cboPNMode_SelectedIndexChanged

            ' This column goes into grpPNImport, not grpPN, and steps by its own template's
            ' height, not the combo's.
            txtImportPNFieldName = New TextBox
            txtImportPNFieldName.Name = "txtImportPNFieldName" & i
            txtImportPNFieldName.Location = txtImportPNFieldName0.Location
            txtImportPNFieldName.Size = txtImportPNFieldName0.Size
            txtImportPNFieldName.Top = txtImportPNFieldName0.Top + (txtImportPNFieldName0.Height * i + Offset)
            grpPNImport.Controls.Add(txtImportPNFieldName)
            AddHandler txtImportPNFieldName.TextChanged, AddressOf txtImportPNFieldName_TextChanged
        Next i

        Dim txtPlace As TextBox
        Dim txtPlaceShort As TextBox
        ' Six place rows, each column stepped by its own template's height, so columns with
        ' different heights drift apart as the row number grows.
        For i = 1 To 6
            txtPlace = New TextBox
            txtPlace.Name = "txtPlace" & i
            txtPlace.Location = txtPlace0.Location
            txtPlace.Size = txtPlace0.Size
            txtPlace.Top = txtPlace0.Top + (txtPlace0.Height * i + Offset)
            grpPlaces.Controls.Add(txtPlace)
            AddHandler txtPlace.TextChanged, AddressOf txtPlace_TextChanged

            txtPlaceShort = New TextBox
            txtPlaceShort.Name = "txtPlaceShort" & i
            txtPlaceShort.Location = txtPlaceShort0.Location
            txtPlaceShort.Size = txtPlaceShort0.Size
            txtPlaceShort.Top = txtPlaceShort0.Top + (txtPlaceShort0.Height * i + Offset)
            grpPlaces.Controls.Add(txtPlaceShort)
            AddHandler txtPlaceShort.TextChanged, AddressOf txtPlaceShort_TextChanged
        Next i


        Dim txtPeriod As TextBox
        Dim txtPeriodShort As TextBox
        Dim txtPeriodWeighting As TextBox
        ' Nine period rows, numbered 1 to 9, in three columns, each column stepped by its own
        ' template's height.
        For i = 1 To 9
            txtPeriod = New TextBox
            txtPeriod.Name = "txtPeriod" & i
            txtPeriod.Location = txtPeriod0.Location
            txtPeriod.Size = txtPeriod0.Size
            txtPeriod.Top = txtPeriod0.Top + (txtPeriod0.Height * i + Offset)
            grpPeriods.Controls.Add(txtPeriod)
            AddHandler txtPeriod.TextChanged, AddressOf txtPeriod_TextChanged

            txtPeriodShort = New TextBox
            txtPeriodShort.Name = "txtPeriodShort" & i
            txtPeriodShort.Location = txtPeriodShort0.Location
            txtPeriodShort.Size = txtPeriodShort0.Size
            txtPeriodShort.Top = txtPeriodShort0.Top + (txtPeriodShort0.Height * i + Offset)
            grpPeriods.Controls.Add(txtPeriodShort)
            AddHandler txtPeriodShort.TextChanged, AddressOf txtPeriodShort_TextChanged

            txtPeriodWeighting = New TextBox
            txtPeriodWeighting.Name = "txtPeriodWeighting" & i
            txtPeriodWeighting.Location = txtPeriodWeighting0.Location
            txtPeriodWeighting.Size = txtPeriodWeighting0.Size
            txtPeriodWeighting.Top = txtPeriodWeighting0.Top + (txtPeriodWeighting0.Height * i + Offset)
            grpPeriods.Controls.Add(txtPeriodWeighting)
            AddHandler txtPeriodWeighting.TextChanged, AddressOf txtPeriodWeighting_TextChanged
        Next i

        Dim txtRT As TextBox
        Dim btnRTColor As Button
        Dim cboRTLineType As ComboBox
        Dim cboRTOffset As ComboBox
        Dim cboRTMode As ComboBox
        Dim chbRTShowIcon As CheckBox
        Dim Extra As Integer = 0
        ' Thirteen route rows in two blocks. Rows 1 to 6 follow straight after the 00 template,
        ' and from row 7 on Extra adds one cboRTLineType00 height to open a one-row gap for
        ' lblMultiSelect. With a height of 21, row 6 is at +126, the label at +150 (147 plus 3)
        ' and row 7 at +168.
        For i = 1 To 13
            If i = 7 Then
                Extra = cboRTLineType00.Height
                ' The label takes the place row 7 would have without the gap, 3 pixels lower. This
                ' runs once, but Extra stays set for rows 8 to 13.
                lblMultiSelect.Top = txtRT00.Top + 3 + cboRTLineType00.Height * i + Offset
            End If

            txtRT = New TextBox
            ' Strings.Right pads to two digits to match the 00 suffix: 7 gives "07", and 13 gives
            ' "013", cut to "13".
            txtRT.Name = "txtRT" & Strings.Right("0" & i, 2)
            txtRT.Location = txtRT00.Location
            txtRT.Size = txtRT00.Size
            ' Every route column steps by cboRTLineType00's height, so all controls in a row share
            ' one vertical offset.
            txtRT.Top = txtRT00.Top + (cboRTLineType00.Height * i + Offset + Extra)
            grpPriorityRoutes.Controls.Add(txtRT)
            AddHandler txtRT.TextChanged, AddressOf txtRT_TextChanged

            btnRTColor = New Button
            btnRTColor.Name = "btnRTColor" & Strings.Right("0" & i, 2)
            ' The caption is copied because a new Button starts with none.
            btnRTColor.Text = btnRTColor00.Text
            btnRTColor.Location = btnRTColor00.Location
            btnRTColor.Size = btnRTColor00.Size
            btnRTColor.Top = btnRTColor00.Top + (cboRTLineType00.Height * i + Offset + Extra)
            grpPriorityRoutes.Controls.Add(btnRTColor)
            AddHandler btnRTColor.Click, AddressOf btnRTColor_Click

            cboRTLineType = New ComboBox
            cboRTLineType.Name = "cboRTLineType" & Strings.Right("0" & i, 2)
            ' Items are copied one by one, so each copy has its own list with the template's
            ' entries; no item is selected in the copy.
            For Each Line As String In cboRTLineType00.Items
                cboRTLineType.Items.Add(Line)
            Next Line
            cboRTLineType.Location = cboRTLineType00.Location
            cboRTLineType.Size = cboRTLineType00.Size
            cboRTLineType.Top = cboRTLineType00.Top + (cboRTLineType00.Height * i + Offset + Extra)
            grpPriorityRoutes.Controls.Add(cboRTLineType)
            AddHandler cboRTLineType.SelectedIndexChanged, AddressOf cboRTLineType_SelectedIndexChanged

            cboRTOffset = New ComboBox
            cboRTOffset.Name = "cboRTOffset" & Strings.Right("0" & i, 2)
            For Each Offst As String In cboRTOffset00.Items
                cboRTOffset.Items.Add(Offst)
            Next
            cboRTOffset.Location = cboRTOffset00.Location
            cboRTOffset.Size = cboRTOffset00.Size
            cboRTOffset.Top = cboRTOffset00.Top + (cboRTLineType00.Height * i + Offset + Extra)
            grpPriorityRoutes.Controls.Add(cboRTOffset)
            AddHandler cboRTOffset.SelectedIndexChanged, AddressOf cboRTOffset_SelectedIndexChanged

            ' Unlike the line-type and offset boxes, cboRTMode copies get no items here.
            cboRTMode = New ComboBox
            cboRTMode.Name = "cboRTMode" & Strings.Right("0" & i, 2)
            cboRTMode.Location = cboRTMode00.Location
            cboRTMode.Size = cboRTMode00.Size
            cboRTMode.Top = cboRTMode00.Top + (cboRTLineType00.Height * i + Offset + Extra)
            grpPriorityRoutes.Controls.Add(cboRTMode)
            AddHandler cboRTMode.SelectedIndexChanged, AddressOf cboRTMode_SelectedIndexChanged

            chbRTShowIcon = New CheckBox
            chbRTShowIcon.Name = "chbRTShowIcon" & Strings.Right("0" & i, 2)
            chbRTShowIcon.Location = chbRTShowIcon00.Location
            chbRTShowIcon.Size = chbRTShowIcon00.Size
            chbRTShowIcon.Top = chbRTShowIcon00.Top + (cboRTLineType00.Height * i + Offset + Extra)
            grpPriorityRoutes.Controls.Add(chbRTShowIcon)
            AddHandler chbRTShowIcon.CheckedChanged, AddressOf chbRTShowIcon_CheckedChanged

        Next i
        ' After the copies exist, the line-type, offset, color and icon templates are hidden,
        ' while txtRT00 and cboRTMode00 stay visible; lblRTDefault is moved level with row 00.
        cboRTLineType00.Visible = False
        cboRTOffset00.Visible = False
        btnRTColor00.Visible = False
        chbRTShowIcon00.Visible = False
        lblRTDefault.Top = txtRT00.Top

        Dim txtMode As TextBox
        Dim txtModeShort As TextBox
        Dim chbIsPed As CheckBox
        Dim chbUseThruLinkRPF As CheckBox
        Dim btnMode As Button
        Dim cboModeIcon As ComboBox
        Dim picMode As PictureBox
        Dim iMode As Integer
        Dim Add6 As Boolean
        ' Extra still holds the route gap from above and must be cleared, or the first mode block
        ' would be shifted down as well.
        Extra = 0

        ' Two blocks of seven slots. Block 0 maps j to modes 1 to 6, skipping j 0 because mode 0
        ' is the template row. Block 1 maps j to modes 7 to 13 through 6 + j + 1, so 13 mode rows
        ' are built in all.
        For tbl As Integer = 0 To 1
            If tbl = 1 Then
                Extra = txtMode0.Height
                ' The label takes the row-7 position without the gap, 3 pixels lower. Block 1 is
                ' pushed down by one txtMode0 height: with a combo height of 21 and a text box
                ' height of 20, mode 7 lands at +167 and the label at +150.
                lblLiveability.Top = txtMode0.Top + (cboModeIcon0.Height * 7) + Offset + 3
            End If

            For j As Integer = 0 To 6
                Add6 = True
                ' Only the block-0, j-0 slot is skipped; every other slot builds a row.
                If tbl = 0 And j = 0 Then Add6 = False

                If Add6 Then
                    If tbl = 1 Then
                        iMode = 6 + j + 1
                    Else
                        iMode = j
                    End If
                    txtMode = New TextBox
                    txtMode.Name = "txtMode" & iMode
                    txtMode.Location = txtMode0.Location
                    txtMode.Size = txtMode0.Size
                    txtMode.Top = txtMode0.Top + (cboModeIcon0.Height * iMode + Offset + Extra)
                    grpModes.Controls.Add(txtMode)
                    ' The last slot of each block, modes 6 and 13, gets a grey, disabled name box
                    ' with no TextChanged handler. The j < 6 test below also leaves those rows
                    ' without a short-name box or check boxes.
                    If j = 6 Then
                        txtMode.Enabled = False
                        txtMode.BackColor = Color.LightGray
                    Else
                        AddHandler txtMode.TextChanged, AddressOf txtMode_TextChanged
                    End If

                    If j < 6 Then
                        txtModeShort = New TextBox
                        txtModeShort.Name = "txtModeShort" & iMode
                        txtModeShort.Location = txtModeShort0.Location
                        txtModeShort.Size = txtModeShort0.Size
                        txtModeShort.Top = txtModeShort0.Top + (cboModeIcon0.Height * iMode + Offset + Extra)
                        grpModes.Controls.Add(txtModeShort)
                        AddHandler txtModeShort.TextChanged, AddressOf txtModeShort_TextChanged

                        ' chbIsPed and chbUseThruLinkRPF copies exist only for modes 1 to 5;
                        ' block-1 rows and the last slot have neither.
                        If tbl = 0 Then
                            chbIsPed = New CheckBox
                            chbIsPed.Name = "chbIsPed" & iMode
                            chbIsPed.Location = chbIsPed0.Location
                            chbIsPed.Size = chbIsPed0.Size
                            chbIsPed.Top = chbIsPed0.Top + (cboModeIcon0.Height * iMode + Offset + Extra)
                            grpModes.Controls.Add(chbIsPed)
                            AddHandler chbIsPed.CheckedChanged, AddressOf chbIsPed_CheckedChanged

                            chbUseThruLinkRPF = New CheckBox
                            chbUseThruLinkRPF.Name = "chbUseThruLinkRPF" & iMode
                            chbUseThruLinkRPF.Location = chbUseThruLinkRPF0.Location
                            chbUseThruLinkRPF.Size = chbUseThruLinkRPF0.Size
                            chbUseThruLinkRPF.Top = chbUseThruLinkRPF0.Top + (cboModeIcon0.Height * iMode + Offset + Extra)
                            grpModes.Controls.Add(chbUseThruLinkRPF)
                            AddHandler chbUseThruLinkRPF.CheckedChanged, AddressOf chbUseThruLinkRPF_CheckedChanged
                        End If
                    End If

                    ' Button, icon box and picture are built for all 13 modes, including the
                    ' disabled slots 6 and 13.
                    btnMode = New Button
                    btnMode.Name = "btnMode" & iMode
                    btnMode.Text = btnMode0.Text
                    btnMode.Location = btnMode0.Location
                    btnMode.Size = btnMode0.Size
                    btnMode.Top = btnMode0.Top + (cboModeIcon0.Height * iMode + Offset + Extra)
                    grpModes.Controls.Add(btnMode)
                    AddHandler btnMode.Click, AddressOf btnMode_Click

                    ' cboModeIcon copies are created with an empty item list.
                    cboModeIcon = New ComboBox
                    cboModeIcon.Name = "cboModeIcon" & iMode
                    cboModeIcon.Location = cboModeIcon0.Location
                    cboModeIcon.Size = cboModeIcon0.Size
                    cboModeIcon.Top = cboModeIcon0.Top + (cboModeIcon0.Height * iMode + Offset + Extra)
                    grpModes.Controls.Add(cboModeIcon)
                    AddHandler cboModeIcon.SelectedIndexChanged, AddressOf cboModeIcon_SelectedIndexChanged

                    picMode = New PictureBox
                    picMode.Name = "picMode" & iMode
                    picMode.Location = picMode0.Location
                    picMode.Size = picMode0.Size
                    picMode.Top = picMode0.Top + (cboModeIcon0.Height * iMode + Offset + Extra)
                    ' Each picture box gets its own copy of the template image, not a shared
                    ' reference. picMode0.Image must be set, or this line throws.
                    picMode.Image = CType(picMode0.Image.Clone, Image)
                    grpModes.Controls.Add(picMode)
                End If
            Next j
        Next tbl

        ' Clears Offset so the import sections below start from their templates with no added
        ' shift.
        Offset = 0

        Dim txtImportPNMatchText As TextBox
        Dim lblImportPN As Label
        ' Six PN import rows: field name, match text and label, each stepped by its own template's
        ' height. The labels get no text here.
        For i = 1 To 6
            txtImportPNFieldName = New TextBox
            txtImportPNFieldName.Name = "txtImportPNFieldName" & i
            txtImportPNFieldName.Location = txtImportPNFieldName0.Location
            txtImportPNFieldName.Size = txtImportPNFieldName0.Size
            txtImportPNFieldName.Top = txtImportPNFieldName0.Top + (txtImportPNFieldName0.Height * i + Offset)
            grpPNImport.Controls.Add(txtImportPNFieldName)
            AddHandler txtImportPNFieldName.TextChanged, AddressOf txtImportPNFieldName_TextChanged

            txtImportPNMatchText = New TextBox
            txtImportPNMatchText.Name = "txtImportPNMatchText" & i
            txtImportPNMatchText.Location = txtImportPNMatchText0.Location
            txtImportPNMatchText.Size = txtImportPNMatchText0.Size
            txtImportPNMatchText.Top = txtImportPNMatchText0.Top + (txtImportPNMatchText0.Height * i + Offset)
            grpPNImport.Controls.Add(txtImportPNMatchText)
            AddHandler txtImportPNMatchText.TextChanged, AddressOf txtImportPNMatchText_TextChanged

            lblImportPN = New Label
            lblImportPN.Name = "lblImportPN" & i
            lblImportPN.Location = lblImportPN0.Location
            lblImportPN.Size = lblImportPN0.Size
            lblImportPN.Top = lblImportPN0.Top + (lblImportPN0.Height * i + Offset)
            grpPNImport.Controls.Add(lblImportPN)
        Next i

        Dim txtImportRTFieldName As TextBox
        Dim lblImportRT As Label
        Dim txtImportRTMatchText As TextBox
        ' Route import rows start at 2 because the template itself is row 01. The step uses i - 1,
        ' so row 2 sits one height below the template and row 13 sits twelve heights below, with
        ' no gap, unlike the route rows above.
        For i = 2 To 13
            txtImportRTFieldName = New TextBox
            ' The same two-digit padding as the route rows gives suffixes "02" to "13", matching
            ' the 01 template.
            txtImportRTFieldName.Name = "txtImportRTFieldName" & Strings.Right("0" & i, 2)
            txtImportRTFieldName.Location = txtImportRTFieldName01.Location
            txtImportRTFieldName.Size = txtImportRTFieldName01.Size
            txtImportRTFieldName.Top = txtImportRTFieldName01.Top + (txtImportRTFieldName01.Height * (i - 1) + Offset)
            grpRTImport.Controls.Add(txtImportRTFieldName)
            AddHandler txtImportRTFieldName.TextChanged, AddressOf txtImportRTFieldName_TextChanged

            txtImportRTMatchText = New TextBox
            txtImportRTMatchText.Name = "txtImportRTMatchText" & Strings.Right("0" & i, 2)
            txtImportRTMatchText.Location = txtImportRTMatchText01.Location
            txtImportRTMatchText.Size = txtImportRTMatchText01.Size
            txtImportRTMatchText.Top = txtImportRTMatchText01.Top + (txtImportRTMatchText01.Height * (i - 1) + Offset)
            grpRTImport.Controls.Add(txtImportRTMatchText)
            AddHandler txtImportRTMatchText.TextChanged, AddressOf txtImportRTMatchText_TextChanged

            lblImportRT = New Label
            lblImportRT.Name = "lblImportRT" & Strings.Right("0" & i, 2)
            lblImportRT.Location = lblImportRT01.Location
            lblImportRT.Size = lblImportRT01.Size
            lblImportRT.Top = lblImportRT01.Top + (lblImportRT01.Height * (i - 1) + Offset)
            grpRTImport.Controls.Add(lblImportRT)
        Next i

        Dim txtImportPlaceFieldName As TextBox
        Dim lblImportPlace As Label
        Dim txtImportPlaceMatchText As TextBox
        ' Six place import rows, built the same way as the PN import rows, with each column
        ' stepped by its own template's height.
        For i = 1 To 6
            txtImportPlaceFieldName = New TextBox
            txtImportPlaceFieldName.Name = "txtImportPlaceFieldName" & i
            txtImportPlaceFieldName.Location = txtImportPlaceFieldName0.Location
            txtImportPlaceFieldName.Size = txtImportPlaceFieldName0.Size
            txtImportPlaceFieldName.Top = txtImportPlaceFieldName0.Top + (txtImportPlaceFieldName0.Height * i + Offset)
            grpPlaceImport.Controls.Add(txtImportPlaceFieldName)
            AddHandler txtImportPlaceFieldName.TextChanged, AddressOf txtImportPlaceFieldName_TextChanged

            txtImportPlaceMatchText = New TextBox
            txtImportPlaceMatchText.Name = "txtImportPlaceMatchText" & i
            txtImportPlaceMatchText.Location = txtImportPlaceMatchText0.Location
            txtImportPlaceMatchText.Size = txtImportPlaceMatchText0.Size
            txtImportPlaceMatchText.Top = txtImportPlaceMatchText0.Top + (txtImportPlaceMatchText0.Height * i + Offset)
            grpPlaceImport.Controls.Add(txtImportPlaceMatchText)
            AddHandler txtImportPlaceMatchText.TextChanged, AddressOf txtImportPlaceMatchText_TextChanged

            lblImportPlace = New Label
            lblImportPlace.Name = "lblImportPlace" & i
            lblImportPlace.Location = lblImportPlace0.Location
            lblImportPlace.Size = lblImportPlace0.Size
            lblImportPlace.Top = lblImportPlace0.Top + (lblImportPlace0.Height * i + Offset)
            grpPlaceImport.Controls.Add(lblImportPlace)
        Next i

    End Sub
End Class
