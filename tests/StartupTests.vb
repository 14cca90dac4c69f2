Imports CALNETIX

''' <summary>Start-up, saving and opening a project, and the title bar.</summary>
Public Class StartupTests

    ''' <summary>Two major intersections joined by a link, made as the map's add-link tool makes it.</summary>
    Friend Shared Sub MakeSmallNetwork()
        ' The clear means counts taken by callers cover only this network.
        basMain.ClearAll()
        ' Add returns the new intersection's key, which the link calls below need.
        Dim a As String = basMain.Intersections.Add(New Point(2300, 2400), 50)
        Dim b As String = basMain.Intersections.Add(New Point(2700, 2400), 50)
        ' AddTemp starts the link at a and AddConfirm finishes it at b, in that order. CurrentKey
        ' then refers to the new link, which is how the next line finds it to name it.
        basMain.Links.AddTemp(a, basMain.Intersections.Item(a).Location)
        basMain.Links.AddConfirm(b, basMain.Intersections.Item(b).Location)
        basMain.Links.Item(basMain.Links.CurrentKey).ID = "High St"
        ' This clears the current link key once the name is set.
        basMain.Links.CurrentKey(True) = ""
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithItsDefaultsAndMap()
        App.Run(Sub()
                    Assert.True(App.Main.Visible)
                    ' The defaults hold 14 modes.
                    Assert.Equal(14, basMain.Config.MODEList.Count)
                    Assert.NotNull(App.Main.picMain.Image)
                    ' The Modify tool is checked at start-up.
                    Assert.True(App.Main.tlsbtnModify.Checked)
                End Sub)
    End Sub

    <Fact>
    Public Sub SavedProjectOpensWithTheSameNetwork()
        App.Run(Sub()
                    MakeSmallNetwork()
                    basMain.Features.Add(New Point(2500, 2550))
                    basMain.Features.Item(basMain.Features.CurrentKey).graphicfile = "tree.bmp"
                    basMain.Features.Item(basMain.Features.CurrentKey).ID = "Width"
                    Using tree As New Bitmap(12, 8)
                        ' The bitmap is saved into the work folder under the name the feature's
                        ' graphicfile refers to. On reopening, the feature's graphic has its 12 x
                        ' 8 size.
                        tree.Save(Path.Combine(App.WorkFolder, "tree.bmp"), Imaging.ImageFormat.Bmp)
                    End Using
                    ' A Liveability option 1 entry and no option 0: its option 0 copy stays Liveability
                    ' while Operations is shown.
                    basMain.Links.List.Item(0).AddAssessment(New clsAssessment With {.OptionNum = 1, .AssessmentType = 1, .Mode = 0, .Period = 10, .Level = 2, .CommentsA = "Walkable", .BaseLOS = "C"})
                    Dim file As String = Path.Combine(App.WorkFolder, "roundtrip.calnetix")
                    basMain.SaveFile(False, file)
                    ' The check that no links remain shows that the network read back comes from
                    ' the file alone.
                    basMain.ClearAll()
                    Assert.Equal(0, basMain.Links.List.Count)
                    basMain.OpenFile(file)
                    Assert.Equal(New Size(12, 8), basMain.Features.List.Item(0).graphic.Size)
                    Assert.Equal("Width", basMain.Features.List.Item(0).ID)
                    ' The period hide list holds ten periods after opening.
                    Assert.Equal(10, App.Main.clbPeriodHide.Items.Count)
                    Assert.Equal(2, basMain.Intersections.List.Count)
                    Dim lnk As clsLink = basMain.Links.List.Item(0)
                    Assert.Equal("High St", lnk.ID)
                    Assert.Equal(New Point(2700, 2400), lnk.Location2)
                    ' The project name is the file name without its extension:
                    ' "roundtrip.calnetix" gives "roundtrip".
                    Assert.Equal("roundtrip", basMain.Project.FileName)
                    Assert.Equal(1, lnk.AssessmentList.Single(Function(a) a.OptionNum = 0).AssessmentType)
                    ' With Liveability shown, the option's base LOS is not taken from option 0.
                    basMain.CurrentOptions.CALNETIX_Type = 1
                    basMain.SaveFile(False, file)
                    basMain.OpenFile(file)
                    ' The type goes back to Operations only after the save and reopen under
                    ' Liveability, so the check reads what was stored for option 1.
                    basMain.CurrentOptions.CALNETIX_Type = 0
                    Assert.Equal("C", basMain.Links.List.Item(0).AssessmentList.Single(Function(a) a.OptionNum = 1).BaseLOS)
                End Sub)
    End Sub

    <Fact>
    Public Sub TitleShowsVersionStatusAndUndoKeepsTheProjectName()
        App.Run(Sub()
                    MakeSmallNetwork()
                    ' The save gives the project a name before the undo.
                    basMain.SaveFile(False, Path.Combine(App.WorkFolder, "undo.calnetix"))
                    ' The undo entry is added before the third intersection, so undoing removes it
                    ' and leaves 2.
                    basMain.Undos.Add("Add Intersection")
                    basMain.Intersections.Add(New Point(2500, 2600), 50)
                    App.Main.tlsbtnUndo.PerformClick()
                    Assert.Equal(2, basMain.Intersections.List.Count)
                    Assert.Equal("undo", basMain.Project.FileName)
                    ' The title ends with " : undo" after the undo as well.
                    Assert.EndsWith(" : undo", App.Main.Text)
                    Assert.Contains("(version status=", App.Main.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub RenamedOptionShowsInTheOptionList()
        App.Run(Sub()
                    ' Each handler is registered before the click that opens its dialog: the
                    ' project info handler before the Options button, and the rename handler, from
                    ' inside it, before Rename.
                    App.WhenDialogOpens("frmProjectInfo", Sub(info)
                                            App.Find(Of TabControl)(info, "tabProjectInfo").SelectedIndex = 2
                                            Dim list = App.Find(Of ListBox)(info, "lsbOption")
                                            ' Tab 2 holds the option list, and index 2 picks
                                            ' option 2, the entry checked below.
                                            list.SelectedIndex = 2
                                            App.WhenDialogOpens("frmRenameOption", Sub(rename)
                                                                    App.Find(Of TextBox)(rename, "txtOptionName").Text = "Bus lanes"
                                                                    App.Find(Of Button)(rename, "OK_Button").PerformClick()
                                                                End Sub)
                                            App.Find(Of Button)(info, "btnRename").PerformClick()
                                            info.Close()
                                        End Sub)
                    App.Main.tlsbtnOptions.PerformClick()
                    Assert.Equal("Bus lanes", basMain.Project.Options(2))
                    ' The option list text reads "Option  2 - Bus lanes", with two spaces before
                    ' the number.
                    Assert.Equal("Option  2 - Bus lanes", App.Main.tlscboOption.Items(2).ToString())
                End Sub)
    End Sub
End Class
