' Lets the user choose assessment type, level, options, time periods and report sections, then
' builds a Word document from the project's assessments and saves it under the process's current
' directory with a new numbered name. Load fills the lists and ticks defaults, then replaces
' showReport with a clone of CurrentOptions. The level and type handlers, together with
' SetPeriodandOptionsCheckBoxDefaults, keep showReport in step with the controls. CreateWordReport
' scores every ticked option to pick a best fit, then writes the header, body sections and
' appendices in a fixed order; each picture is drawn by basDraw into a picture box, put on the
' clipboard and pasted at Word's selection. At the end it saves, quits Word and redraws the main
' form's pictures from CurrentOptions, because the report borrowed those picture boxes as drawing
' canvases.
Imports CALNETIX.Draw

Public Class frmReport

    ''' <summary>
    ''' Options object that every drawing and scoring call in the report receives. It starts as a
    ''' new clsOptions so the handlers raised during Load have an object to write into. Load then
    ''' replaces it with a clone of CurrentOptions, and CreateWordReport keeps changing its period,
    ''' option, mode and tool as it walks through the sections.
    ''' </summary>
    Private showReport As New clsOptions

    ''' <summary>
    ''' Fills the controls from the project and CurrentOptions, then sets up showReport for drawing
    ''' assessments. Both the order of these steps and the events they raise matter here.
    ''' </summary>
    Private Sub frmReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim ctl As Object
        Dim i As Integer


        ' The label is empty until CreateWordReport starts reporting progress, and it is cleared
        ' again when a report finishes.
        lblProgress.Text = ""

        ' The three comment checkboxes carry the project's own comment headers as captions, and
        ' the same headers later title appendices E, F and G and label each comment line.
        chbCommentsA.Text = basMain.Project.CommentsAHeader
        chbCommentsB.Text = basMain.Project.CommentsBHeader
        chbCommentsC.Text = basMain.Project.CommentsCHeader

        'Set default to assessment report
        radAssessment.Checked = True

        'set assessment type
        lsbAssessType.Items.Clear()
        ' Only two assessment types exist, so CurrentOptions.CALNETIX_Type must be 0 or 1 for the
        ' SelectedIndex below.
        For i = 0 To 1
            lsbAssessType.Items.Add(Links.AssessmentTypeDescription(i))
        Next
        ' Setting SelectedIndex raises lsbAssessType_SelectedIndexChanged, which writes CALNETIX_Type
        ' into the showReport instance that exists before the clone below. The same assignment is
        ' made again after the clone, so the report uses the selected type.
        lsbAssessType.SelectedIndex = CurrentOptions.CALNETIX_Type


        ' Populate measure options
        clbOptions.Items.Clear()
        ' The index in this list is the option number. CreateWordReport calls GetItemChecked for
        ' each of 0 to 50 and sizes totLOS and fullLOS to 51 rows, so the list must keep exactly
        ' 51 entries in this order.
        For i = 0 To 50
            clbOptions.Items.Add(basMain.GetOptionDesc(i))
        Next

        ' Set all report sections to be included in report
        For Each ctl In grpReportSections.Controls
            ' Every checkbox inside grpReportSections starts ticked. The gap-map and include-all
            ' boxes are unticked a few lines further on, so they always open cleared.
            If TypeOf ctl Is CheckBox Then
                CType(ctl, CheckBox).Checked = True
            End If
        Next

        'Set selected screen level
        Dim rad As RadioButton
        ' The radio button is found by building its name from the level, so
        ' CurrentOptions.CALNETIX_Level must be 1 or 2 to match radLevel1 or radLevel2. Checking it can
        ' raise radLevel_CheckedChanged, which also runs before the clone.
        rad = basMain.GetControlByName(grpLevel, "radLevel" & CStr(CurrentOptions.CALNETIX_Level))
        rad.Checked = True

        ' Time periods are disabled at level 1 because a level 1 report only uses period 10.
        ' CreateWordReport adds the ticked periods 0 to 9 only when the level is above 1.
        If CurrentOptions.CALNETIX_Level = 1 Then
            grpTimePeriods.Enabled = False
        Else
            grpTimePeriods.Enabled = True
        End If


        'Set additional report sections based on the current settings
        chbOperatingGapMap.Checked = False
        chbIncludeAllAssessmentsComments.Checked = False


        If showReport.CALNETIX_Level = 2 Then
            chbOperatingGapMap.Enabled = True
        Else
            chbOperatingGapMap.Enabled = False
        End If

        'clone current options report options
        showReport = CurrentOptions.Clone()

        'set the report to draw LoS
        showReport.CurrentTool(False) = Tool.Assessment
        'set default to ignore top left legend positions 
        showReport.IgnoreTopLeft = True

        showReport.CALNETIX_Type = lsbAssessType.SelectedIndex
        'set report period to none
        showReport.CALNETIX_Period = 10

        ' SetPeriodandOptionsCheckBoxDefaults reads showReport.CALNETIX_Level, so it has to run after
        ' the clone. Run earlier, it would tick boxes from the replaced instance.
        Call SetPeriodandOptionsCheckBoxDefaults()

        ' Repaints the period group and the form now, so the enable state and the defaults set
        ' above are visible before the user acts.
        grpTimePeriods.Refresh()
        Refresh()

    End Sub

    ''' <summary>
    ''' The list position is the type number, 0 or 1, in the same order as the two
    ''' AssessmentTypeDescription entries added in Load.
    ''' </summary>
    Private Sub lsbAssessType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsbAssessType.SelectedIndexChanged

        showReport.CALNETIX_Type = lsbAssessType.SelectedIndex

    End Sub

    ''' <summary>
    ''' The level is the last character of the sender's name, so "radLevel2" gives 2. This works
    ''' only while the level buttons end in a single digit. The handler runs for either button
    ''' whenever its Checked state flips.
    ''' </summary>
    Private Sub radLevel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLevel1.CheckedChanged, radLevel2.CheckedChanged

        ' Set report level
        showReport.CALNETIX_Level = CInt(Strings.Right(CType(sender, RadioButton).Name, 1))

        ' Matches the rule in Load: at level 1 the period boxes cannot be edited because only
        ' period 10 is reported.
        If showReport.CALNETIX_Level = 1 Then
            grpTimePeriods.Enabled = False
        Else
            grpTimePeriods.Enabled = True
        End If

        grpTimePeriods.Refresh()

        ' Runs after the level is stored because it ticks only assessments whose Level equals
        ' showReport.CALNETIX_Level. Changing level therefore replaces the option and period ticks
        ' with those used at the new level.
        Call SetPeriodandOptionsCheckBoxDefaults()

        ' The Operating Gap map can be chosen only at level 2, and CreateWordReport checks the
        ' level again before drawing that appendix.
        If showReport.CALNETIX_Level = 2 Then
            chbOperatingGapMap.Enabled = True
        Else
            chbOperatingGapMap.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Closes without touching Word or the project. Only the form's copy of the options has been
    ''' changed.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' The report is built on the UI thread, and the form closes only after CreateWordReport
    ''' returns. That is why each progress message is followed by an explicit Refresh of the label.
    ''' </summary>
    Private Sub btnCreatePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click

        CreateWordReport()
        Close()

    End Sub

    ''' <summary>
    ''' Call this routine when the user has changed level
    ''' unchecks all options and period not used in the current level
    ''' And re-draws the grpOption and grpPeriod
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPeriodandOptionsCheckBoxDefaults()

        'default all periods to unchecked for the current level
        For i As Integer = 0 To clbPeriods.Items.Count - 1
            ' Every period tick is cleared first, so ticks made for the previous level do not
            ' survive a level change.
            clbPeriods.SetItemChecked(i, False)
        Next

        'default all options to unchecked for the current level
        For i As Integer = 0 To clbOptions.Items.Count - 1
            clbOptions.SetItemChecked(i, False)
        Next

        Dim lnk As clsLink

        ' Walks every assessment of every link and ticks each option, and its period, that has at
        ' least one assessment at the current level. For example, a level 2 assessment with
        ' OptionNum 3 and Period 4 ticks option 3 and period 4 when the level is 2, and nothing
        ' when the level is 1.
        For Each lnk In Links.List
            Dim ass As clsAssessment
            For Each ass In lnk.AssessmentList

                If ass.Level = showReport.CALNETIX_Level Then ' Only deals with presented assessment level 
                    ' Assessments on option 0 tick nothing. Period 10 is never ticked because
                    ' CreateWordReport always puts it first in periodList. OptionNum must be below
                    ' 51 and Period a valid index of clbPeriods, or SetItemChecked throws.
                    If ass.OptionNum > 0 Then
                        If ass.Period <> 10 Then clbPeriods.SetItemChecked(ass.Period, True)
                        clbOptions.SetItemChecked(ass.OptionNum, True)
                    End If
                End If
            Next
        Next

        ' Repaints both groups so the new ticks show at once, even when called from Load before
        ' the form is shown.
        Call grpTimePeriods.Refresh()
        Call grpOptions.Refresh()

    End Sub

    Private Sub CreateWordReport()

        ' The wait cursor is set at the start and set again before each long drawing step. Only
        ' the end of the method sets it back to the default.
        Me.Cursor = Cursors.WaitCursor

        'Create a new file name for the report
        Dim fileName As String
        Dim testName As String
        Dim i As Integer

        'get current directory of program
        fileName = IO.Directory.GetCurrentDirectory() & "\" & basMain.Project.FileName

        'if file exists then add suffix and test for existence
        i = 0
        ' Counts up from 1 until a name is free. For example, with Proj_1.docx and Proj_2.docx
        ' already present, i stops at 3 and the report becomes Proj_3.docx. The file itself is
        ' created only by SaveAs at the end.
        Do
            i = i + 1
            ' The candidate tested here is built exactly as fileName is built after the loop, so
            ' the saved name is the one found free.
            testName = fileName & "_" & i & ".docx"
            If Not IO.File.Exists(testName) Then Exit Do
        Loop

        'add suffix for the number of the file created without overwriting it
        fileName = fileName & "_" & i & ".docx"
        lblProgress.Text = "New report file created as " & fileName
        lblProgress.Refresh()

        Dim docApp As Microsoft.Office.Interop.Word.Application
        Dim doc As Microsoft.Office.Interop.Word.Document
        ' A new Word instance is started for every report. Quit and ReleaseComObject at the end of
        ' this method close it again.
        docApp = New Microsoft.Office.Interop.Word.Application
        doc = docApp.Documents.Add()
        doc.Activate()

        'setup margins
        docApp.Selection.PageSetup.LeftMargin = 50
        ' Word measures margins in points, so 50 is about 0.69 inch on the left and the right.
        docApp.Selection.PageSetup.RightMargin = 50

        'get best fit option
        Dim bestOption As Integer
        ' Collects every ticked option number in ascending order, option 0 included. The later
        ' sections iterate this list and skip 0 themselves, and its Count decides between the
        ' single-option and the multi-option wording.
        Dim bestOptionsList As New ArrayList
        ' If no option above 0 is ticked, bestOption stays 0 and the summary describes option 0.
        bestOption = 0

        'get best fit option array  nontotal
        Dim totLOS(50, 6), fullLOS(50, 6) As Single
        ' j is declared here for the graph and comment loops further down.
        Dim j As Integer

        'set a large negative no as best option
        fullLOS(0, 6) = -999999
        ' Row 0, column 6 of both arrays holds the running best score. Starting it at -999999 lets
        ' the first scored option beat it.
        totLOS(0, 6) = -999999

        ' set showreport to baseline and default total times
        showReport.CALNETIX_Period = 10
        ' Every option is scored under the same period 10 and direction 0, so the scores can be
        ' compared when choosing the best fit.
        showReport.CALNETIX_Direction = 0

        ' work out best fit option

        For option_no As Integer = 0 To 50

            ' The checkbox index is the option number, because Load added the options 0 to 50 in
            ' order.
            If clbOptions.GetItemChecked(option_no) Then

                'add to options list
                bestOptionsList.Add(option_no)

                'load the user selected option
                showReport.CALNETIX_Option = option_no

                ' plot only bestfit options LOS

                If option_no > 0 Then

                    ' Modes 0 to 6 are all scored because level 1 uses modes 0 to 5 and level 2
                    ' uses mode 6. After this loop CALNETIX_Mode is left at 6 for the drawing calls
                    ' that follow.
                    Dim mylos(6), mytotlos(6) As Single, var As Single

                    ' Each call is given the slots for mode i, and the code below reads mylos and
                    ' mytotlos as the results for that mode. var is overwritten on every pass and
                    ' not read afterwards.
                    For i = 0 To 6
                        showReport.CALNETIX_Mode = i
                        basMain.Links.GetTotalScore("", showReport, mylos(i), mytotlos(i), var)
                    Next

                    'Draw results
                    If showReport.CALNETIX_Level = 1 Then
                        'level 1 plot
                        'get minimum los and plot 
                        Dim mins As Single
                        ' 999 is a ceiling, so any lower score becomes the minimum. If all six
                        ' scores are 999 or more, mins stays 999.
                        mins = 999
                        For i = 0 To 5
                            ' Only modes 0 to 5 count at level 1. The option is rated by its
                            ' weakest mode.
                            If mylos(i) < mins Then mins = mylos(i)
                        Next
                        'if total is larger add option to be plotted
                        If mins > totLOS(0, 6) Then
                            ' Level 1 picks the option with the highest weakest-mode score. For
                            ' example, option 1 with scores 2,3,1,4,2,3 has minimum 1, which beats
                            ' -999999 and becomes the best. Option 2 with minimum 1.5 then
                            ' replaces it, and option 3 with minimum 1.2 does not.
                            totLOS(0, 6) = mins
                            'update best fit option
                            For i = 0 To 5
                                ' Per-mode rows are stored only for an option that becomes the
                                ' best so far. Rows of options that never led stay at zero, and
                                ' rows of options that were overtaken keep their values.
                                fullLOS(option_no, i) = mytotlos(i)
                                totLOS(option_no, i) = mylos(i)
                            Next
                            bestOption = option_no
                        End If
                    Else
                        'average total los
                        Dim a As Single
                        ' Level 2 rates an option by the mean of its two mode-6 results. For
                        ' example, 3 and 1 give a = 2.
                        a = (mytotlos(6) + mylos(6)) / 2
                        Dim b As Single
                        ' b is the same mean for the best option so far, -999999 at first. An
                        ' option with results 2.5 and 2 gives 2.25, which beats a best of 2 and
                        ' replaces it.
                        b = (fullLOS(0, 6) + totLOS(0, 6)) / 2
                        'if total is larger add option to be plotted
                        If a > b Then
                            ' Row 0 now carries the new best pair, so the next option is compared
                            ' against it.
                            fullLOS(0, 6) = mytotlos(6)
                            totLOS(0, 6) = mylos(6)
                            fullLOS(option_no, 6) = mytotlos(6)
                            totLOS(option_no, 6) = mylos(6)
                            'update best fit option
                            bestOption = option_no
                        End If
                    End If

                End If


            End If

        Next option_no

        'get list of checked time periods
        Dim periodList As New ArrayList
        ' Period 10 is always the first period reported. At level 1 it is the only one.
        periodList.Add(10)

        ' cycle through primary and secondary assessments 
        If showReport.CALNETIX_Level > 1 Then

            ' -- cycle through time period ---
            For period_no As Integer = 0 To 9
                ' The checkbox index is the period number 0 to 9. Only ticked periods are added,
                ' after period 10.
                If clbPeriods.GetItemChecked(period_no) Then
                    periodList.Add(period_no)
                End If
            Next period_no

        End If


        'Start by cycling through the headers and adding text 
        Dim sc As Microsoft.Office.Interop.Word.Section
        ' Counts the numbered body sections. It rises only for sections that are included, so the
        ' headings are numbered 1, 2, 3 with no gaps.
        Dim subheadingno As Integer = 0

        Dim drawtype As String

        ' drawtype is used in the header, the title, the summary sentences and the Appendix B
        ' title, so it is chosen once here.
        If radAssessment.Checked = True Then

            drawtype = "Assessment"

        Else

            drawtype = "Post-Implementation Assessment"

        End If

        ' Every section present in the new document gets the same 8-point header and a centred
        ' 8-point footer.
        For Each sc In doc.Sections

            sc.Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Size = 8
            Dim HdFtr As String
            ' The header names the assessment type, the level, the report kind and the project
            ' file name without its extension.
            HdFtr = basMain.Links.AssessmentTypeDescription(showReport.CALNETIX_Type) & " Level " & showReport.CALNETIX_Level & " Network Fit "
            HdFtr = HdFtr & drawtype & " Report using SmartRoads CALNETIX v6.2.6"
            HdFtr = HdFtr & " for " & System.IO.Path.GetFileNameWithoutExtension(basMain.Project.FileName)

            sc.Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text = HdFtr
            sc.Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.InlineShapes.AddHorizontalLineStandard()

            sc.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.ParagraphFormat.Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter
            sc.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Size = 8
            ' An empty-type field with the code AUTOTEXT "Page X of Y" is placed over the footer
            ' range. Word fills it with the current and total page numbers.
            sc.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Fields.Add(sc.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range, Microsoft.Office.Interop.Word.WdFieldType.wdFieldEmpty, "AUTOTEXT  ""Page X of Y"" ", True)

            ' Adds a horizontal rule to the footer; the line above does the same for the header.
            sc.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.InlineShapes.AddHorizontalLineStandard()
        Next

        lblProgress.Text = "Header and footer added."
        lblProgress.Refresh()

        ' Add title.
        If chbTitle.Checked Then

            ' The main form's icon is copied to the clipboard and pasted at the top as the title
            ' image. Each later picture is copied the same way and pasted straight after, so every
            ' copy must stay next to its paste.
            Clipboard.SetDataObject(frmMain.Icon.ToBitmap(), False)
            docApp.Selection.Paste()

            WriteText(docApp, " ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)

            WriteText(docApp, "SmartRoads " & basMain.Links.AssessmentTypeDescription(showReport.CALNETIX_Type) & " Network Fit " & drawtype & " Report", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 1", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter, True)

            WriteText(docApp, System.IO.Path.GetFileNameWithoutExtension(basMain.Project.FileName), 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 1", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter, True)

            lblProgress.Text = "Title added."
            lblProgress.Refresh()

        End If

        ' Add proposal details.
        If chbProposal.Checked Then

            ' The section number is raised before the heading is written, so this heading shows
            ' the new value.
            subheadingno = subheadingno + 1

            WriteText(docApp, subheadingno & ". Proposed Works", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphJustify, True)
            ' Every Indent in the body is paired with an Outdent at the end of its block. An
            ' unpaired one would carry the indent into the following sections.
            docApp.Selection.Paragraphs.Indent() ' Start text with a small indent.

            WriteText(docApp, "Map Reference: ", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, basMain.Project.MapRef & vbTab, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)

            WriteText(docApp, "Council: ", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, basMain.Project.LGA, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            WriteText(docApp, basMain.Project.ProposedWorks, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            docApp.Selection.Paragraphs.Outdent() ' End text with a small indent.

            lblProgress.Text = "Proposal added."
            lblProgress.Refresh()

        End If

        ' Summary
        If chbSummary.Checked Then

            subheadingno = subheadingno + 1

            WriteText(docApp, subheadingno & ". Assessment Summary", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            docApp.Selection.Paragraphs.Indent() ' Start text with a small indent.

            WriteText(docApp, "This is a SmartRoads ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, basMain.Links.AssessmentTypeDescription(showReport.CALNETIX_Type) & " Network Fit " & drawtype & " Report ", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, "at ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, "Level " & showReport.CALNETIX_Level, 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, " for ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            ' Each reported period is written with a trailing ", ". With periodList 10 and 2 the
            ' sentence reads PeriodList(10), PeriodList(2), then "using the …".
            For Each i In periodList
                WriteText(docApp, basMain.Config.PeriodList(i) & ", ", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            Next i
            WriteText(docApp, "using the CALNETIX Tool version ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, "6.2.6", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            WriteText(docApp, "Priority Definitions:", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineSingle, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            ' Priorities are listed from 5 down to 1, each with the RelLOS and RPF values from
            ' CurrentOptions at the same index.
            For i = 5 To 1 Step -1
                WriteText(docApp, basMain.Links.PriorityDescription(i) & " Rel LOS = " & basMain.CurrentOptions.RelLOS(i) & " (RPF=" & basMain.CurrentOptions.RPF(i) & ")", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            Next

            WriteText(docApp, "Unsatisfactory LOS = " & basMain.CurrentOptions.UnsatisfactoryLOS(), 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            WriteText(docApp, "Mode Shift Factors: ", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineSingle, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)

            ' Lists the mode shift factors for modes 0 to 5 only, the same range that level 1
            ' scoring uses. A lone "." paragraph then ends the line.
            For i = 0 To 5
                WriteText(docApp, basMain.Config.ModeDesc(i) & "(" & basMain.CurrentOptions.MSF(i) & "), ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            Next

            WriteText(docApp, ".", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            ' The note is written only when REF is excluded in the report options.
            If Not showReport.CALNETIX_IncludeREF Then WriteText(docApp, "Important Note: REF not used in calculations", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineSingle, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            docApp.Selection.TypeParagraph()


            Dim Assessor As String
            Dim CALNETIX_Facilitator As String
            Dim CALNETIX_Operator As String
            Dim AssessmentDate As Date
            Dim WorkshopLocation As String

            ' Post-implementation reports take the workshop details from the project's _post
            ' fields, and other reports take them from the plain fields.
            If radAssessment.Checked Then
                Assessor = basMain.Project.Assessor
                CALNETIX_Facilitator = basMain.Project.CALNETIX_Facilitator
                CALNETIX_Operator = basMain.Project.CALNETIX_Operator
                AssessmentDate = basMain.Project.AssessmentDate
                WorkshopLocation = basMain.Project.WorkshopLocation
            Else
                Assessor = basMain.Project.Assessor_post
                CALNETIX_Facilitator = basMain.Project.CALNETIX_Facilitator_post
                CALNETIX_Operator = basMain.Project.CALNETIX_Operator_post
                AssessmentDate = basMain.Project.AssessmentDate_post
                WorkshopLocation = basMain.Project.WorkshopLocation_post
            End If

            Dim work As String

            ' The sentence is built in pieces. With facilitator F and operator O it reads
            ' "…workshop Facilitated by F and O as Operator with input from: ". With no
            ' facilitator it reads "…with No Facilitator and O as Operator…", and with no operator
            ' the operator part is left out.
            work = "The " & drawtype & " was undertaken in a workshop"
            If CALNETIX_Facilitator <> "" Then work = work & " Facilitated by " & CALNETIX_Facilitator
            If CALNETIX_Operator <> "" Then
                If CALNETIX_Facilitator <> "" Then
                    work = work & " and " & CALNETIX_Operator & " as Operator"
                Else
                    work = work & " with No Facilitator and " & CALNETIX_Operator & " as Operator"
                End If
            End If

            work = work & " with input from: "

            WriteText(docApp, work, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, Assessor, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            docApp.Selection.TypeParagraph()

            WriteText(docApp, "The workshop was conducted on ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            ' The date is always written day/month/year, whatever the machine's regional settings.
            WriteText(docApp, Format(AssessmentDate, "dd/MM/yyyy"), 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            WriteText(docApp, " at " & WorkshopLocation, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            docApp.Selection.TypeParagraph()
            ' Count includes option 0. Two or more ticked options name the best fit, and a single
            ' ticked option is described as "The proposed works".
            If bestOptionsList.Count > 1 Then
                WriteText(docApp, "The best fit option is ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
                WriteText(docApp, basMain.GetOptionDesc(bestOption), 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
                WriteText(docApp, ". This option has a ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            Else
                WriteText(docApp, "The proposed works have a ", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
            End If

            Dim tempStr As String

            tempStr = ""

            ' The description is built from the level, the chosen option and the two score arrays
            ' filled during best-fit selection. Only level 1 adds the Road Use Hierarchy wording.
            tempStr = tempStr & basMain.Links.AssessmentDescription(showReport.CALNETIX_Level, bestOption, totLOS, fullLOS)
            If showReport.CALNETIX_Level = 1 Then tempStr = tempStr & " likelihood of alignment with the Road Use Hierarchy."


            WriteText(docApp, tempStr, 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            docApp.Selection.Paragraphs.Outdent() ' End text with a small indent.


            lblProgress.Text = "Summary text added."
            lblProgress.Refresh()

            Me.Cursor = Cursors.WaitCursor


            frmOptionSummary.UpdateSize()


            ' The summary graph headings and pictures are centred. Justified alignment is restored
            ' once the graphs are in.
            docApp.Selection.ParagraphFormat.Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter

            ' In post-implementation mode both headings share one line, separated by two tabs, to
            ' sit above the two graphs pasted side by side below.
            If Not radPostImplementation.Checked Then
                WriteText(docApp, "Estimated Change Summary", 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            Else
                WriteText(docApp, "Estimated Change Summary", 10, 1, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
                docApp.Selection.TypeText(vbTab & vbTab)
                WriteText(docApp, "Post-Implementation Change Summary", 10, 1, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            End If


            ' draw base case results for the current project option
            If bestOptionsList.Count > 1 Then
                ' Several options use the total graph in picTotal, and a single option uses
                ' picSummary. Both picture boxes live on the main form and are redrawn at the end
                ' of the report.
                basDraw.Summary(frmMain.picTotal, showReport, True)
                Clipboard.SetDataObject(frmMain.picTotal.Image, False)
            Else
                basDraw.Summary(frmMain.picSummary, showReport, False)
                Clipboard.SetDataObject(frmMain.picSummary.Image, False)
            End If
            docApp.Selection.Paste()

            ' The second graph is drawn with the PostAssessment tool and placed a tab after the
            ' first. The tool is set back to Assessment so the following sections draw the
            ' estimate again.
            If radPostImplementation.Checked Then
                showReport.CurrentTool(False) = Tool.PostAssessment
                docApp.Selection.TypeText(vbTab)

                'draw results
                If bestOptionsList.Count > 1 Then
                    basDraw.Summary(frmMain.picTotal, showReport, True)
                    Clipboard.SetDataObject(frmMain.picTotal.Image, False)
                Else
                    basDraw.Summary(frmMain.picSummary, showReport, False)
                    Clipboard.SetDataObject(frmMain.picSummary.Image, False)
                End If

                docApp.Selection.Paste()
                showReport.CurrentTool(False) = Tool.Assessment
            End If



            lblProgress.Text = "Summary graphs added."
            lblProgress.Refresh()


            ' Ends the graph line before justified text resumes.
            docApp.Selection.TypeParagraph()
            docApp.Selection.ParagraphFormat.Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphJustify

            docApp.Selection.Paragraphs.Indent() ' Start text with a small indent.

            ' The appendix letters are fixed per section and are not shifted when a section is
            ' left out. With only graphs and comments A ticked, the text points to Appendix A and
            ' Appendix E.
            If chbGraphs.Checked Then WriteText(docApp, "Detailed assessment graphs by mode for each option and time period are given in Appendix A.", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            If chbMaps.Checked Then WriteText(docApp, "Detailed assessment maps for each option and time period are given in Appendix B.", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            If chbOperatingGapMap.Checked Then WriteText(docApp, "The Operating Gap maps for each time period are given in Appendix C.", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            If chbRUH.Checked Then WriteText(docApp, "The Road Use Hierarchy around the proposed works is given in Appendix D.", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            ' When comments are combined, every comment set is written into the single Appendix F,
            ' so A and C point to F instead of E and G.
            If chbCommentsA.Checked Then WriteText(docApp, basMain.Project.CommentsAHeader & " and resultant LOS changes for the assessments are given in Appendix " & If(chbCombineComments.Checked, "F", "E") & ".", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            If chbCommentsB.Checked Then WriteText(docApp, basMain.Project.CommentsBHeader & " and resultant LOS changes for the assessments are given in Appendix F.", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            If chbCommentsC.Checked Then WriteText(docApp, basMain.Project.CommentsCHeader & " and resultant LOS changes for the assessments are given in Appendix " & If(chbCombineComments.Checked, "F", "G") & ".", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            docApp.Selection.Paragraphs.Outdent() ' End text with a small indent.

        End If

        ' Assumptions.
        If chbAssumptions.Checked Then

            ' The Assumptions and Conclusions sections write the project text as one indented
            ' paragraph under a numbered heading.
            subheadingno = subheadingno + 1
            WriteText(docApp, subheadingno & ". Assumptions", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            docApp.Selection.Paragraphs.Indent() ' Start text with a small indent.
            WriteText(docApp, basMain.Project.Assumptions, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            docApp.Selection.Paragraphs.Outdent() ' End text with a small indent.

            lblProgress.Text = "Assumptions added."
            lblProgress.Refresh()

        End If

        ' Conclusions.
        If chbConclusions.Checked Then

            subheadingno = subheadingno + 1
            WriteText(docApp, subheadingno & ". Conclusions", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            docApp.Selection.Paragraphs.Indent() ' Start text with a small indent.
            WriteText(docApp, basMain.Project.Conclusions, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
            docApp.Selection.Paragraphs.Outdent() ' End text with a small indent.

            lblProgress.Text = "Conclusion added."
            lblProgress.Refresh()

        End If

        ' Assessment Graphs.
        If chbGraphs.Checked Then

            ' Each appendix begins on a new page.
            docApp.Selection.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            WriteText(docApp, "APPENDIX A: Assessment Graphs", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            ' Counts the graphs placed on the current row. Graphs go two per row: the first is
            ' followed by two tabs and the second by a paragraph break. The count carries across
            ' periods, and at level 1 across options too.
            Dim countit As Integer = 0

            For Each option_no As Integer In bestOptionsList

                ' draw option graphs for each time period for the current project option
                If option_no > 0 Then

                    'load the user selected option
                    showReport.CALNETIX_Option = option_no

                    ' Word's COM interface uses -1 for True. The option name is kept on the same
                    ' page as the graph that follows, and the setting is turned off again so later
                    ' paragraphs do not inherit it.
                    docApp.Selection.ParagraphFormat.KeepWithNext = -1
                    docApp.Selection.TypeParagraph()
                    WriteText(docApp, basMain.GetOptionDesc(option_no), 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                    docApp.Selection.ParagraphFormat.KeepWithNext = 0

                    ' In post-implementation mode each option gets side-by-side headings matching
                    ' the estimate and post graph pairs below.
                    If radPostImplementation.Checked Then
                        WriteText(docApp, "Estimated Change Summary", 10, 1, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
                        docApp.Selection.TypeText(vbTab & vbTab & vbTab)
                        WriteText(docApp, "Post-Implementation Change Summary", 10, 1, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                    End If

                    ' -- cycle through time periods ---
                    For Each i In periodList

                        ' Each reported period is drawn with this option, starting with period 10.
                        showReport.CALNETIX_Period = i
                        Me.Cursor = Cursors.WaitCursor

                        ' Pass 1 draws the estimate. Pass 2 runs only in post-implementation mode
                        ' and draws the post result beside it, so each period yields one or two
                        ' graphs.
                        For j = 1 To 2

                            If j = 2 Then
                                ' draw baseline summary and carry round to second graph if in post-implementation mode
                                If radPostImplementation.Checked Then
                                    showReport.CurrentTool(False) = Tool.PostAssessment
                                Else
                                    Exit For
                                End If
                            End If

                            countit += 1


                            basDraw.Summary(frmMain.picSummary, showReport, False)
                            Clipboard.SetDataObject(frmMain.picSummary.Image, False)
                            docApp.Selection.Paste()

                            ' For example, without post-implementation and with periods 10, 2 and
                            ' 5, the graphs go tab, break, tab. The third graph is left alone on
                            ' its row.
                            If countit = 1 Then
                                docApp.Selection.TypeText(vbTab & vbTab)
                            ElseIf countit = 2 Then
                                docApp.Selection.TypeParagraph()
                                countit = 0
                            End If


                        Next

                        lblProgress.Text = "Assessment graph for " & basMain.GetOptionDesc(option_no) & " in " & basMain.Config.PeriodList(showReport.CALNETIX_Period) & " added."
                        lblProgress.Refresh()
                        ' Puts the tool back after every period, so the PostAssessment setting
                        ' from pass 2 does not reach the next period's first graph.
                        showReport.CurrentTool(False) = Tool.Assessment

                    Next i

                    ' At level 2, an option that ends on an unfinished row gets two paragraph
                    ' breaks and a reset count, so the next option starts on a fresh row.
                    If showReport.CALNETIX_Level > 1 Then
                        If countit > 0 Then
                            docApp.Selection.TypeParagraph()
                            docApp.Selection.TypeParagraph()
                            countit = 0
                        End If
                    End If
                End If


            Next option_no

        End If

        Dim box As Rectangle
        ' Area of the network drawing that is cut out of the 5000 by 5000 canvas and scaled into
        ' each map image.
        box = basDraw.GetNetworkRectangle(100, 100, 100, 100)

        'get best fit rectangle
        Dim maxsize As Integer

        ' The longer side of a map is capped at 3000 pixels and the other side scaled to match.
        ' For example, a 6000 by 3000 area becomes 3000 by 1500, and a 2000 by 1000 area keeps its
        ' size.
        maxsize = 3000

        Dim BestFitRect As Rectangle
        BestFitRect = New Drawing.Rectangle(0, 0, box.Width, box.Height)

        If box.Width > box.Height Then
            If box.Width > maxsize Then
                BestFitRect.Width = maxsize
                BestFitRect.Height = CInt((maxsize * box.Height) / box.Width)
            End If
        Else
            If box.Height > maxsize Then
                BestFitRect.Height = maxsize
                BestFitRect.Width = CInt((maxsize * box.Width) / box.Height)
            End If
        End If

        'get network size for best fit
        Dim img As New Bitmap(BestFitRect.Width, BestFitRect.Height)
        Dim g As Graphics
        ' g draws into img, which is reused for every network map in Appendices B to D.
        g = Graphics.FromImage(img)
        ' High-quality interpolation is used because the canvas area is usually shrunk to fit the
        ' map image.
        g.InterpolationMode = Drawing2D.InterpolationMode.High

        'create display picturebox
        Dim pic As New PictureBox
        pic.BackColor = Color.White
        ' The canvas is a PictureBox that is not placed on any form. basDraw.Main draws the whole
        ' network into its 5000 by 5000 bitmap, and box selects the part that is copied out.
        pic.Width = 5000
        pic.Height = 5000
        pic.Image = New Bitmap(5000, 5000)


        ' Assessment Maps.
        If chbMaps.Checked Then


            ' Maps show the post result in post-implementation mode and the estimate otherwise.
            If radPostImplementation.Checked Then
                showReport.CurrentTool(False) = Tool.PostAssessment
            Else

                showReport.CurrentTool(False) = Tool.Assessment
            End If


            docApp.Selection.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            WriteText(docApp, "APPENDIX B: " & drawtype & " Maps", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            'draw legend
            basDraw.Legend(showReport)
            ' basDraw.Legend draws into the main form's picLegend, whose image is then pasted
            ' above the maps.
            Clipboard.SetDataObject(frmMain.picLegend.Image, False)
            docApp.Selection.Paste()
            docApp.Selection.TypeParagraph()

            For Each option_no As Integer In bestOptionsList

                If option_no > 0 Then


                    'load the user selected option
                    showReport.CALNETIX_Option = option_no

                    ' -- cycle through time periods ---
                    For Each i In periodList

                        showReport.CALNETIX_Period = i
                        Me.Cursor = Cursors.WaitCursor
                        docApp.Selection.ParagraphFormat.KeepWithNext = -1
                        WriteText(docApp, basMain.GetOptionDesc(option_no) & ", " & basMain.Config.PeriodList(showReport.CALNETIX_Period), 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                        docApp.Selection.ParagraphFormat.KeepWithNext = 0


                        Dim bitG As Graphics
                        ' The canvas is cleared to white before each drawing, so no part of the
                        ' previous map remains.
                        bitG = Graphics.FromImage(pic.Image())
                        bitG.Clear(Color.White)
                        bitG.Dispose()
                        ' Draws the network for the current option and period, as set on
                        ' showReport just above.
                        basDraw.Main(pic, showReport)

                        ' copy resized bitmap to g image
                        g.DrawImage(pic.Image, New Rectangle(0, 0, img.Width, img.Height), box, GraphicsUnit.Pixel)

                        ' The same img is placed on the clipboard for every map. It is pasted
                        ' before the next map redraws it, so each pasted picture keeps its own
                        ' content.
                        Clipboard.SetDataObject(img, False)

                        docApp.Selection.Paste()
                        docApp.Selection.TypeParagraph()


                        lblProgress.Text = "Network map for " & basMain.GetOptionDesc(option_no) & " in " & basMain.Config.PeriodList(showReport.CALNETIX_Period) & " added."
                        lblProgress.Refresh()


                    Next i
                End If

            Next option_no

        End If

        ' Operating gap maps.
        If chbOperatingGapMap.Checked And showReport.CALNETIX_Level = 2 Then

            ' The Gaps tool is used for the whole appendix, and the tool is set back to Assessment
            ' after the loop.
            showReport.CurrentTool(False) = Tool.Gaps
            docApp.Selection.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            WriteText(docApp, "APPENDIX C: Operating Gap Maps", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            basDraw.Legend(showReport)
            Clipboard.SetDataObject(frmMain.picLegend.Image, False)
            docApp.Selection.Paste()
            docApp.Selection.TypeParagraph()


            ' Operating gap maps always use option 0, one map for each reported period.
            showReport.CALNETIX_Option = 0

            ' -- cycle through time periods ---
            For Each i In periodList

                showReport.CALNETIX_Period = i
                Me.Cursor = Cursors.WaitCursor
                docApp.Selection.ParagraphFormat.KeepWithNext = -1
                WriteText(docApp, basMain.GetOptionDesc(0) & ", " & basMain.Config.PeriodList(showReport.CALNETIX_Period), 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                docApp.Selection.ParagraphFormat.KeepWithNext = 0

                Dim bitG As Graphics
                bitG = Graphics.FromImage(pic.Image())
                bitG.Clear(Color.White)
                bitG.Dispose()
                basDraw.Main(pic, showReport)

                ' copy resized bitmap to g image
                g.DrawImage(pic.Image, New Rectangle(0, 0, img.Width, img.Height), box, GraphicsUnit.Pixel)

                Clipboard.SetDataObject(img, False)

                docApp.Selection.Paste()
                docApp.Selection.TypeParagraph()


                lblProgress.Text = "Operating gap map for " & basMain.GetOptionDesc(0) & " in " & basMain.Config.PeriodList(showReport.CALNETIX_Period) & " added."
                lblProgress.Refresh()

            Next i

            showReport.CurrentTool(False) = Tool.Assessment

        End If


        ' Network Hierarchy Maps
        If chbRUH.Checked Then


            ' draw road Hierarchy map for the current project option

            Me.Cursor = Cursors.WaitCursor

            docApp.Selection.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            WriteText(docApp, "APPENDIX D: Road Use Hierarchy Map", 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)

            basDraw.Legend(showReport)
            Clipboard.SetDataObject(frmMain.picLegend.Image, False)
            docApp.Selection.Paste()
            docApp.Selection.TypeParagraph()

            'redraw bitmap area
            Dim bitG As Graphics
            bitG = Graphics.FromImage(pic.Image())
            bitG.Clear(Color.White)
            bitG.Dispose()

            ' The hierarchy map uses the Modify tool and is drawn once, with whatever option and
            ' period the earlier sections left set.
            showReport.CurrentTool(False) = Tool.Modify
            basDraw.Main(pic, showReport)

            ' copy resized bitmap to g image
            g.DrawImage(pic.Image, New Rectangle(0, 0, img.Width, img.Height), box, GraphicsUnit.Pixel)

            Clipboard.SetDataObject(img, False)
            docApp.Selection.Paste()
            docApp.Selection.TypeParagraph()

            lblProgress.Text = "Road Use Hierarchy map added."
            lblProgress.Refresh()

        End If

        ' Report Comments.
        g.Dispose()
        img.Dispose()
        pic.Image.Dispose()
        pic.Dispose()
        Me.Cursor = Cursors.WaitCursor
        Dim commentsAdded As Boolean

        'draw the A,B,C comments as appendices E,F,G or in one appendix if combined
        For commentsToProcess As Integer = 1 To 3

            ' Decides whether this pass writes an appendix. With combined comments, one pass
            ' writes everything and the loop exits after its first pass. Without combining, pass
            ' 1, 2 or 3 writes Appendix E, F or G only if the matching box is ticked.
            commentsAdded = False
            'if all the comments are to be combined, only want to process once
            If chbCombineComments.Checked And (chbCommentsA.Checked Or chbCommentsB.Checked Or chbCommentsC.Checked) Then
                commentsAdded = True
            End If
            'if none of the combined comment set is checked then only add once the comment is checked
            If commentsToProcess = 1 And chbCommentsA.Checked Then commentsAdded = True
            If commentsToProcess = 2 And chbCommentsB.Checked Then commentsAdded = True
            If commentsToProcess = 3 And chbCommentsC.Checked Then commentsAdded = True

            If commentsAdded Then

                subheadingno = subheadingno + 1
                docApp.Selection.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)

                Dim commentHeader As String
                commentHeader = ""

                ' The combined header names all three comment headers, even those whose boxes are
                ' unticked.
                If chbCombineComments.Checked Then
                    'if the comments are combined all the text is added to one appendix
                    commentHeader = "APPENDIX F: " & basMain.Project.CommentsAHeader & " and " & basMain.Project.CommentsBHeader & " and " & basMain.Project.CommentsCHeader
                Else

                    Select Case commentsToProcess
                        Case 1
                            commentHeader = "APPENDIX E: " & basMain.Project.CommentsAHeader
                        Case 2
                            commentHeader = "APPENDIX F: " & basMain.Project.CommentsBHeader
                        Case 3
                            commentHeader = "APPENDIX G: " & basMain.Project.CommentsCHeader
                    End Select

                End If

                WriteText(docApp, commentHeader, 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "Heading 3", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                docApp.Selection.Paragraphs.Indent() ' Start text with a small indent.


                ' A new sorted list is made for each appendix. Ordering by the assessment key puts
                ' entries with the same leading key parts next to each other, which the header
                ' printing below depends on.
                Dim totlist As New SortedList(Of String, String())
                Dim myrec As KeyValuePair(Of String, clsAssessment)

                For Each myrec In basMain.Links.SortedAssessmentList
                    Dim a As clsAssessment
                    a = myrec.Value
                    ' Only assessments at the reported level, on a ticked option and in a reported
                    ' period are considered.
                    If a.Level = showReport.CALNETIX_Level Then ' Only deals with presented assessment level 
                        If bestOptionsList.Contains(a.OptionNum) And periodList.Contains(a.Period) Then

                            ' remove change from text so it is not printed twice
                            '---------------------------------------------------

                            Dim changeTxt As String = ""
                            ' Level 2 prefers the base-to-option pair and falls back to LOSChange.
                            ' For example, BaseLOS C, OptionLOS B and Confidence High give
                            ' "Estimated C to B(High)". If neither value is present, the text
                            ' stays empty.
                            Select Case a.Level
                                Case 1
                                    If a.LOSChange.Trim <> "" Then changeTxt = "Estimated " & a.LOSChange & "(" & a.Confidence & ")"
                                Case 2
                                    If a.BaseLOS.Trim <> "" And a.OptionLOS.Trim <> "" Then
                                        changeTxt = "Estimated " & a.BaseLOS & " to " & a.OptionLOS & "(" & a.Confidence & ")"
                                    ElseIf (a.LOSChange.Trim <> "") Then
                                        changeTxt = "Estimated " & a.LOSChange & "(" & a.Confidence & ")"
                                    End If


                            End Select

                            ' Post-implementation text is appended after ":Post ", using the same
                            ' preference order as the estimate.
                            If radPostImplementation.Checked Then
                                Select Case a.Level
                                    Case 1
                                        If a.LOSChange_post.Trim <> "" Then changeTxt = changeTxt & ":Post " & a.LOSChange_post & "(" & a.Confidence_post & ")"
                                    Case 2
                                        If a.LOSChange_post.Trim <> "" And a.LOS_post.Trim <> "" Then
                                            changeTxt = changeTxt & ":Post " & a.LOSChange_post & " to " & a.LOS_post & "(" & a.Confidence_post & ")"
                                        ElseIf (a.LOSChange_post.Trim <> "") Then
                                            changeTxt = changeTxt & ":Post " & a.LOSChange_post & "(" & a.Confidence_post & ")"
                                        End If

                                End Select
                            End If

                            'report only needs to add assessments with comments
                            Dim commentAddedFlag As Boolean = False
                            ' With combined comments an assessment qualifies if any ticked set
                            ' holds a comment for it. Otherwise only the set for the current pass
                            ' counts.
                            If chbCombineComments.Checked Then
                                If chbCommentsA.Checked And a.CommentsA <> "" Then commentAddedFlag = True
                                If chbCommentsB.Checked And a.CommentsB <> "" Then commentAddedFlag = True
                                If chbCommentsC.Checked And a.CommentsC <> "" Then commentAddedFlag = True
                            Else
                                If commentsToProcess = 1 And a.CommentsA <> "" Then commentAddedFlag = True
                                If commentsToProcess = 2 And a.CommentsB <> "" Then commentAddedFlag = True
                                If commentsToProcess = 3 And a.CommentsC <> "" Then commentAddedFlag = True
                            End If

                            'report only includes entries that have not change if chbIncludeAllAssessmentsComments is set to true
                            If (a.IsNoChange) And Not chbIncludeAllAssessmentsComments.Checked Then commentAddedFlag = False
                            'force report to include all entries with a change (used in the list would be nice to unify)
                            If Not (a.IsNoChange) Then commentAddedFlag = True

                            ' After the two overrides above, every assessment with a change is
                            ' listed whether or not it has a comment. A no-change assessment is
                            ' listed only when include-all is ticked and it has a relevant
                            ' comment.
                            If commentAddedFlag Then

                                'mode description followed by the comment lines and the change text
                                Dim value(4) As String
                                ' value holds five slots: 0 the mode text, 1 to 3 the comment text
                                ' (only slot 1 when not combined), and 4 the change line.
                                value(0) = basMain.Config.ModeDesc(a.Mode)


                                If chbCombineComments.Checked Then

                                    value(1) = ""
                                    value(2) = ""
                                    value(3) = ""

                                    If chbCommentsA.Checked And a.CommentsA <> "" Then
                                        value(1) = basMain.Project.CommentsAHeader & ": " & a.CommentsA & ". "
                                    End If

                                    If chbCommentsB.Checked And a.CommentsB <> "" Then
                                        value(2) = basMain.Project.CommentsBHeader & ": " & a.CommentsB & ". "
                                    End If

                                    If chbCommentsC.Checked And a.CommentsC <> "" Then
                                        value(3) = basMain.Project.CommentsCHeader & ": " & a.CommentsC & ". "
                                    End If

                                Else

                                    Select Case commentsToProcess
                                        Case 1
                                            value(1) = "-" & a.CommentsA & ". "
                                        Case 2
                                            value(1) = "-" & a.CommentsB & ". "
                                        Case 3
                                            value(1) = "-" & a.CommentsC & ". "
                                    End Select

                                End If

                                'add change text to the following
                                value(4) = "Change=" & changeTxt
                                ' SortedList.Add throws on a repeated key, so each assessment key
                                ' from SortedAssessmentList may appear only once per appendix.
                                totlist.Add(myrec.Key, value)

                            End If

                        End If


                    End If

                    a = Nothing
                Next

                docApp.Selection.Paragraphs.Outdent()

                Dim currHeader(5) As String
                For Each s As String In currHeader
                    s = ""
                Next

                ' Entries are written in key order. Each entry prints only the key parts that
                ' differ from the previous entry, then its comment block.
                For Each rec As KeyValuePair(Of String, String()) In totlist

                    'Write block to document
                    Dim texts() As String

                    ' The key is split at "|". The last part is never printed as a header, because
                    ' k stops at Count - 2.
                    texts = Strings.Split(rec.Key, "|")

                    docApp.Selection.Font.Bold = 1

                    Dim k As Integer
                    For k = 0 To texts.Count - 2

                        ' Key part 2 is never printed or tracked, so a change in it alone starts
                        ' no new heading.
                        If k <> 2 Then

                            'print if text has changed
                            If texts(k) <> (currHeader(k)) Then

                                'reset parent header to null
                                'if parent header level changes
                                currHeader(k) = texts(k)
                                ' When a key part changes, every deeper stored part is cleared.
                                ' The deeper headings then print again under the new parent even
                                ' if their text repeats.
                                For j = k + 1 To texts.Count - 2
                                    currHeader(j) = ""
                                Next j

                                Dim str As String

                                ' Each level is indented by five spaces per depth; for example,
                                ' part 3 gets 15 spaces. Part 4 writes its spaces separately and
                                ' its text trimmed, so only the text takes the emphasis.
                                str = Space(k * 5) & texts(k)
                                Select Case k
                                    Case 0
                                        WriteText(docApp, str, 12, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                                    Case 1
                                        WriteText(docApp, str, 12, 1, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                                    Case 2
                                    Case 3 'Mode
                                        WriteText(docApp, str, 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                                    Case 4
                                        WriteText(docApp, Space(k * 5), 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)
                                        WriteText(docApp, str.Trim, 10, 1, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                                    Case 5
                                        WriteText(docApp, str, 10, 0, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                                End Select

                                ' The label reports progress each time a new part-3 heading is
                                ' written.
                                If k = 3 Then
                                    lblProgress.Text = commentHeader & " - " & str.Trim & " added."
                                    lblProgress.Refresh()
                                End If


                            End If
                        End If
                    Next

                    ' new indent for table row
                    docApp.Selection.Paragraphs.Indent()
                    ' The three Indent calls push the comment block under its headings, and the
                    ' three Outdent calls after it undo them before the next entry.
                    docApp.Selection.Paragraphs.Indent()
                    docApp.Selection.Paragraphs.Indent()

                    'write table row
                    If chbCombineComments.Checked Then

                        ' The combined layout puts the mode on its own line and then each
                        ' non-empty comment set on its own paragraph.
                        WriteText(docApp, rec.Value(0), 10, 1, 1, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                        For j = 1 To 3
                            If rec.Value(j) <> "" Then WriteText(docApp, rec.Value(j), 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)
                        Next


                    Else

                        ' The separate layout writes the mode and the comment on one line. The
                        ' change line below ends that paragraph.
                        WriteText(docApp, rec.Value(0), 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False) 'mode code bold
                        WriteText(docApp, rec.Value(1), 10, 0, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, False)

                    End If
                    ' The change line is written for every listed entry, even when changeTxt is
                    ' empty, in which case it reads just "Change=".
                    WriteText(docApp, rec.Value(4), 10, 1, 0, Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineSingle, Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone, "", Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft, True)


                    docApp.Selection.Paragraphs.Outdent()
                    docApp.Selection.Paragraphs.Outdent()
                    docApp.Selection.Paragraphs.Outdent()

                Next

            End If
            'if all the comments are concatenated all three comments appendices processed in one
            If chbCombineComments.Checked Then Exit For
        Next commentsToProcess

        'Apparently, sometimes pics are redimensioned if too big for word.
        'If we trap the size ourselves, we can use it if word doesn't.
        'Since word seems to do it but not save the value, we need to trap those and resize them.

        Dim myshape As Microsoft.Office.Interop.Word.InlineShape
        ' Any inline picture taller than 600 points is shrunk by 5 percent in both directions, so
        ' height 700 becomes 665. The shrink is applied once, not repeated until the picture fits.
        For Each myshape In doc.InlineShapes
            If myshape.Height > 600 Then
                myshape.Height = CSng(myshape.Height * 0.95)
                myshape.Width = CSng(myshape.Width * 0.95)
            End If
        Next

        ' Saves under the numbered name chosen at the start. Doc.Close follows, and Word is quit
        ' only after that.
        doc.SaveAs(fileName)
        lblProgress.Text = "Report saved."
        lblProgress.Refresh()
        doc.Close()


        docApp.Quit()
        ' Quitting and releasing the COM object ends the Word process started for this report;
        ' an application that is not a COM object has nothing to release.
        If System.Runtime.InteropServices.Marshal.IsComObject(docApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(docApp)

        Me.Cursor = Cursors.Default

        CurrentOptions.CurrentTool = CurrentOptions.CurrentTool


        ' The report drew into frmMain's pictures with showReport, so the main map, assessment
        ' list, summary graphs and legend are redrawn from CurrentOptions.
        basDraw.Main(frmMain.picMain, basMain.CurrentOptions)

        frmMain.LoadAssessments(True, True)
        basDraw.SummaryTotalGraphs(basMain.CurrentOptions)

        basDraw.Legend(basMain.CurrentOptions)


        ' Tells the user the full path of the saved report. The caller closes the form after this
        ' returns.
        MsgBox("Report file " & fileName & " created", MsgBoxStyle.Information)

        ' Clears the progress text so the label is empty when the form next opens.
        lblProgress.Text = ""

    End Sub


End Class
