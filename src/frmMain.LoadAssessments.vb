' Rebuilds the assessment grid dgvEdit from the current options in four stages: it sets up columns
' (or keeps the existing ones), hides columns for the current level, option, tool and type, and
' builds parallel lists of link keys and option sets. It then fetches one assessment per list
' entry and writes it as a row. Outside table view the lists hold six entries, one per mode, for
' the selected link and its direction. In table view they hold every link touching every
' intersection for each period in range, with a "sub-total" marker after each intersection, and
' the rows are split into pages. CurrentOptions is read throughout, and only its SelectedTablePage
' is written here. The Static comment widths carry column widths from one call to the next.
' Calling with updateColumns False needs the named columns from an earlier call to exist, because
' every row write looks its columns up by name.
Imports CALNETIX.basMain
Imports System.ComponentModel
Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Both paths that leave this Sub reset the cursor to Default: the early exit for the slow case
    ''' and the normal end.
    ''' </summary>
    Public Sub LoadAssessments(Optional ByVal updateColumns As Boolean = True, Optional ByVal clearTablePage As Boolean = True)

        ' The wait cursor stays up while the whole grid is rebuilt.
        Me.Cursor = Cursors.WaitCursor
        ' The table view period loop writes preferences.CALNETIX_Period, so preferences must not be the
        ' CurrentOptions object itself. i1 receives column indexes; i2 serves as the mode counter
        ' and later as the new row index.
        Dim i1 As Integer, i2 As Integer, preferences As New clsOptions
        preferences = CurrentOptions.Clone

        ' Rows are cleared on every call, even when updateColumns is False and the columns are
        ' kept, so each call refills the grid from the assessments.
        dgvEdit.Enabled = False
        dgvEdit.Rows.Clear()

        ' Static locals are initialised to 80 once and then keep their values between calls, so a
        ' comment column width the user set survives a column rebuild. For example, dragging
        ' CommentsA to 200 pixels makes the next rebuild create CommentsA at 200.
        Static COMMENTS_A_WIDTH As Integer = 80
        Static COMMENTS_B_WIDTH As Integer = 80

        ' The widths must be read here, before the Columns.Clear below removes the columns.
        ' Columns that are absent, as on the first call, leave the stored width unchanged.
        If dgvEdit.Columns.Contains("CommentsA") Then
            COMMENTS_A_WIDTH = dgvEdit.Columns("CommentsA").Width
        End If

        If dgvEdit.Columns.Contains("CommentsB") Then
            COMMENTS_B_WIDTH = dgvEdit.Columns("CommentsB").Width
        End If

        ' When updateColumns is False, the existing columns keep their types, widths and
        ' visibility from the last rebuild, and only the rows are replaced.
        If updateColumns Then
            dgvEdit.Columns.Clear()
            dgvEdit.AllowUserToResizeColumns = True
            dgvEdit.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        End If

        ' Default cell styles are set on every call, whether or not the columns are rebuilt.
        dgvEdit.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgvEdit.DefaultCellStyle.BackColor = Color.White
        ' Rows are 17 pixels high; Mono draws no text in a text cell whose line does not fit, as
        ' with its default 8.25 point font, so the cells use 8 points.
        If dgvEdit.DefaultCellStyle.Font.Size <> 8 Then dgvEdit.DefaultCellStyle.Font = New Font(dgvEdit.Font.FontFamily, 8)
        ' The window title is built from CurrentOptions rather than the clone, so it shows the
        ' period chosen by the user and not the loop value that is written into preferences later.
        If preferences.CurrentTool = Tool.TableView Then
            dgvEdit.ScrollBars = ScrollBars.Both
            Me.Text = "Table View for " & GetOptionDesc(CurrentOptions.CALNETIX_Option)
            Me.Text &= " / " & Config.PeriodList(CurrentOptions.CALNETIX_Period)
            Me.Text &= " / Level " & CurrentOptions.CALNETIX_Level
        Else
            dgvEdit.ScrollBars = ScrollBars.None
            ' At this point the clone still equals CurrentOptions. The exit comes before
            ' SuspendLayout, so no ResumeLayout is owed, and the rows were already cleared above.
            If preferences.CALNETIX_Type = 0 And preferences.CALNETIX_Level > 1 And preferences.CALNETIX_Period = 10 Then 'slow
                ' The grid may be left without columns, which Mono cannot paint once it has been
                ' scrolled sideways, so it is hidden until UpdateLayout shows it again.
                dgvEdit.Visible = False
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' Column and row changes are batched until the ResumeLayout at the end of the Sub.
        dgvEdit.SuspendLayout()
        If updateColumns Then
            ' i1 is overwritten by each Add, so only the Intersection column's index is used for
            ' the styling that follows; Link and Direction keep their default styles.
            i1 = dgvEdit.Columns.Add("Link", "Link")
            i1 = dgvEdit.Columns.Add("Direction", "Direction")
            i1 = dgvEdit.Columns.Add("Intersection", "Intersection")
            dgvEdit.Columns.Item(i1).Width = 150
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.WhiteSmoke
            dgvEdit.Columns.Item(i1).ReadOnly = True
            i1 = dgvEdit.Columns.Add("Period", "Period")
            dgvEdit.Columns.Item(i1).Width = 75
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.WhiteSmoke
            dgvEdit.Columns.Item(i1).ReadOnly = True
            i1 = dgvEdit.Columns.Add("Approach", "Approach")
            dgvEdit.Columns.Item(i1).Width = 120
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.WhiteSmoke
            dgvEdit.Columns.Item(i1).ReadOnly = True
            i1 = dgvEdit.Columns.Add("Mode", "Mode")
            dgvEdit.Columns.Item(i1).Width = 80
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.WhiteSmoke
            dgvEdit.Columns.Item(i1).ReadOnly = True
            i1 = dgvEdit.Columns.Add("Attributes", "Attributes")
            dgvEdit.Columns.Item(i1).Width = 120
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.WhiteSmoke
            dgvEdit.Columns.Item(i1).ReadOnly = True

            ' BaseThruPut is always a read-only grey column. The option decides whether BaseLOS is
            ' an editable combo box (option 0) or a read-only grey text column (any other option).
            i1 = dgvEdit.Columns.Add("BaseThruPut", "Base ThruPut")
            dgvEdit.Columns.Item(i1).Width = 65
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            If basMain.CurrentOptions.CALNETIX_Option = 0 Then
                ' With option 0, ThruPut is an editable text column and BaseLOS is an editable
                ' combo box filled by LoadLOSList.
                i1 = dgvEdit.Columns.Add("ThruPut", "Base ThruPut")
                dgvEdit.Columns.Item(i1).Width = 65
                Dim BaseLOSColumn As New DataGridViewComboBoxColumn
                BaseLOSColumn.Name = "BaseLOS"
                BaseLOSColumn.HeaderText = "Base LOS"
                BaseLOSColumn.ToolTipText = "Base level of service"
                basMain.LoadLOSList(BaseLOSColumn)
                i1 = dgvEdit.Columns.Add(BaseLOSColumn)
                dgvEdit.Columns.Item(i1).Width = 40
            Else
                ' For any other option, BaseLOS is shown read-only and the editable ThruPut column
                ' takes the "Assess ThruPut" header.
                i1 = dgvEdit.Columns.Add("BaseLOS", "Base LOS")
                dgvEdit.Columns.Item(i1).Width = 40
                dgvEdit.Columns.Item(i1).ReadOnly = True
                dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
                i1 = dgvEdit.Columns.Add("ThruPut", "Assess ThruPut")
                dgvEdit.Columns.Item(i1).Width = 65
            End If
        End If

        ' Outside table view the top-left header shows the approach of the selected link and
        ' direction, because the grid then holds rows for that one approach only.
        If preferences.CurrentTool = Tool.TableView Then
            dgvEdit.TopLeftHeaderCell.Value = ""
        Else
            dgvEdit.TopLeftHeaderCell.Value = basMain.Links.GetApproachDescription(basMain.Links.CurrentKey, basMain.Links.Direction)
            dgvEdit.TopLeftHeaderCell.Style.WrapMode = DataGridViewTriState.False
            dgvEdit.ColumnHeadersHeight = 17
        End If

        If updateColumns Then
            ' Both branches give the columns the same names, so the row-filling code below
            ' addresses them by name whichever cell type is in use.
            If chbDropDownLists.Checked Then
                Dim impactColumn As New DataGridViewComboBoxColumn
                Dim LOSColumn As New DataGridViewComboBoxColumn
                Dim PostImpactColumn As New DataGridViewComboBoxColumn
                Dim PostLOSColumn As New DataGridViewComboBoxColumn
                Dim PostChangeColumn As New DataGridViewComboBoxColumn
                Dim alertColumn As New DataGridViewComboBoxColumn
                Dim ConfidenceColumn As New DataGridViewComboBoxColumn
                Dim ConfidencePostColumn As New DataGridViewComboBoxColumn

                LOSColumn.Name = "OptionLOS"
                ' The same OptionLOS column serves as the base LOS for option 0 and as the
                ' assessment LOS for other options; only its header and tooltip change.
                If preferences.CALNETIX_Option = 0 Then
                    LOSColumn.HeaderText = "Base LOS"
                    LOSColumn.ToolTipText = "Base case level of service"
                Else
                    LOSColumn.HeaderText = "Assess LOS"
                    LOSColumn.ToolTipText = "Assessment level of service for option"
                End If
                basMain.LoadLOSList(LOSColumn)
                i1 = dgvEdit.Columns.Add(LOSColumn)
                dgvEdit.Columns.Item(i1).Width = 50

                impactColumn.Name = "Impact"
                impactColumn.HeaderText = "Impact"
                impactColumn.ToolTipText = "Impact due to proposed option"
                ' Impact and Change are both filled by LoadChangeList, with list selector 1 for
                ' the impact columns and 2 for the change columns; the post columns reuse the same
                ' selectors.
                basMain.LoadChangeList(1, impactColumn)
                i1 = dgvEdit.Columns.Add(impactColumn)
                dgvEdit.Columns.Item(i1).Width = 80

                alertColumn.Name = "Change"
                alertColumn.HeaderText = "Change"
                alertColumn.ToolTipText = "Level of Service change due to proposed option"
                basMain.LoadChangeList(2, alertColumn)
                i1 = dgvEdit.Columns.Add(alertColumn)
                dgvEdit.Columns.Item(i1).Width = 48

                ConfidenceColumn.Name = "Confidence"
                ConfidenceColumn.HeaderText = "Confidence"
                ConfidenceColumn.ToolTipText = "Level of confidence in change in LOS"
                basMain.LoadConfidenceList(ConfidenceColumn)
                i1 = dgvEdit.Columns.Add(ConfidenceColumn)
                dgvEdit.Columns.Item(i1).Width = 40

                PostLOSColumn.Name = "LOSPost"
                PostLOSColumn.HeaderText = "Post LOS"
                PostLOSColumn.ToolTipText = "Actual level of service"
                basMain.LoadLOSList(PostLOSColumn)
                i1 = dgvEdit.Columns.Add(PostLOSColumn)
                dgvEdit.Columns.Item(i1).Width = 40

                PostImpactColumn.Name = "ImpactPost"
                PostImpactColumn.HeaderText = "Post Impact"
                PostImpactColumn.ToolTipText = "Actual impact due to proposed option"
                basMain.LoadChangeList(1, PostImpactColumn)
                i1 = dgvEdit.Columns.Add(PostImpactColumn)
                dgvEdit.Columns.Item(i1).Width = 80

                PostChangeColumn.Name = "ChangePost"
                PostChangeColumn.HeaderText = "Post Change"
                PostChangeColumn.ToolTipText = "Actual Level of Service change due to proposed option"
                basMain.LoadChangeList(2, PostChangeColumn)
                i1 = dgvEdit.Columns.Add(PostChangeColumn)
                dgvEdit.Columns.Item(i1).Width = 48

                ConfidencePostColumn.Name = "ConfidencePost"
                ConfidencePostColumn.HeaderText = "Post Confidence"
                ConfidencePostColumn.ToolTipText = "Actual Level of confidence in change in LOS"
                basMain.LoadConfidenceList(ConfidencePostColumn)
                i1 = dgvEdit.Columns.Add(ConfidencePostColumn)
                dgvEdit.Columns.Item(i1).Width = 40
            Else 'text box
                If preferences.CALNETIX_Option = 0 Then
                    i1 = dgvEdit.Columns.Add("OptionLOS", "Base LOS")
                Else
                    i1 = dgvEdit.Columns.Add("OptionLOS", "Assess LOS")
                End If
                dgvEdit.Columns.Item(i1).Width = 50
                i1 = dgvEdit.Columns.Add("Impact", "Impact")
                dgvEdit.Columns.Item(i1).Width = 80
                i1 = dgvEdit.Columns.Add("Change", "Change")
                dgvEdit.Columns.Item(i1).Width = 48
                i1 = dgvEdit.Columns.Add("Confidence", "Confidence")
                dgvEdit.Columns.Item(i1).Width = 40
                i1 = dgvEdit.Columns.Add("LOSPost", "Post LOS")
                dgvEdit.Columns.Item(i1).Width = 40
                i1 = dgvEdit.Columns.Add("ImpactPost", "Post Impact")
                dgvEdit.Columns.Item(i1).Width = 80
                i1 = dgvEdit.Columns.Add("ChangePost", "Post Change")
                dgvEdit.Columns.Item(i1).Width = 48
                i1 = dgvEdit.Columns.Add("ConfidencePost", "Post Confidence")
                dgvEdit.Columns.Item(i1).Width = 40
            End If

            ' The computed factor and score columns that follow are all read-only with a grey
            ' background, so the user edits only the LOS, change, confidence, thruput and comment
            ' columns.
            i1 = dgvEdit.Columns.Add("RelLOS", "Rel LOS")
            dgvEdit.Columns.Item(i1).ToolTipText = "Rel LOS"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 30

            i1 = dgvEdit.Columns.Add("RPF", "RPF")
            dgvEdit.Columns.Item(i1).ToolTipText = "Relative Priority Factor"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 30

            i1 = dgvEdit.Columns.Add("REF", "REF")
            dgvEdit.Columns.Item(i1).ToolTipText = "Relative Efficiency Factor (person and goods throughput)"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 30
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Format = "0.00"
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            i1 = dgvEdit.Columns.Add("MSF", "MSF")
            dgvEdit.Columns.Item(i1).ToolTipText = "Mode Shift Factor"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 30

            i1 = dgvEdit.Columns.Add("PW", "PW")
            dgvEdit.Columns.Item(i1).ToolTipText = "Period Weighting"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 30

            i1 = dgvEdit.Columns.Add("OG", "OG")
            dgvEdit.Columns.Item(i1).ToolTipText = "Operating Gap (current LOS x RPF x REF x MSF x PeriodWeighting)"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 50
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Format = "0.00"
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            i1 = dgvEdit.Columns.Add("Worst", "Worst")
            dgvEdit.Columns.Item(i1).ToolTipText = "Worst case score (LOS adjusted by RPF, REF, MSF, PW and confidence level)"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 40
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Format = "0.00"
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            i1 = dgvEdit.Columns.Add("Best", "Best")
            dgvEdit.Columns.Item(i1).ToolTipText = "Best case score (LOS adjusted by RPF, REF, MSF, PW and confidence level)"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 40
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Format = "0.00"
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            i1 = dgvEdit.Columns.Add("WorstPost", "Post Worst")
            dgvEdit.Columns.Item(i1).ToolTipText = "Worst case score (LOS adjusted by RPF, REF, MSF, PW and confidence level)"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 40
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Format = "0.00"
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            i1 = dgvEdit.Columns.Add("BestPost", "Post Best")
            dgvEdit.Columns.Item(i1).ToolTipText = "Best case score (LOS adjusted by RPF, REF, MSF, PW and confidence level)"
            dgvEdit.Columns.Item(i1).ReadOnly = True
            dgvEdit.Columns.Item(i1).DefaultCellStyle.BackColor = Color.LightGray
            dgvEdit.Columns.Item(i1).Width = 40
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Format = "0.00"
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The comment headers come from the project. CommentsA and CommentsB take their stored
            ' widths, and CommentsC keeps the default width. The "Comments" tag on each column's
            ' cell style marks the three columns alike.
            i1 = dgvEdit.Columns.Add("CommentsA", basMain.Project.CommentsAHeader)
            dgvEdit.Columns.Item(i1).Width = COMMENTS_A_WIDTH
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Tag = "Comments"
            i1 = dgvEdit.Columns.Add("CommentsB", basMain.Project.CommentsBHeader)
            dgvEdit.Columns.Item(i1).Width = COMMENTS_B_WIDTH
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Tag = "Comments"
            i1 = dgvEdit.Columns.Add("CommentsC", basMain.Project.CommentsCHeader)
            dgvEdit.Columns.Item(i1).DefaultCellStyle.Tag = "Comments"

            ' Programmatic sort mode keeps a header click from sorting the rows automatically, so
            ' the row order built below stays as it is unless code sorts it.
            For Each dgvc As DataGridViewColumn In dgvEdit.Columns
                dgvc.SortMode = DataGridViewColumnSortMode.Programmatic
            Next

            ' Link and Direction are hidden but are filled on every row, so each row carries its
            ' link key and direction alongside the visible data.
            dgvEdit.Columns.Item("Link").Visible = False
            dgvEdit.Columns.Item("Direction").Visible = False
        End If


        ' The hiding rules below only ever set Visible to False and never set it back to True. A
        ' column stays visible only if no rule for the current tool, option, level or type hides
        ' it. Because the columns were just created visible, each rebuild starts from a clean
        ' state.
        If updateColumns Then

            If preferences.CurrentTool <> Tool.TableView Then
                dgvEdit.Columns.Item("Intersection").Visible = False
                dgvEdit.Columns.Item("Period").Visible = False
                dgvEdit.Columns.Item("Approach").Visible = False
                dgvEdit.Columns.Item("Attributes").Visible = False
                dgvEdit.Columns.Item("Mode").Visible = False
            End If
            ' With option 0 only base data is shown, so the assessment, post-implementation, worst
            ' and best columns are hidden.
            If CurrentOptions.CALNETIX_Option = 0 Then
                dgvEdit.Columns.Item("BaseThruPut").Visible = False
                dgvEdit.Columns.Item("BaseLOS").Visible = False
                dgvEdit.Columns.Item("Impact").Visible = False
                dgvEdit.Columns.Item("Change").Visible = False
                dgvEdit.Columns.Item("Confidence").Visible = False
                dgvEdit.Columns.Item("Worst").Visible = False
                dgvEdit.Columns.Item("Best").Visible = False
                dgvEdit.Columns.Item("ImpactPost").Visible = False
                dgvEdit.Columns.Item("ChangePost").Visible = False
                dgvEdit.Columns.Item("ConfidencePost").Visible = False
                dgvEdit.Columns.Item("LOSPost").Visible = False
                dgvEdit.Columns.Item("WorstPost").Visible = False
                dgvEdit.Columns.Item("BestPost").Visible = False
            End If

            ' Level 1 shows the Impact columns and hides the LOS, Change and factor columns. Level
            ' 2 does the reverse for Impact. The row-filling code follows the same split by
            ' writing Impact at level 1 and Change at other levels.
            Select Case preferences.CALNETIX_Level
                Case 1
                    dgvEdit.Columns.Item("BaseThruPut").Visible = False
                    dgvEdit.Columns.Item("ThruPut").Visible = False
                    dgvEdit.Columns.Item("Change").Visible = False
                    dgvEdit.Columns.Item("BaseLOS").Visible = False
                    dgvEdit.Columns.Item("OptionLOS").Visible = False
                    dgvEdit.Columns.Item("RelLOS").Visible = False
                    dgvEdit.Columns.Item("REF").Visible = False
                    dgvEdit.Columns.Item("MSF").Visible = False
                    dgvEdit.Columns.Item("PW").Visible = False
                    dgvEdit.Columns.Item("OG").Visible = False
                    dgvEdit.Columns.Item("ChangePost").Visible = False
                    dgvEdit.Columns.Item("LOSPost").Visible = False
                Case 2
                    dgvEdit.Columns.Item("Impact").Visible = False
                    dgvEdit.Columns.Item("ImpactPost").Visible = False
            End Select

            Select Case preferences.CurrentTool
                Case Tool.PostAssessment 'post-implementation
                    dgvEdit.Columns.Item("REF").Visible = False
                    dgvEdit.Columns.Item("RelLOS").Visible = False
                    dgvEdit.Columns.Item("RPF").Visible = False
                    dgvEdit.Columns.Item("MSF").Visible = False
                    dgvEdit.Columns.Item("PW").Visible = False
                    dgvEdit.Columns.Item("OG").Visible = False
                    dgvEdit.Columns.Item("Worst").Visible = False
                    dgvEdit.Columns.Item("Best").Visible = False
                Case Tool.Assessment 'assessment
                    dgvEdit.Columns.Item("ImpactPost").Visible = False
                    dgvEdit.Columns.Item("ChangePost").Visible = False
                    dgvEdit.Columns.Item("ConfidencePost").Visible = False
                    dgvEdit.Columns.Item("LOSPost").Visible = False
                    dgvEdit.Columns.Item("RelLOS").Visible = False
                    dgvEdit.Columns.Item("WorstPost").Visible = False
                    dgvEdit.Columns.Item("BestPost").Visible = False
                Case Tool.Gaps 'gaps
                    dgvEdit.Columns.Item("Impact").Visible = False
                    dgvEdit.Columns.Item("Change").Visible = False
                    dgvEdit.Columns.Item("Confidence").Visible = False
                    dgvEdit.Columns.Item("RPF").Visible = False
                    dgvEdit.Columns.Item("Worst").Visible = False
                    dgvEdit.Columns.Item("Best").Visible = False
                    dgvEdit.Columns.Item("ImpactPost").Visible = False
                    dgvEdit.Columns.Item("ChangePost").Visible = False
                    dgvEdit.Columns.Item("ConfidencePost").Visible = False
                    dgvEdit.Columns.Item("LOSPost").Visible = False
                    dgvEdit.Columns.Item("WorstPost").Visible = False
                    dgvEdit.Columns.Item("BestPost").Visible = False
                Case Tool.ThruputView 'thruput
                    dgvEdit.Columns.Item("Impact").Visible = False
                    dgvEdit.Columns.Item("Change").Visible = False
                    dgvEdit.Columns.Item("Confidence").Visible = False
                    dgvEdit.Columns.Item("BaseLOS").Visible = False
                    dgvEdit.Columns.Item("OptionLOS").Visible = False
                    dgvEdit.Columns.Item("RelLOS").Visible = False
                    dgvEdit.Columns.Item("RPF").Visible = False
                    dgvEdit.Columns.Item("REF").Visible = False
                    dgvEdit.Columns.Item("MSF").Visible = False
                    dgvEdit.Columns.Item("PW").Visible = False
                    dgvEdit.Columns.Item("OG").Visible = False
                    dgvEdit.Columns.Item("Worst").Visible = False
                    dgvEdit.Columns.Item("Best").Visible = False
                    dgvEdit.Columns.Item("ImpactPost").Visible = False
                    dgvEdit.Columns.Item("ChangePost").Visible = False
                    dgvEdit.Columns.Item("ConfidencePost").Visible = False
                    dgvEdit.Columns.Item("LOSPost").Visible = False
                    dgvEdit.Columns.Item("WorstPost").Visible = False
                    dgvEdit.Columns.Item("BestPost").Visible = False
            End Select

            ' With type 1 the thruput columns and the REF, MSF and PW factors are hidden, whatever
            ' tool is in use.
            If CurrentOptions.CALNETIX_Type = 1 Then 'auto
                dgvEdit.Columns.Item("BaseThruPut").Visible = False
                dgvEdit.Columns.Item("ThruPut").Visible = False
                dgvEdit.Columns.Item("REF").Visible = False
                dgvEdit.Columns.Item("MSF").Visible = False
                dgvEdit.Columns.Item("PW").Visible = False
            End If
        End If


        ' Rows are filled only when a link is selected or the table view is active; otherwise the
        ' grid is left with its columns and no rows.
        If Not Links.CurrentKey = "" Or preferences.CurrentTool = Tool.TableView Then

            ' The two lists are kept in step, so entry n of assessmentKeys goes with entry n of
            ' assessmentOptions. A "sub-total" key is paired with a fresh clsOptions that is never
            ' read.
            Dim assessmentKeys As New List(Of String)
            Dim assessmentOptions As New List(Of clsOptions)

            If preferences.CurrentTool <> Tool.TableView Then 'only add all the modes
                ' One entry is added per mode, 0 to 5, all for the same link and direction, so the
                ' grid gets exactly six rows when no row is filtered out below.
                For i2 = 0 To 5
                    ' Each entry gets its own clone, so setting the mode on one does not change
                    ' another entry or preferences.
                    Dim opt = preferences.Clone

                    opt.CALNETIX_Direction = Links.Direction
                    opt.CALNETIX_Mode = i2
                    opt.CALNETIX_Level = CurrentOptions.CALNETIX_Level
                    opt.CALNETIX_Option = CurrentOptions.CALNETIX_Option
                    opt.CALNETIX_Type = CurrentOptions.CALNETIX_Type
                    opt.CALNETIX_Period = CurrentOptions.CALNETIX_Period

                    assessmentKeys.Add(Links.CurrentKey)
                    assessmentOptions.Add(opt)
                Next
            Else 'loop through every intersection

                Dim tempPeriod As Integer
                ' Intersections are taken in SortedList order, and each intersection's rows are
                ' followed by a sub-total marker. The number of entries grows as periods times
                ' links times six; for example, eleven periods and three links at one intersection
                ' give 198 entries plus one marker.
                For Each intersection As clsIntersection In Intersections.SortedList
                    Dim key As String = intersection.Key

                    tempPeriod = CurrentOptions.CALNETIX_Period
                    Dim calnetixDirection As Integer
                    calnetixDirection = CurrentOptions.CALNETIX_Period
                    ' The range is normally the single period CurrentOptions.CALNETIX_Period. With a
                    ' level above 1 and period 10 it widens to periods 0 through 10, giving eleven
                    ' passes per intersection.
                    If preferences.CALNETIX_Level > 1 And CurrentOptions.CALNETIX_Period = 10 Then
                        tempPeriod = 0 'at least include the peak period
                    End If
                    ' preferences.CALNETIX_Period is the loop counter, so after the loop it holds one
                    ' past calnetixDirection. The code below reads only the level and table view from
                    ' preferences. The clones taken inside the loop get the current period through
                    ' the assignment in the mode loop.
                    For preferences.CALNETIX_Period = tempPeriod To calnetixDirection

                        For Each link As clsLink In Links.List
                            Dim tmpLink = link
                            ' A link is included for each intersection at either of its ends, so a
                            ' link joining two listed intersections appears under both, once for
                            ' each direction.
                            If tmpLink.Intersection1 = key Or tmpLink.Intersection2 = key Then
                                Dim i3 As Integer
                                ' The direction is 0 when the intersection is the link's first end
                                ' and 1 otherwise. A link with the same key at both ends gets 0
                                ' only.
                                If tmpLink.Intersection1 = key Then
                                    i3 = 0
                                Else
                                    i3 = 1
                                End If
                                For i2 = 0 To 5
                                    Dim opt = preferences.Clone
                                    opt.CALNETIX_Direction = i3
                                    opt.CALNETIX_Mode = i2
                                    opt.CALNETIX_Level = CurrentOptions.CALNETIX_Level
                                    opt.CALNETIX_Option = CurrentOptions.CALNETIX_Option
                                    opt.CALNETIX_Type = CurrentOptions.CALNETIX_Type
                                    opt.CALNETIX_Period = preferences.CALNETIX_Period
                                    assessmentKeys.Add(tmpLink.Key)
                                    assessmentOptions.Add(opt)
                                Next
                            End If

                        Next
                    Next

                    ' The marker goes after all periods of the intersection, so one sub-total
                    ' covers every period shown for it.
                    assessmentKeys.Add("sub-total")
                    assessmentOptions.Add(New clsOptions)

                Next

            End If

            ' oldIntersection starts as "sub-total" and becomes a link key whenever a row is
            ' added. A sub-total row is therefore added only after at least one row since the last
            ' marker, so intersections with no shown rows on this page get none.
            Dim oldIntersection As String = "sub-total"
            ' tableRowCount counts the rows that pass the blank filter on every page, not just the
            ' displayed one, so the page boundaries come out the same whichever page is selected.
            Dim tablePageCount As Integer = 0
            Dim tableRowCount As Integer = 0
            Dim tmpOption As clsOptions
            ' With clearTablePage False the selected page is kept, so a reload stays on the same
            ' page.
            If clearTablePage Then basMain.CurrentOptions.SelectedTablePage = 0 'gets reset if a link is selected and table is reloaded


            For assessmentIndex As Integer = 0 To assessmentKeys.Count - 1
                Dim link_assessment As String = assessmentKeys(assessmentIndex)

                If link_assessment = "sub-total" Then
                    If oldIntersection <> link_assessment Then
                        AddTableTotalRow("Intersection sub-total")
                    End If
                    oldIntersection = link_assessment
                    ' Pages break only at sub-total markers, so an intersection is never split
                    ' across pages and a page may run past 500 rows. For example, 480 counted rows
                    ' plus an intersection with 66 rows reaches 546, and the page counter advances
                    ' at that intersection's marker. No break follows the last marker, which keeps
                    ' the final page from being empty.
                    If tableRowCount > 500 And assessmentIndex < assessmentKeys.Count - 1 Then
                        tablePageCount += 1
                        tableRowCount = 0
                    End If
                Else

                    ' A clone is taken so that anything Links.Assessment does with the options
                    ' cannot change the stored entry.
                    tmpOption = assessmentOptions(assessmentIndex).Clone
                    Dim linkID As String = Links.Item(link_assessment).ID
                    Dim linkApproach As String = Links.GetApproachDescription(link_assessment, tmpOption.CALNETIX_Direction)

                    Dim assessment As clsAssessment = Links.Assessment(link_assessment, tmpOption)
                    With assessment
                        Dim doLoop As Boolean = False

                        ' A field equal to a single space is treated as blank here. A row is kept
                        ' when any base or post field holds something else.
                        If .ThruPut <> " " Or .LOSChange <> " " Or .Confidence <> " " Or .BaseLOS <> " " Or .OptionLOS <> " " Then
                            doLoop = True
                        End If
                        If .LOSChange_post <> " " Or .Confidence_post <> " " Or .LOS_post <> " " Then
                            doLoop = True
                        End If
                        If chbHideBlankAssessments.Checked = False Then doLoop = True 'otherwise blank rows with only a mode heading show up when there's scrolling
                        ' Outside table view all six mode rows are always added, which the row
                        ' header assignment below depends on.
                        If preferences.CurrentTool <> Tool.TableView Then doLoop = True

                        ' The row is counted for paging before the page check, and then added to
                        ' the grid only if it falls on the selected page.
                        If doLoop Then tableRowCount += 1
                        If tablePageCount <> basMain.CurrentOptions.SelectedTablePage Then doLoop = False
                        If doLoop Then
                            oldIntersection = link_assessment

                            ' Rows.Add returns the index of the new row, and every cell write
                            ' below uses that index.
                            i2 = dgvEdit.Rows.Add
                            dgvEdit.Rows(i2).Height = 17

                            If preferences.CurrentTool <> Tool.TableView Then
                                ' This relies on the rows outside table view being added one per
                                ' mode, in order 0 to 5, so that row tmpOption.CALNETIX_Mode is the row
                                ' for that mode. The mode goes into the row header because the
                                ' Mode column is hidden in that view.
                                dgvEdit.Rows(tmpOption.CALNETIX_Mode).HeaderCell.Value = basMain.Config.ModeDesc(tmpOption.CALNETIX_Mode, tmpOption.CALNETIX_Type)
                            End If

                            dgvEdit.Item("Link", i2).Value = link_assessment
                            dgvEdit.Item("Direction", i2).Value = tmpOption.CALNETIX_Direction
                            dgvEdit.Item("Intersection", i2).Value = Links.GetIntersectionDescription(link_assessment, tmpOption.CALNETIX_Direction)
                            dgvEdit.Item("Period", i2).Value = Config.PeriodList(tmpOption.CALNETIX_Period)
                            dgvEdit.Item("Approach", i2).Value = linkApproach

                            ' The mode text comes from Config.ModeDesc for the mode and type, the
                            ' same text used for the row header outside table view.
                            dgvEdit.Item("Mode", i2).Value = basMain.Config.ModeDesc(tmpOption.CALNETIX_Mode, tmpOption.CALNETIX_Type)
                            dgvEdit.Item("Attributes", i2).Value = Links.GetLinkAttributeDescription(link_assessment, True, True, True)

                            ' With drop-down lists on, each ThruPut cell is replaced by its own
                            ' combo box cell, whose list LoadThruPutList fills for that row's
                            ' mode. With them off, a plain text cell is put in its place.
                            If chbDropDownLists.Checked Then
                                Dim BaseCell As New DataGridViewComboBoxCell
                                BaseCell.Style.Tag = "ThruPut"
                                basMain.LoadThruPutList(BaseCell, tmpOption.CALNETIX_Mode)
                                dgvEdit.Item("ThruPut", i2) = BaseCell
                            Else 'column heading is ThruPut = text
                                Dim BaseCell As New DataGridViewTextBoxCell
                                dgvEdit.Item("ThruPut", i2) = BaseCell
                            End If

                            ' BaseThruPut also gets a new text cell on each row before its value
                            ' is set.
                            Dim baseCell3 As New DataGridViewTextBoxCell
                            dgvEdit.Item("BaseThruPut", i2) = baseCell3

                            dgvEdit.Item("BaseThruPut", i2).Value = .BaseThruPut
                            dgvEdit.Item("ThruPut", i2).Value = .ThruPut

                            ' Level 1 writes the LOS change into Impact and ImpactPost. Other
                            ' levels write it into Change and ChangePost, with tooltips from
                            ' GetChangeToolTip for the value.
                            If preferences.CALNETIX_Level = 1 Then
                                dgvEdit.Item("Impact", i2).Value = .LOSChange
                                dgvEdit.Item("ImpactPost", i2).Value = .LOSChange_post
                            Else
                                dgvEdit.Item("Change", i2).Value = .LOSChange
                                dgvEdit.Item("Change", i2).ToolTipText = basMain.Links.GetChangeToolTip(.LOSChange)
                                dgvEdit.Item("ChangePost", i2).Value = .LOSChange_post
                                dgvEdit.Item("ChangePost", i2).ToolTipText = basMain.Links.GetChangeToolTip(.LOSChange_post)
                            End If

                            dgvEdit.Item("BaseLOS", i2).Value = .BaseLOS
                            dgvEdit.Item("OptionLOS", i2).Value = .OptionLOS
                            dgvEdit.Item("Confidence", i2).Value = .Confidence
                            dgvEdit.Item("ImpactPost", i2).Value = .LOSChange_post
                            dgvEdit.Item("ChangePost", i2).Value = .LOSChange_post
                            dgvEdit.Item("LOSPost", i2).Value = .LOS_post
                            dgvEdit.Item("ConfidencePost", i2).Value = .Confidence_post
                            ' The computed factors and scores are copied as the assessment returns
                            ' them; REF, OG and the score columns display with two decimals
                            ' through their column formats.
                            dgvEdit.Item("RelLOS", i2).Value = .RelLOS
                            dgvEdit.Item("RPF", i2).Value = .RPF
                            dgvEdit.Item("REF", i2).Value = .REF
                            dgvEdit.Item("MSF", i2).Value = .MSF
                            dgvEdit.Item("PW", i2).Value = .PeriodWeighting
                            dgvEdit.Item("Worst", i2).Value = .WorstScore
                            dgvEdit.Item("Best", i2).Value = .BestScore
                            dgvEdit.Item("WorstPost", i2).Value = .WorstScore_post
                            dgvEdit.Item("BestPost", i2).Value = .BestScore_post
                            dgvEdit.Item("OG", i2).Value = .OG

                            ' Comments are written to the grid as stored for the assessment, in
                            ' columns whose headers come from the project.
                            dgvEdit.Item("CommentsA", i2).Value = .CommentsA
                            dgvEdit.Item("CommentsB", i2).Value = .CommentsB
                            dgvEdit.Item("CommentsC", i2).Value = .CommentsC
                        End If 'doloop

                    End With
                End If

            Next

            ' The Total row and the totals refresh happen only on the last page, so the page
            ' buttons below depend on tablePageCount, the index of the last page.
            If preferences.CurrentTool = Tool.TableView Then

                If basMain.CurrentOptions.SelectedTablePage = tablePageCount Then
                    AddTableTotalRow("Total")
                    UpdateTableTotals()
                End If

                ' Previous is enabled on every page but the first, and Next while pages remain
                ' past the selected one. For example, with three pages (tablePageCount 2) on page
                ' 1, both buttons are enabled.
                If basMain.CurrentOptions.SelectedTablePage = 0 Then
                    btnPrevPage.Enabled = False
                Else
                    btnPrevPage.Enabled = True
                End If

                If tablePageCount > basMain.CurrentOptions.SelectedTablePage Then
                    btnNextPage.Enabled = True
                Else
                    btnNextPage.Enabled = False
                End If

            End If

        End If


        ' The grid is re-enabled and laid out once all rows are in place.
        dgvEdit.Enabled = True
        dgvEdit.ResumeLayout()
        Me.Cursor = Cursors.Default

    End Sub

End Class
