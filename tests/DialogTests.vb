Imports CALNETIX

''' <summary>The toolbar's dialogs: project information, copy and delete assessments, configuration, help, New.</summary>
Public Class DialogTests

    ''' <summary>
    ''' The small network with level 2 operations assessments of the AM peak on its link, for the
    ''' base case and option 1 ("Widening"): general traffic and bus in direction 0. The link is a
    ''' preferred traffic route and a bus priority route, so the default rules give both modes
    ''' priority 5.
    ''' </summary>
    Friend Shared Sub MakeSmallProject()
        ' Starts from the one-link network, so every assessment added below sits on the first
        ' link, which is where Assessments later reads them back from.
        StartupTests.MakeSmallNetwork()
        basMain.Project.Options(1) = "Widening"
        Dim lnk As clsLink = basMain.Links.List.Item(0)
        ' Route numbers 1 and 6 are what FirstMatchingPriorityRuleWins expects the default rules
        ' to answer with priority 5.
        lnk.PriorityRoutes.Add(1)
        lnk.PriorityRoutes.Add(6)
        ' Two options times two modes (0 and 2) gives four assessments, two per option, which is
        ' the count the copy and delete tests check.
        For opt As Integer = 0 To 1
            For Each mode As Integer In {0, 2}
                Dim a As New clsAssessment
                a.OptionNum = opt
                a.AssessmentType = 0
                a.Level = 2
                a.Period = 0
                a.Mode = mode
                a.LinkDirection = 0
                ' Throughput differs by mode and LOS by option (D for the base case, C for option
                ' 1), so a copied assessment shows which option and mode it came from.
                a.ThruPut = If(mode = 0, "700 veh/h", "15 buses/h")
                a.OptionLOS = If(opt = 0, "D", "C")
                a.Confidence = "M"
                ' The comment spells out its source, e.g. "option 1 mode 2", so a test can tell a
                ' copied comment from a cleared one.
                a.CommentsA = "option " & opt & " mode " & mode
                lnk.AddAssessment(a)
            Next
        Next
        ' Recomputes the derived values, such as OG, before any test reads them;
        ' PeriodWeightingScalesTheOperatingGap calls it again after changing a weighting.
        basMain.Links.UpdateAllAssessments(-1)
    End Sub

    ''' <summary>
    ''' Answers the next message box or input box (shown by Mono as a form without a name) whose
    ''' caption is caption: types typed into its text box, if given, and clicks the button named
    ''' buttonText. The function returned tells whether it has been answered.
    ''' </summary>
    Private Shared Function WhenBoxOpens(ByVal caption As String, ByVal buttonText As String, Optional ByVal typed As String = Nothing) As Func(Of Boolean)
        ' Captured by both the Tick handler and the returned function, so the caller can still
        ' read it after the box has closed; both run on the UI thread.
        Dim answered As Boolean = False
        ' A Windows Forms timer ticks on the UI thread even while a modal box runs its own message
        ' loop, which lets the box be answered while the caller is blocked inside the call that
        ' showed it.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' A name of "" separates message and input boxes from the program's
                               ' own forms, which have names; the caption then picks the box that
                               ' is wanted.
                               Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "" AndAlso f.Text = caption AndAlso f.Visible)
                               If box Is Nothing Then Return
                               ' Stopped and disposed before answering, so each call answers at
                               ' most one box; a second box needs a second WhenBoxOpens, as in
                               ' NewAsksToSaveThenClears.
                               t.Stop()
                               t.Dispose()
                               answered = True
                               ' The text goes in before the click so that the input box returns
                               ' it; First throws, failing the test, when the box has no text box.
                               If typed IsNot Nothing Then box.Controls.OfType(Of TextBox)().First().Text = typed
                               ' Removing "&" drops the mnemonic marker, so a button captioned
                               ' "&Yes" matches "Yes"; First throws if no button matches.
                               box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = buttonText).PerformClick()
                           End Sub
        t.Start()
        ' Read after the action that should raise the box: False means the box never opened.
        Return Function() answered
    End Function

    ''' <summary>
    ''' Orders by Mode so that index 0 is the general traffic assessment (mode 0) and index 1 the
    ''' bus one (mode 2); the tests rely on this, e.g. copied(1) is expected to carry the "mode 2"
    ''' comment.
    ''' </summary>
    Private Shared Function Assessments(ByVal opt As Integer) As List(Of clsAssessment)
        Return basMain.Links.List.Item(0).AssessmentList.Cast(Of clsAssessment)().Where(Function(a) a.OptionNum = opt).OrderBy(Function(a) a.Mode).ToList()
    End Function

    <Fact>
    Public Sub ProjectInformationTypedReachesTheSavedFile()
        App.Run(Sub()
                    MakeSmallProject()
                    ' Registered before the toolbar click, because the click shows the dialog
                    ' modally and only returns once btnClose has closed it.
                    App.WhenDialogOpens("frmProjectInfo", Sub(info)
                                            App.Find(Of TextBox)(info, "txtAssessor").Text = "Sam Lee"
                                            App.Find(Of TextBox)(info, "txtFacilitator").Text = "Jo Smith"
                                            App.Find(Of TextBox)(info, "txtOperator").Text = "Al Brown"
                                            App.Find(Of TextBox)(info, "txtWorkshopLocation").Text = "Town Hall"
                                            App.Find(Of DateTimePicker)(info, "dtpDate").Value = New Date(2024, 3, 5)
                                            App.Find(Of TextBox)(info, "txtAssessorPost").Text = "Pat Post"
                                            App.Find(Of TextBox)(info, "txtFacilitatorPost").Text = "Kim Post"
                                            App.Find(Of TextBox)(info, "txtOperatorPost").Text = "Lee Post"
                                            App.Find(Of TextBox)(info, "txtWorkshopLocationPost").Text = "Depot"
                                            App.Find(Of DateTimePicker)(info, "dtpDatePost").Value = New Date(2025, 6, 7)
                                            App.Find(Of TextBox)(info, "txtMapRef").Text = "M12 C4"
                                            App.Find(Of TextBox)(info, "txtLGA").Text = "Rivertown"
                                            ' The comma here is written to the comma-separated
                                            ' file as [c], as the expected ProposedWorks line
                                            ' shows, so the value stays one field.
                                            App.Find(Of TextBox)(info, "txtProposedWorks").Text = "Bus lane, High St"
                                            App.Find(Of TextBox)(info, "txtAssumptions").Text = "Flows as 2024"
                                            App.Find(Of TextBox)(info, "txtConclusions").Text = "Worth doing"
                                            App.Find(Of TextBox)(info, "txtCommentsAHeader").Text = "Safety"
                                            App.Find(Of Button)(info, "btnClose").PerformClick()
                                        End Sub)
                    App.Main.tlsbtnOptions.PerformClick()
                    Dim file As String = Path.Combine(App.WorkFolder, "info.calnetix")
                    basMain.SaveFile(False, file)
                    Dim lines As String() = IO.File.ReadAllLines(file)
                    ' Each saved line is key, value and a trailing comma; dates are written
                    ' day/month/year.
                    For Each expected In {"Assessor,Sam Lee,", "CALNETIXFacilitator,Jo Smith,", "CALNETIXOperator,Al Brown,",
                                          "WorkshopLocation,Town Hall,", "AssessmentDate,05/03/2024,", "AssessorPost,Pat Post,",
                                          "CALNETIXFacilitatorPost,Kim Post,", "CALNETIXOperatorPost,Lee Post,", "WorkshopLocationPost,Depot,",
                                          "AssessmentDatePost,07/06/2025,", "MapRef,M12 C4,", "LGA,Rivertown,", "ProposedWorks,Bus lane[c] High St,",
                                          "Assumptions,Flows as 2024,", "Conclusions,Worth doing,", "CommentsAHeader,Safety,"}
                        Assert.Contains(expected, lines)
                    Next
                    ' Undo after the dialog sets MapRef back to empty, so the dialog's edits are
                    ' recorded as an undoable change.
                    App.Main.tlsbtnUndo.PerformClick()
                    Assert.Equal("", basMain.Project.MapRef)
                End Sub)
    End Sub

    <Fact>
    Public Sub CopyAssessmentsFillsAnUnnamedOptionAndNamesIt()
        App.Run(Sub()
                    MakeSmallProject()
                    ' Source index 1 is option 1 ("Widening") and target index 2 is option 2,
                    ' which has no name and no assessments yet.
                    App.WhenDialogOpens("frmCopyAssessments", Sub(copy)
                                            App.Find(Of ListBox)(copy, "lsbOptionSource").SelectedIndex = 1
                                            App.Find(Of ListBox)(copy, "lsbOptionTarget").SelectedIndex = 2
                                            App.Find(Of RadioButton)(copy, "radSourceLevel2").Checked = True
                                            Dim periods = App.Find(Of CheckedListBox)(copy, "clbPeriodsSource")
                                            periods.SelectedIndex = 0
                                            periods.SetItemChecked(0, True)
                                            ' Started inside the dialog handler, so its timer only
                                            ' runs once the copy dialog is up and catches the
                                            ' confirmation that OK raises.
                                            WhenBoxOpens("CALNETIX", "Yes")
                                            App.Find(Of Button)(copy, "OK_Button").PerformClick()
                                        End Sub)
                    App.Main.tlsbtnCopyAssessments.PerformClick()
                    Dim copied = Assessments(2)
                    Assert.Equal(2, copied.Count)
                    ' Both copies carry option 1's LOS C and its throughputs, in mode order.
                    Assert.Equal({"C", "C"}, copied.Select(Function(a) a.OptionLOS))
                    Assert.Equal({"700 veh/h", "15 buses/h"}, copied.Select(Function(a) a.ThruPut))
                    Assert.Equal("option 1 mode 2", copied(1).CommentsA)
                    Assert.Equal("Widening", basMain.Project.Options(2))
                    ' The option list shows the number after two spaces, then the name taken over
                    ' from the source option.
                    Assert.Equal("Option  2 - Widening", App.Main.tlscboOption.Items(2).ToString())
                End Sub)
    End Sub

    <Fact>
    Public Sub CopyIntoLevelOneLandsInPeriod10AndTakesOnlyComments()
        App.Run(Sub()
                    MakeSmallProject()
                    App.WhenDialogOpens("frmCopyAssessments", Sub(copy)
                                            App.Find(Of ListBox)(copy, "lsbOptionSource").SelectedIndex = 1
                                            ' Source and target are the same option here; only the
                                            ' level differs.
                                            App.Find(Of ListBox)(copy, "lsbOptionTarget").SelectedIndex = 1
                                            App.Find(Of RadioButton)(copy, "radSourceLevel2").Checked = True
                                            App.Find(Of RadioButton)(copy, "radTargetLevel1").Checked = True
                                            Dim source = App.Find(Of CheckedListBox)(copy, "clbPeriodsSource")
                                            source.SelectedIndex = 0
                                            source.SetItemChecked(0, True)
                                            App.Find(Of CheckedListBox)(copy, "clbPeriodsTarget").SelectedIndex = 2
                                            WhenBoxOpens("CALNETIX", "Yes")
                                            App.Find(Of Button)(copy, "OK_Button").PerformClick()
                                        End Sub)
                    App.Main.tlsbtnCopyAssessments.PerformClick()
                    ' Filtering on level 1 is needed because option 1 still holds its two level 2
                    ' originals.
                    Dim copied = Assessments(1).Where(Function(a) a.Level = 1).ToList()
                    Assert.Equal(2, copied.Count)
                    Assert.All(copied, Sub(a) Assert.Equal(10, a.Period))
                    ' Trimmed because an empty value may be held padded with spaces; only the
                    ' comments are expected to come across.
                    Assert.All(copied, Sub(a) Assert.Equal("", a.OptionLOS.Trim()))
                    Assert.All(copied, Sub(a) Assert.Equal("", a.LOSChange.Trim()))
                    Assert.Equal("option 1 mode 0", copied(0).CommentsA)
                End Sub)
    End Sub

    ''' <summary>
    ''' Deletes option 1's Operations assessments for the first period at one level through the
    ''' Delete Assessments dialog, leaving the data boxes named in kept unchecked.
    ''' </summary>
    Private Shared Sub DeleteOption1(ByVal level As Integer, ParamArray kept() As String)
        ' Ticks the first assessment type and period and option index 1, and exactly one of the
        ' two level boxes, so the other level is left alone.
        App.WhenDialogOpens("frmDeleteAssessments", Sub(del)
                                App.Find(Of CheckedListBox)(del, "clbAssessTypes").SetItemChecked(0, True)
                                App.Find(Of CheckedListBox)(del, "clbOptions").SetItemChecked(1, True)
                                App.Find(Of CheckBox)(del, "chbLevel1").Checked = (level = 1)
                                App.Find(Of CheckBox)(del, "chbLevel2").Checked = (level = 2)
                                App.Find(Of CheckedListBox)(del, "clbPeriods").SetItemChecked(0, True)
                                ' Each box named in kept is unchecked so that its data survives;
                                ' the boxes not named keep whatever the dialog set them to.
                                For Each box In kept
                                    App.Find(Of CheckBox)(del, box).Checked = False
                                Next
                                ' Started inside the handler so it catches the confirmation raised
                                ' by OK.
                                WhenBoxOpens("CALNETIX", "Yes")
                                App.Find(Of Button)(del, "OK_Button").PerformClick()
                            End Sub)
        App.Main.tlsbtnDeleteAssessments.PerformClick()
    End Sub

    <Fact>
    Public Sub DeleteAssessmentsRemovesAnOptionAndItsName()
        App.Run(Sub()
                    MakeSmallProject()
                    ' With no boxes kept, option 1's level 2 assessments go completely.
                    DeleteOption1(2)
                    Assert.Empty(Assessments(1))
                    Assert.Equal(2, Assessments(0).Count)
                    Assert.Equal("", basMain.Project.Options(1))
                    ' With the name cleared, the option list shows only the number and the
                    ' separator.
                    Assert.Equal("Option  1 - ", App.Main.tlscboOption.Items(1).ToString())
                End Sub)
    End Sub

    <Fact>
    Public Sub DeletingSomeDataKeepsTheAssessmentsAndTheOptionName()
        App.Run(Sub()
                    MakeSmallProject()
                    ' Keeping throughput, LOS and both assessment boxes leaves only the comments
                    ' cleared, so the assessments and the option name stay.
                    DeleteOption1(2, "chbThruput", "chbLOS", "chbAssessment", "chbAssessmentPost")
                    Dim left = Assessments(1)
                    Assert.Equal(2, left.Count)
                    Assert.All(left, Sub(a) Assert.Equal("", a.CommentsA))
                    Assert.All(left, Sub(a) Assert.Equal("C", a.OptionLOS))
                    Assert.Equal("Widening", basMain.Project.Options(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAtALevelTheOptionHasNoneAtKeepsItsName()
        App.Run(Sub()
                    MakeSmallProject()
                    ' Option 1 has assessments only at level 2, so deleting at level 1 removes
                    ' nothing and the name is kept.
                    DeleteOption1(1)
                    Assert.Equal(2, Assessments(1).Count)
                    Assert.Equal("Widening", basMain.Project.Options(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub WrongPasswordKeepsTheProtectedTabsClosed()
        App.Run(Sub()
                    ' Starts at -1 so the assertion fails if the dialog handler never ran.
                    Dim shownTab As Integer = -1
                    Dim asked, refused As Func(Of Boolean)
                    App.WhenDialogOpens("frmConfig", Sub(config)
                                            ' Both watchers start once the configuration dialog is
                                            ' up: selecting the protected tab asks for the
                                            ' password, and a wrong one brings up a refusal box.
                                            asked = WhenBoxOpens("Configuration Tools", "OK", "not-the-password")
                                            refused = WhenBoxOpens("CALNETIX", "OK")
                                            Dim tabs = App.Find(Of TabControl)(config, "tabTools")
                                            tabs.SelectedIndex = 2
                                            ' Read after the refusal has been answered, when the
                                            ' selection has gone back to tab 0.
                                            shownTab = tabs.SelectedIndex
                                            App.Find(Of Button)(config, "btnClose").PerformClick()
                                        End Sub)
                    App.Main.tlsbtnConfig.PerformClick()
                    ' And, not AndAlso, so both functions are called; both boxes must have opened.
                    Assert.True(asked() And refused())
                    Assert.Equal(0, shownTab)
                End Sub)
    End Sub

    <Fact>
    Public Sub ProjectKeepsItsChangeValuesAndTheAuditTabListsThem()
        App.Run(Sub()
                    MakeSmallProject()
                    ' Set to 1.6, the value reads back as 1.67, and GetChangeValue for "M-" at
                    ' level 2 gives its negative.
                    basMain.Config.ChangeValueLevel2(1) = 1.6F
                    Assert.Equal(1.67F, basMain.Config.ChangeValueLevel2(1))
                    Assert.Equal(-1.67F, basMain.Links.GetChangeValue(2, "M-"))
                    Dim file As String = Path.Combine(App.WorkFolder, "change.calnetix")
                    ' Saving and reopening must keep the changed value rather than reload the
                    ' default.
                    basMain.SaveFile(False, file)
                    basMain.OpenFile(file)
                    Assert.Equal(1.67F, basMain.Config.ChangeValueLevel2(1))
                    Dim audit As New List(Of String)
                    App.WhenDialogOpens("frmConfig", Sub(config)
                                            audit.AddRange(App.Find(Of ListBox)(config, "lsbAudit").Items.Cast(Of String)())
                                            App.Find(Of Button)(config, "btnClose").PerformClick()
                                        End Sub)
                    App.Main.tlsbtnConfig.PerformClick()
                    ' The audit list names only the setting that was changed.
                    Assert.Equal({"ChangeValueLevel2"}, audit)
                End Sub)
    End Sub

    <Fact>
    Public Sub PeriodWeightingScalesTheOperatingGap()
        App.Run(Sub()
                    MakeSmallProject()
                    Dim baseCase As clsAssessment = Assessments(0)(0)
                    ' Taken before the weighting changes; it must be positive, or doubling it
                    ' would show nothing.
                    Dim gap As Single = baseCase.OG
                    Assert.True(gap > 0)
                    basMain.Config.PeriodWeighting(0) = 2
                    basMain.Links.UpdateAllAssessments(-1)
                    ' Weighting the first period by 2 and recomputing doubles OG, compared to
                    ' three decimals.
                    Assert.Equal(2 * gap, baseCase.OG, 3)
                End Sub)
    End Sub

    <Fact>
    Public Sub FirstMatchingPriorityRuleWins()
        App.Run(Sub()
                    MakeSmallProject()
                    Dim key As String = basMain.Links.List.Item(0).Key
                    ' A function, so each assertion below recomputes the priority after the rules
                    ' change.
                    Dim rp = Function() basMain.Links.GetLinkRP(key, 2, 0, 0, 0, basMain.CurrentOptions, False)
                    Assert.Equal(5, rp())
                    Dim rule As New clsPriorityRule With {.Level = 2, .Mode = 0, .Priority = 2, .PriorityRoute = 1}
                    ' Inserted at index 0, ahead of the default rules, so the first rule that
                    ' matches now gives priority 2.
                    basMain.Config.PriorityRules.Insert(0, rule)
                    Assert.Equal(2, rp())
                    ' A period list that leaves out the queried period stops the rule matching, so
                    ' the default 5 comes back.
                    rule.Periods.Add(1)
                    Assert.Equal(5, rp())
                    rule.Periods.Clear()
                    ' A rule that needs place 3 does not match while the link lacks that place;
                    ' once the link has it, priority 2 returns.
                    rule.Places.Add(3)
                    Assert.Equal(5, rp())
                    basMain.Links.List.Item(0).Places.Add(3)
                    Assert.Equal(2, rp())
                End Sub)
    End Sub

    <Fact>
    Public Sub HelpListsTheTopicsAndSearchNarrowsThem()
        App.Run(Sub()
                    Dim sections, found As New List(Of String)
                    Dim text As String = ""
                    App.WhenDialogOpens("frmHelp", Sub(help)
                                            sections.AddRange(App.Find(Of ListBox)(help, "lsbHelpSections").Items.Cast(Of String)())
                                            App.Find(Of TextBox)(help, "txtSearch").Text = "Rename"
                                            App.Find(Of Button)(help, "btnSearch").PerformClick()
                                            found.AddRange(App.Find(Of ListBox)(help, "lsbHelpTopics").Items.Cast(Of String)())
                                            text = App.Find(Of RichTextBox)(help, "richtxtHelp").Text
                                            help.Close()
                                        End Sub)
                    App.Main.tlsbtnHelp.PerformClick()
                    ' The sections in their listed order.
                    Assert.Equal({"Getting started", "Toolbar", "Views", "Map", "Side tabs", "Dialogs", "Report", "New network"}, sections)
                    ' Searching "Rename" narrows the topics to one, and the help text shown is
                    ' that topic's.
                    Assert.Equal({"Project Info"}, found)
                    Assert.Contains("press Rename to name it", text)
                End Sub)
    End Sub

    <Fact>
    Public Sub NewAsksToSaveThenClears()
        App.Run(Sub()
                    MakeSmallProject()
                    ' Saved first so that the project has a file name, which New is later checked
                    ' to clear.
                    basMain.SaveFile(False, Path.Combine(App.WorkFolder, "before-new.calnetix"))
                    ' Yes to saving, then Cancel in the save dialog, keeps the project.
                    Dim saving = WhenBoxOpens("CALNETIX", "Yes")
                    ' Registered along with the Yes watcher; each timer answers one box, the save
                    ' prompt and then the Save As dialog.
                    Dim cancelled = WhenBoxOpens("Save As", "Cancel")
                    App.Main.tlsbtnNew.PerformClick()
                    Assert.True(saving() And cancelled())
                    ' Cancelling the save stops New, so the link is still there.
                    Assert.Equal(1, basMain.Links.List.Count)
                    ' Answering No discards the project without saving, and New goes on to clear
                    ' everything.
                    Dim asked = WhenBoxOpens("CALNETIX", "No")
                    App.Main.tlsbtnNew.PerformClick()
                    Assert.True(asked())
                    Assert.Equal(0, basMain.Links.List.Count)
                    Assert.Equal(0, basMain.Intersections.List.Count)
                    Assert.Equal("", basMain.Project.FileName)
                    ' A project fresh from New counts as unchanged.
                    Assert.False(basMain.DataHasChanged)
                End Sub)
    End Sub
End Class
