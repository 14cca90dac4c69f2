' Builds and fills the bold grey total rows of the dgvEdit table view, deletes the map object
' under the selected point, and creates the options controls at start-up. AddTableTotalRow adds a
' labelled, read-only total row. UpdateTableTotals then walks every row in order, using
' TableTotalSum to add each ordinary row into two scratch rows and TableCellSet to copy those sums
' into the sub-total and total rows. DeleteObject removes an intersection, a link or a feature and
' then calls UpdateLayout so the change is shown. LoadUserControls copies designer template
' controls to add repeated trackbars, labels and combo boxes, and wraps its set-up between two
' CurrentOptions.Reset calls.
Option Strict On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one total row whose label goes in column 2, the same column UpdateTableTotals reads
    ''' to tell total rows from ordinary rows.
    ''' </summary>
    Private Sub AddTableTotalRow(label As String)
        Dim trw As DataGridViewRow = New DataGridViewRow()
        ' CreateCells gives the row one cell per column of dgvEdit, so cells can be reached by
        ' index before the row is added.
        trw.CreateCells(dgvEdit)
        trw.DefaultCellStyle.BackColor = Color.Gray

        trw.Cells(2).Value = label

        ' Rows.Add returns the new row's index, which the following lines use to reach its cells.
        Dim trownum As Integer = dgvEdit.Rows.Add(trw)

        ' These columns get their cells replaced by plain text cells, so a total row shows text
        ' here whatever cell type the column normally uses.
        dgvEdit("BaseLOS", trownum) = New DataGridViewTextBoxCell
        dgvEdit("OptionLOS", trownum) = New DataGridViewTextBoxCell
        dgvEdit("Impact", trownum) = New DataGridViewTextBoxCell
        dgvEdit("Change", trownum) = New DataGridViewTextBoxCell
        dgvEdit("Confidence", trownum) = New DataGridViewTextBoxCell
        dgvEdit("LOSPost", trownum) = New DataGridViewTextBoxCell
        dgvEdit("ImpactPost", trownum) = New DataGridViewTextBoxCell
        dgvEdit("ChangePost", trownum) = New DataGridViewTextBoxCell
        dgvEdit("ConfidencePost", trownum) = New DataGridViewTextBoxCell

        ' Read-only keeps the user from editing values that UpdateTableTotals overwrites on its
        ' next pass.
        dgvEdit.Rows(trownum).ReadOnly = True

        Dim NewFont As Font = New Font(dgvEdit.DefaultCellStyle.Font.FontFamily, dgvEdit.DefaultCellStyle.Font.Size, FontStyle.Bold)

        dgvEdit.Rows(trownum).DefaultCellStyle.Font = NewFont
        dgvEdit.Rows(trownum).Height = 17

    End Sub

    ''' <summary>
    ''' Runs only in the table view (Tool.TableView). Rows are read top to bottom. Each ordinary row adds into both the
    ''' running sub-total and the grand total. An "Intersection sub-total" row gets the sums since
    ''' the previous sub-total, and a "Total" row gets everything above it. Total rows must
    ''' therefore come after the rows they sum.
    ''' </summary>
    Private Sub UpdateTableTotals()
        If CurrentOptions.CurrentTool = Tool.TableView Then
            ' ITrw holds the running sums since the last sub-total, and ISTrw holds the sums since
            ' the first row; neither is added to the grid. A fresh cell's Value is Nothing, which
            ' CType turns into 0, so each sum starts at zero.
            Dim ITrw As DataGridViewRow = New DataGridViewRow()
            ITrw.CreateCells(dgvEdit)
            Dim ISTrw As DataGridViewRow = New DataGridViewRow()
            ISTrw.CreateCells(dgvEdit)

            Dim rw As DataGridViewRow
            Dim rwlabel As String

            For Each rw In dgvEdit.Rows
                rwlabel = rw.Cells(2).Value.ToString

                ' A "Total" row takes the grand sums from ISTrw, and those sums are not reset, so
                ' a later Total row still includes every row above it.
                If rwlabel = "Total" Then
                    TableCellSet(rw, "Worst", ISTrw)
                    TableCellSet(rw, "Best", ISTrw)
                    TableCellSet(rw, "WorstPost", ISTrw)
                    TableCellSet(rw, "BestPost", ISTrw)
                    TableCellSet(rw, "OG", ISTrw)
                ElseIf rwlabel = "Intersection sub-total" Then
                    TableCellSet(rw, "Worst", ITrw)
                    TableCellSet(rw, "Best", ITrw)
                    TableCellSet(rw, "WorstPost", ITrw)
                    TableCellSet(rw, "BestPost", ITrw)
                    TableCellSet(rw, "OG", ITrw)

                    ' Rebuilding ITrw's cells sets the running sub-total back to zero for the next
                    ' group of rows. For example, rows with Worst 2 and 3, then a sub-total, then
                    ' a row with 4, then a Total, give sub-total 5 and Total 9.
                    ITrw.Cells.Clear()
                    ITrw.CreateCells(dgvEdit)
                Else
                    ' Every row that is neither kind of total row counts as data, and its five
                    ' columns are added into both scratch rows.
                    TableTotalSum("Worst", ITrw, ISTrw, rw)
                    TableTotalSum("Best", ITrw, ISTrw, rw)
                    TableTotalSum("WorstPost", ITrw, ISTrw, rw)
                    TableTotalSum("BestPost", ITrw, ISTrw, rw)
                    TableTotalSum("OG", ITrw, ISTrw, rw)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Finds the column by name, then copies the source cell at that column's index into the same
    ''' column of the target row.
    ''' </summary>
    Private Sub TableCellSet(ByRef targetrow As DataGridViewRow, colname As String, sourcerow As DataGridViewRow)
        Dim colIndex As Integer
        colIndex = dgvEdit.Columns.IndexOf(dgvEdit.Columns.Item(colname))

        targetrow.Cells(colname).Value = sourcerow.Cells(colIndex).Value
    End Sub

    ''' <summary>
    ''' Adds the source row's value into both subrow and totalrow in the same column. Values are
    ''' converted to Single, so each cell taking part must hold something that converts to a number.
    ''' </summary>
    Private Sub TableTotalSum(colname As String, ByRef subrow As DataGridViewRow, ByRef totalrow As DataGridViewRow, ByRef sourcerow As DataGridViewRow)
        Dim colIndex As Integer
        colIndex = dgvEdit.Columns.IndexOf(dgvEdit.Columns.Item(colname))

        subrow.Cells(colIndex).Value = CType(subrow.Cells(colIndex).Value, Single) + CType(sourcerow.Cells(colIndex).Value, Single)
        totalrow.Cells(colIndex).Value = CType(totalrow.Cells(colIndex).Value, Single) + CType(sourcerow.Cells(colIndex).Value, Single)
    End Sub

    Private Sub DeleteObject()
        ' Clears all three current keys first, so a key left over from an earlier selection is not
        ' used below.
        Intersections.CurrentKey = ""
        Links.CurrentKey = ""
        Features.CurrentKey = ""

        ' When an intersection is at the selected point, it is removed together with every link
        ' that has it as either end.
        If Intersections.SetCurrent(SelectedLoc.X, SelectedLoc.Y) <> "" Then
            Dim IKey As String = Intersections.CurrentKey
            Intersections.Remove(Intersections.CurrentKey)

            ' The link keys are gathered first and removed in a second loop, so Links.List is not
            ' changed while it is being enumerated.
            Dim DeletedLinks As New ArrayList

            Dim lnk As clsLink
            For Each lnk In Links.List

                If lnk.Intersection1 = IKey Then
                    DeletedLinks.Add(lnk.Key)
                ElseIf lnk.Intersection2 = IKey Then
                    DeletedLinks.Add(lnk.Key)
                End If

            Next

            Dim LKey As String
            For Each LKey In DeletedLinks
                Links.Remove(LKey)
            Next LKey

        End If

        ' A link and a feature at the same point are also checked for, so one call can delete more
        ' than one object.
        If Links.SetCurrent(SelectedLoc.X, SelectedLoc.Y, False) <> "" Then
            Links.Remove(Links.CurrentKey)
            Links.CurrentKey = ""
        End If


        If Features.SetCurrent(SelectedLoc.X, SelectedLoc.Y) <> "" Then
            Features.Remove(Features.CurrentKey)
        End If

        ' Redraws the layout so the deleted objects disappear from the display.
        UpdateLayout(False, True)

    End Sub

    Private Sub LoadUserControls()

        ' Options are reset at the start and again at the end, each time with a different first
        ' argument.
        CurrentOptions.Reset(False, False)

        Config.LoadDefaults()

        Dim c As Integer
        For c = 0 To CurrentOptions.DisplayItems - 1 'Add the items to the ListBox.
            'Defines the objects to be displayed in the listbox
            Dim lItem As Boolean = True
            ' Items below CALNETIX_Level start checked, and 12, 14 and 15 are checked at every level.
            ' ShowIncluded is kept in step with the checked state.
            If c >= CurrentOptions.CALNETIX_Level Then lItem = False
            If c = 12 Then lItem = True
            If c = 14 Then lItem = True
            If c = 15 Then lItem = True

            clbShow.Items.Add(ShowItemDescription(c), lItem)
            CurrentOptions.ShowIncluded(c, False) = lItem
        Next c

        ' The mode entries come after the DisplayItems fixed entries, so mode ctr uses
        ' ShowIncluded index DisplayItems + ctr, and every mode starts unchecked.
        Dim ctr As Integer
        For ctr = 0 To MAX_MODES - 1
            clbShow.Items.Add("     Show " & Config.MODEList(ctr), False)
            CurrentOptions.ShowIncluded(CurrentOptions.DisplayItems + ctr, False) = False
        Next ctr

        Dim i As Integer

        ' Adds five more label and trackbar pairs copied from lblMSF0 and tbrMSF0, each placed one
        ' trackbar height lower than the one before it. All of them share the same Scroll and
        ' MouseUp handlers.
        For i = 1 To 5
            Dim lblMSF As New Label
            lblMSF.Name = "lblMSF" & i
            lblMSF.Location = lblMSF0.Location
            lblMSF.Size = lblMSF0.Size
            lblMSF.Top = lblMSF0.Top + tbrMSF0.Height * i
            tabWeightings.Controls.Add(lblMSF)

            Dim trkMSF As New TrackBar
            trkMSF.Name = "tbrMSF" & i
            trkMSF.AutoSize = tbrMSF0.AutoSize
            trkMSF.Maximum = tbrMSF0.Maximum
            trkMSF.Value = tbrMSF0.Value
            trkMSF.SmallChange = tbrMSF0.SmallChange
            trkMSF.LargeChange = tbrMSF0.LargeChange
            trkMSF.TickFrequency = tbrMSF0.TickFrequency
            trkMSF.Location = tbrMSF0.Location
            trkMSF.Size = tbrMSF0.Size
            trkMSF.Top = tbrMSF0.Top + tbrMSF0.Height * i
            tabWeightings.Controls.Add(trkMSF)

            AddHandler trkMSF.Scroll, AddressOf tbrMSF_Scroll
            AddHandler trkMSF.MouseUp, AddressOf tbrMSF_MouseUp
        Next


        ' Priority 5 uses the designer controls. Priorities 4 down to 1 are created below them,
        ' offset by (5 - p) rows: p = 4 sits one row down and p = 1 four rows down.
        lblRelLOS5.Text = Links.PriorityDescription(5)
        LoadLOSList(cboRelLOS5, False)

        Dim p As Integer
        For p = 4 To 1 Step -1
            Dim lblRelLOS As New Label
            lblRelLOS.Name = "lblRelLOS" & p
            lblRelLOS.Text = Links.PriorityDescription(p)
            lblRelLOS.Location = lblRelLOS5.Location
            lblRelLOS.Size = lblRelLOS5.Size
            lblRelLOS.Top = lblRelLOS5.Top + cboRelLOS5.Height * (5 - p)
            tabWeightings.Controls.Add(lblRelLOS)

            Dim cboRelLOS As New ComboBox
            cboRelLOS.Name = "cboRelLOS" & p
            LoadLOSList(cboRelLOS, False)
            cboRelLOS.Location = cboRelLOS5.Location
            cboRelLOS.Size = cboRelLOS5.Size
            cboRelLOS.Top = cboRelLOS5.Top + cboRelLOS5.Height * (5 - p)
            tabWeightings.Controls.Add(cboRelLOS)

            AddHandler cboRelLOS.SelectedIndexChanged, AddressOf cboRelLOS_SelectedIndexChanged

            Dim lblRPF As New Label
            lblRPF.Name = "lblRPF" & p
            ' The RPF labels start blank.
            lblRPF.Text = ""
            lblRPF.Location = lblRPF5.Location
            lblRPF.Size = lblRPF5.Size
            lblRPF.Top = lblRPF5.Top + cboRelLOS5.Height * (5 - p)
            tabWeightings.Controls.Add(lblRPF)

        Next p

        LoadLOSList(cboUnsatisfactoryLOS, False)

        numIDDisplayOffsetYInter = New clsReverseUpDown
        With numIDDisplayOffsetYInter
            .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' These Decimal arrays give Increment 5 and Maximum 200. The set sign bit in Minimum's
            ' last element makes it -200, so the offset runs from -200 to 200.
            .Increment = New Decimal(New Integer() {5, 0, 0, 0})
            .Location = New System.Drawing.Point(154, 49)
            .Maximum = New Decimal(New Integer() {200, 0, 0, 0})
            .Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
            .Name = "numIDDisplayOffsetYInter"
            .Size = New System.Drawing.Size(48, 20)
            .TabIndex = 35
        End With

        Me.grpIntersection.Controls.Add(Me.numIDDisplayOffsetYInter)

        numIDDisplayOffsetY = New clsReverseUpDown
        With numIDDisplayOffsetY
            .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Increment = New Decimal(New Integer() {5, 0, 0, 0})
            .Location = New System.Drawing.Point(152, 41)
            .Maximum = New Decimal(New Integer() {200, 0, 0, 0})
            .Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
            .Name = "numIDDisplayOffsetY"
            .Size = New System.Drawing.Size(48, 20)
            .TabIndex = 36
        End With

        Me.grpLink.Controls.Add(Me.numIDDisplayOffsetY)

        CurrentOptions.Reset(True, False)

    End Sub

End Class
