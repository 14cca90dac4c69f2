Imports CALNETIX

''' <summary>
''' The views (Gaps, Assessment, Post-implementation, Table, Thruput), the options summary and the
''' controls they follow, driven through the toolbar, the map and the assessment table.
''' </summary>
Public Class ViewTests

    ''' <summary>
    ''' Runs steps on the two-intersection network made a Preferred Traffic Route and a Bus
    ''' Priority Route (route types 1 and 6), its label point halfway as the add-link click puts
    ''' it; each test then returns to the Modify view.
    ''' </summary>
    Private Shared Sub Run(ByVal steps As Action)
        ' The Finally runs even when the steps fail. The main window is then returned to the
        ' Operations type and the Modify view whatever view a test left it in.
        App.Run(Sub()
                    Try
                        StartupTests.MakeSmallNetwork()
                        With basMain.Links.List.Item(0)
                            .PriorityRoutes.Add(1)
                            .PriorityRoutes.Add(6)
                            ' The label point is the integer midpoint: (2300 + 2700) \ 2 = 2500,
                            ' with Y 2400.
                            .Location = New Point((.Location1.X + .Location2.X) \ 2, (.Location1.Y + .Location2.Y) \ 2)
                        End With
                        steps()
                    Finally
                        If basMain.CurrentOptions.CALNETIX_Type <> 0 Then App.Main.tlsbtnOperations.PerformClick()
                        App.Main.tlsbtnModify.PerformClick()
                    End Try
                End Sub)
    End Sub

    ''' <summary>A left click on the map at the approach handle of the link's direction.</summary>
    Private Shared Sub ClickApproach(ByVal dir As Integer)
        Dim l As clsLink = basMain.Links.List.Item(0)
        ' Direction 0 uses the west end, Location1; direction 1 uses the east end, Location2
        ' (2700, 2400).
        Dim e As Point = If(dir = 0, l.Location1, l.Location2)
        Dim tl As Point = basMain.CurrentOptions.TopLeft
        ' The handle is halfway between that end and the label point, shifted by the view's
        ' TopLeft into picture coordinates. For direction 1 that is ((2700 + 2500) \ 2, 2400) =
        ' (2600, 2400) less TopLeft.
        App.Mouse(App.Main.picMain, "MouseClick", MouseButtons.Left, (e.X + l.Location.X) \ 2 - tl.X, (e.Y + l.Location.Y) \ 2 - tl.Y)
    End Sub

    ''' <summary>Picks a value in a cell of the assessment table, as choosing from its list does.</summary>
    Private Shared Sub Edit(ByVal column As String, ByVal row As Integer, ByVal value As String)
        ' The cell is made current before its value is set, so the edit lands on the current cell.
        App.Main.dgvEdit.CurrentCell = App.Main.dgvEdit(column, row)
        App.Main.dgvEdit(column, row).Value = value
    End Sub

    Private Shared Function Cell(ByVal column As String, ByVal row As Integer) As Single
        ' The cell value is converted with CSng. Callers compare it to two decimal places.
        Return CSng(App.Main.dgvEdit(column, row).Value)
    End Function

    ''' <summary>Base case of the east approach: general traffic at LOS E, buses at LOS D.</summary>
    Private Shared Sub EnterBaseCase()
        App.Main.tlsbtnGaps.PerformClick()
        ' Rows 0 and 2 of the table are the general traffic row and the bus row.
        ClickApproach(1)
        Edit("ThruPut", 0, "700 veh/h")
        Edit("OptionLOS", 0, "E")
        Edit("ThruPut", 2, "15 buses/h")
        Edit("OptionLOS", 2, "D")
    End Sub

    ''' <summary>Option 1's estimate on the same approach: general traffic at LOS D, confidence high.</summary>
    Private Shared Sub EnterOptionEstimate()
        ' The option estimate is scored against the base case, so the base case is entered first.
        EnterBaseCase()
        App.Main.tlsbtnAssessment.PerformClick()
        ClickApproach(1)
        Edit("OptionLOS", 0, "D")
        Edit("Confidence", 0, "H")
    End Sub

    ''' <summary>
    ''' Every pixel is read with GetPixel and compared as ARGB, so alpha must match as well. The
    ''' scan returns on the first match and otherwise covers width x height pixels.
    ''' </summary>
    Private Shared Function HasColour(ByVal pic As PictureBox, ByVal colour As Color) As Boolean
        Dim bmp As Bitmap = CType(pic.Image, Bitmap)
        For x As Integer = 0 To bmp.Width - 1
            For y As Integer = 0 To bmp.Height - 1
                If bmp.GetPixel(x, y).ToArgb() = colour.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub GapsViewShowsTheBaseCaseGapsOfTheClickedApproach()
        Run(Sub()
                EnterBaseCase()
                Assert.True(App.Main.tlsbtnGaps.Checked)
                Assert.Equal(1, basMain.Links.Direction)
                Assert.Equal("Base LOS", App.Main.dgvEdit.Columns("OptionLOS").HeaderText)
                Assert.Equal(6.3F, Cell("OG", 0), 2)
                Assert.Equal(3.5F, Cell("OG", 2), 2)
                ' The gap scale of the legend starts at green.
                Assert.True(HasColour(App.Main.picLegend, Color.ForestGreen))
                ' All periods: the map and graphs sum the periods, the table has nothing to edit.
                App.Main.tlscboPeriod.SelectedIndex = App.Main.tlscboPeriod.Items.Count - 1
                Assert.Equal(10, basMain.CurrentOptions.CALNETIX_Period)
                Assert.False(App.Main.dgvEdit.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AssessmentViewScoresTheOptionAgainstTheBaseCase()
        Run(Sub()
                EnterOptionEstimate()
                ' The Assessment view moves to option 1.
                Assert.Equal(1, basMain.CurrentOptions.CALNETIX_Option)
                Assert.Equal("E", App.Main.dgvEdit("BaseLOS", 0).Value)
                ' Going from base LOS E to option LOS D with high confidence gives "M+", with a
                ' worst score of 0.94 and a best of 1.86.
                Assert.Equal("M+", App.Main.dgvEdit("Change", 0).Value)
                Assert.Equal(0.94F, Cell("Worst", 0), 2)
                Assert.Equal(1.86F, Cell("Best", 0), 2)
            End Sub)
    End Sub

    <Fact>
    Public Sub PostImplementationViewKeepsTheEstimate()
        Run(Sub()
                EnterOptionEstimate()
                App.Main.tlsbtnPostAssessment.PerformClick()
                ClickApproach(1)
                Edit("LOSPost", 0, "C")
                Edit("ConfidencePost", 0, "H")
                ' A post-implementation LOS of C with high confidence gives "H+" and a worst score
                ' of 2.34.
                Assert.Equal("H+", App.Main.dgvEdit("ChangePost", 0).Value)
                Assert.Equal(2.34F, Cell("WorstPost", 0), 2)
                App.Main.tlsbtnAssessment.PerformClick()
                ClickApproach(1)
                ' Back in the Assessment view, the option estimate still scores 0.94 and 1.86, so
                ' the post values are kept apart from it.
                Assert.Equal(0.94F, Cell("Worst", 0), 2)
                Assert.Equal(1.86F, Cell("Best", 0), 2)
            End Sub)
    End Sub

    <Fact>
    Public Sub LevelOneTakesTheImpactForAllPeriods()
        Run(Sub()
                App.Main.tlsbtnAssessment.PerformClick()
                App.Main.tlsbtnLevel1.PerformClick()
                ClickApproach(1)
                Edit("Impact", 0, "Negative")
                Edit("Confidence", 0, "H")
                ' Level 1 forces period 10, all periods, and hides the LOS column.
                Assert.Equal(10, basMain.CurrentOptions.CALNETIX_Period)
                Assert.False(App.Main.dgvEdit.Columns("OptionLOS").Visible)
                ' A negative impact with high confidence scores -2.5 worst and -1.5 best.
                Assert.Equal(-2.5F, Cell("Worst", 0), 2)
                Assert.Equal(-1.5F, Cell("Best", 0), 2)
                ' The level is restored here because Run's Finally resets only the type and the
                ' view.
                App.Main.tlsbtnLevel2.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub TableViewListsTheIntersectionsWithSubTotalAndTotal()
        Run(Sub()
                EnterBaseCase()
                App.Main.tlsbtnTableView.PerformClick()
                Dim rows = App.Main.dgvEdit.Rows
                ' Two rows come first, then the sub-total and the total.
                Assert.Equal(4, rows.Count)
                Assert.Equal("Intersection sub-total", rows(2).Cells(2).Value)
                Assert.Equal("Total", rows(3).Cells(2).Value)
                ' The total OG is the sum of the gaps view's two cells: 6.3 + 3.5 = 9.8.
                Assert.Equal(9.8F, Cell("OG", 3), 2)
                ' The next-page button lies within the panel's client height. With a single page,
                ' it is disabled.
                Assert.InRange(App.Main.btnNextPage.Bottom, App.Main.btnNextPage.Height, App.Main.spcMain.Panel2.ClientSize.Height)
                Assert.False(App.Main.btnNextPage.Enabled)
                ' The base case table is graphed and keyed as operating gaps.
                Assert.True(HasColour(App.Main.picLegend, Color.ForestGreen))
            End Sub)
    End Sub

    <Fact>
    Public Sub TableViewPagesAtAnIntersectionAfter500Rows()
        Run(Sub()
                ' A chain of 41 more links, then 3 more; with blank rows shown each inner intersection has 12.
                Dim previous As String = basMain.Intersections.List.Item(1).Key
                Dim addLinks = Sub(count As Integer)
                                   For i As Integer = 1 To count
                                       ' Each new intersection goes 40 further east per existing
                                       ' link. With one link, the first lands at 2700 + 40 = 2740.
                                       Dim nextKey As String = basMain.Intersections.Add(New Point(2700 + basMain.Links.List.Count * 40, 2400), 35)
                                       basMain.Links.AddTemp(previous, basMain.Intersections.Item(previous).Location)
                                       basMain.Links.AddConfirm(nextKey, basMain.Intersections.Item(nextKey).Location)
                                       previous = nextKey
                                   Next
                                   ' The current link key is cleared once a batch is added.
                                   basMain.Links.CurrentKey(True) = ""
                               End Sub
                addLinks(41)
                App.Main.tabLegendDisplay.SelectedTab = App.Main.tabEdit
                ' Blank rows are shown so the row count grows with each intersection. The checkbox
                ' and the tab are restored in the Finally.
                App.Main.chbHideBlankAssessments.Checked = False
                Try
                    App.Main.tlsbtnTableView.PerformClick()
                    Dim rows = App.Main.dgvEdit.Rows
                    ' The last intersection takes the count past 500: there is no later page.
                    Assert.Equal("Total", rows(rows.Count - 1).Cells(2).Value)
                    Assert.False(App.Main.btnNextPage.Enabled)
                    addLinks(3)
                    ' rows is the grid's own row collection, so after this click it holds the new
                    ' first page.
                    App.Main.tlsbtnTableView.PerformClick()
                    Assert.True(App.Main.btnNextPage.Enabled)
                    ' Three more links push the table over 500 rows. The first page then stops at
                    ' an intersection without the total, and the total moves to the next page.
                    Assert.NotEqual("Total", rows(rows.Count - 1).Cells(2).Value)
                    App.Main.btnNextPage.PerformClick()
                    Assert.Equal("Total", rows(rows.Count - 1).Cells(2).Value)
                    Assert.False(App.Main.btnNextPage.Enabled)
                    Assert.True(App.Main.btnPrevPage.Enabled)
                Finally
                    App.Main.chbHideBlankAssessments.Checked = True
                    App.Main.tabLegendDisplay.SelectedIndex = 0
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ThruputViewCountsEveryModeOfEveryLink()
        Run(Sub()
                Dim a As String = basMain.Intersections.List.Item(1).Key
                Dim c As String = basMain.Intersections.Add(New Point(2700, 2700), 35)
                ' A second link is added from the east intersection north to (2700, 2700).
                basMain.Links.AddTemp(a, basMain.Intersections.Item(a).Location)
                basMain.Links.AddConfirm(c, basMain.Intersections.Item(c).Location)
                basMain.Links.CurrentKey(True) = ""
                EnterBaseCase()
                App.Main.tlsbtnThruputView.PerformClick()
                Assert.Equal(2, basMain.CurrentOptions.CALNETIX_Level)
                ' The second link's only assessment is of a mode the first link has none of.
                Dim second As New clsAssessment With {.LinkDirection = 0, .Level = 2, .Mode = 3}
                second.ThruPut = "250 bikes/h"
                basMain.Links.List.Item(1).AddAssessment(second)
                ' A clone is used so setting mode 6 does not change the options shown. The last
                ' check shows that GetPersonThruput leaves the clone's mode as set.
                Dim o As clsOptions = basMain.CurrentOptions.Clone()
                o.CALNETIX_Mode = 6
                ' 700 veh/h × 1.2 + 15 buses/h × 40 + 250 bikes/h × 1
                Assert.Equal(1690, basMain.Links.GetPersonThruput("", o))
                Assert.Equal(6, o.CALNETIX_Mode)
            End Sub)
    End Sub

    <Fact>
    Public Sub OptionsSummaryDrawsTheUsedOptionsForThePeriodAndAllPeriods()
        Run(Sub()
                EnterOptionEstimate()
                Dim heights As Integer() = Nothing
                App.WhenDialogOpens("frmOptionSummary", Sub(f)
                                                            heights = {App.Find(Of PictureBox)(f, "picSummary").Image.Height, App.Find(Of PictureBox)(f, "picTotal").Image.Height}
                                                            f.Close()
                                                        End Sub)
                App.Main.tlsbtnOptionsSummary.PerformClick()
                ' One row for option 1, four for the title, header and scale.
                Assert.Equal({5 * 19, 5 * 19}, heights)
            End Sub)
    End Sub

    <Fact>
    Public Sub ViewsAndOptionControlsKeepLevelAndOptionRules()
        Run(Sub()
                App.Main.tlsbtnAssessment.PerformClick()
                App.Main.tlsbtnLevel1.PerformClick()
                ' Level 1 from option 0 moves to option 1.
                Assert.Equal(1, basMain.CurrentOptions.CALNETIX_Option)
                App.Main.tlsbtnGaps.PerformClick()
                ' The Gaps view returns to level 2 and option 0.
                Assert.Equal(2, basMain.CurrentOptions.CALNETIX_Level)
                Assert.Equal(0, basMain.CurrentOptions.CALNETIX_Option)
                App.Main.tlscboOption.SelectedIndex = 3
                ' Choosing option 3 switches to the Assessment tool, and choosing option 0
                ' switches back to Gaps.
                Assert.Equal(Tool.Assessment, basMain.CurrentOptions.CurrentTool)
                App.Main.tlscboOption.SelectedIndex = 0
                Assert.Equal(Tool.Gaps, basMain.CurrentOptions.CurrentTool)
                App.Main.tlsbtnLevel1.PerformClick()
                Assert.Equal(Tool.Assessment, basMain.CurrentOptions.CurrentTool)
                Assert.Equal(1, basMain.CurrentOptions.CALNETIX_Option)
                ' The Thruput view forces level 2 and unchecks Assessment.
                App.Main.tlsbtnThruputView.PerformClick()
                Assert.Equal(2, basMain.CurrentOptions.CALNETIX_Level)
                Assert.True(App.Main.tlsbtnThruputView.Checked)
                Assert.False(App.Main.tlsbtnAssessment.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub WeightingsAndDisplayTabsChangeScoresAndMap()
        Run(Sub()
                EnterOptionEstimate()
                App.Main.tabLegendDisplay.SelectedTab = App.Main.tabWeightings
                App.Main.chbIncludeREF.Checked = False
                ' Leaving REF out raises the worst score from 0.94 to 1.34.
                Assert.Equal(1.34F, Cell("Worst", 0), 2)
                App.Main.chbIncludeREF.Checked = True
                Assert.Equal(0.94F, Cell("Worst", 0), 2)
                ' Map images are compared as base64 PNG text taken before and after summing modes.
                Dim before As String = Png(App.Main.picMain.Image)
                App.Main.tabLegendDisplay.SelectedTab = App.Main.tabDisplay
                App.Main.chbSumModes.Checked = True
                Dim summed As String = Png(App.Main.picMain.Image)
                App.Main.chbSumModes.Checked = False
                App.Main.tabLegendDisplay.SelectedIndex = 0
                Assert.NotEqual(before, summed)
            End Sub)
    End Sub

    <Fact>
    Public Sub LiveabilityTypeListsItsOwnModes()
        Run(Sub()
                App.Main.tlsbtnAssessment.PerformClick()
                App.Main.tlsbtnLiveability.PerformClick()
                ClickApproach(1)
                ' Liveability's first row header is ModeDesc(0, 1); Operations uses ModeDesc(0,
                ' 0).
                Assert.Equal(basMain.Config.ModeDesc(0, 1), App.Main.dgvEdit.Rows(0).HeaderCell.Value)
                Assert.False(App.Main.tlsbtnThruputView.Enabled)
                Assert.False(App.Main.dgvEdit.Columns("ThruPut").Visible)
                ' Its assessments are kept apart from operations ones whose numbers run together alike.
                Dim lnk As clsLink = basMain.Links.List.Item(0)
                lnk.AddAssessment(New clsAssessment With {.OptionNum = 1, .AssessmentType = 1, .Mode = 0, .Period = 10, .Level = 2})
                ' Option, type, mode and period joined in the order set here give "1"+"1"+"0"+"10"
                ' and "11"+"0"+"1"+"0", both "11010". The count of 2 shows both entries are kept.
                lnk.AddAssessment(New clsAssessment With {.OptionNum = 11, .AssessmentType = 0, .Mode = 1, .Period = 0, .Level = 2})
                Assert.Equal(2, lnk.AssessmentList.Count)
            End Sub)
    End Sub

    Private Shared Function Png(ByVal img As Image) As String
        ' The stream is disposed once the PNG bytes have been encoded as base64 text for
        ' comparison.
        Using m As New MemoryStream()
            img.Save(m, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(m.ToArray())
        End Using
    End Function
End Class
