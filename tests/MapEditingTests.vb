Imports CALNETIX

''' <summary>
''' Map editing through the map's own mouse events and its context menu: selecting, dragging,
''' adding, deleting and reshaping the network, zooming, copying and undoing.
''' </summary>
Public Class MapEditingTests

    ' StartupTests.MakeSmallNetwork: A and B joined by one link, whose label point is its middle.
    Private Shared ReadOnly A As New Point(2300, 2400)
    ''' <summary>
    ''' B is the other end of the one link, 400 units east of A on the same row.
    ''' </summary>
    Private Shared ReadOnly B As New Point(2700, 2400)
    ''' <summary>
    ''' Midway between A and B, which is where the link's label point falls, so a click here hits
    ''' the link rather than either intersection.
    ''' </summary>
    Private Shared ReadOnly LinkMiddle As New Point(2500, 2400)
    ''' <summary>
    ''' 100 units above the link's middle, clear of the link and of both intersections, so clicks
    ''' and menus here act on empty sheet.
    ''' </summary>
    Private Shared ReadOnly EmptySpot As New Point(2500, 2300)

    ''' <summary>The small network in the edit view, drawn (drawing sets each link's label point).</summary>
    Private Shared Sub SmallNetworkInEditView()
        ' Clicking the Modify button puts the main window in the edit view and redraws it; the
        ' redraw sets the label points that link hit tests rely on.
        StartupTests.MakeSmallNetwork()
        App.Main.tlsbtnModify.PerformClick()
    End Sub

    ''' <summary>A mouse event on the map at a network point (the picture shows the sheet from TopLeft).</summary>
    Private Shared Sub MapMouse(ByVal what As String, ByVal button As MouseButtons, ByVal p As Point)
        ' Network points become picture pixels by subtracting the view origin; with TopLeft at
        ' (2000, 2000), A at (2300, 2400) becomes pixel (300, 400).
        Dim topLeft As Point = basMain.CurrentOptions.TopLeft(True)
        App.Mouse(App.Main.picMain, what, button, p.X - topLeft.X, p.Y - topLeft.Y)
    End Sub

    Private Shared Sub Click(ByVal p As Point)
        MapMouse("MouseClick", MouseButtons.Left, p)
    End Sub

    ''' <summary>Right-clicks the map at p, as a user opens the menu there, and clicks item.</summary>
    Private Shared Sub ChooseFromMenu(ByVal p As Point, ByVal item As ToolStripMenuItem)
        ' The right-click selects whatever is under p and opens the network menu there, so the
        ' chosen item acts on that spot and that selection; the menu is then closed so it is not
        ' still open for the next step.
        MapMouse("MouseClick", MouseButtons.Right, p)
        item.PerformClick()
        App.Main.cmsNetworkMenu.Close()
    End Sub

    ''' <summary>
    ''' A feature is placed 150 units below the link so that the intersection, the link, the feature
    ''' and empty sheet can each be clicked in turn.
    ''' </summary>
    <Fact>
    Public Sub ClickSelectsAnObjectAndItsPanelEditsIt()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    basMain.Features.Add(New Point(2500, 2550))
                    App.Main.tlsbtnModify.PerformClick()

                    Click(A)
                    Assert.True(App.Main.grpIntersection.Visible)
                    ' Typing in the panel writes straight to the intersection named by CurrentKey,
                    ' with no separate save step.
                    App.Main.txtIntersectionID.Text = "North St"
                    Assert.Equal("North St", basMain.Intersections.Item(basMain.Intersections.CurrentKey).ID)

                    Click(LinkMiddle)
                    Assert.True(App.Main.grpLink.Visible)
                    Assert.False(App.Main.grpIntersection.Visible)
                    App.Main.txtLinkID.Text = "Main Rd"
                    Assert.Equal("Main Rd", basMain.Links.List.Item(0).ID)
                    ' A right-click elsewhere moves the selection, and the panels follow it.
                    MapMouse("MouseClick", MouseButtons.Right, EmptySpot)
                    App.Main.cmsNetworkMenu.Close()
                    Assert.False(App.Main.grpLink.Visible)

                    Click(New Point(2500, 2550))
                    Assert.True(App.Main.grpFeature.Visible)
                    ' Selecting a feature clears the current link key, so link and feature
                    ' selections are not both active.
                    Assert.Equal("", basMain.Links.CurrentKey)
                    ' Arrows leave the 50 x 50 box where their boxes sit: 4 top middle, 9 bottom right.
                    App.Main.chbArrowLoc4.Checked = True
                    App.Main.chbArrowLoc9.Checked = True
                    ' Ticking the boxes redraws the map at once, which is why the image is read
                    ' right after them.
                    Dim tl As Point = basMain.CurrentOptions.TopLeft(True)
                    Dim map As Bitmap = DirectCast(App.Main.picMain.Image, Bitmap)
                    Assert.NotEqual(Color.White.ToArgb(), map.GetPixel(2500 - tl.X, 2515 - tl.Y).ToArgb())
                    Assert.NotEqual(Color.White.ToArgb(), map.GetPixel(2532 - tl.X, 2582 - tl.Y).ToArgb())

                    Click(EmptySpot)
                    Assert.False(App.Main.grpFeature.Visible)
                End Sub)
    End Sub

    ''' <summary>
    ''' In the assessment view a click near a link picks one of its approach handles, which sets
    ''' both the current link and a direction, and shows the edit grid.
    ''' </summary>
    <Fact>
    Public Sub ClickInTheAssessmentViewSelectsAnApproachForTheTable()
        App.Run(Sub()
                    SmallNetworkInEditView()
                    App.Main.tlsbtnAssessment.PerformClick()
                    ' The approach handles lie halfway between the label point and each end.
                    Click(New Point(2600, 2400))
                    Assert.Equal(basMain.Links.List.Item(0).Key, basMain.Links.CurrentKey)
                    Assert.Equal(1, basMain.Links.Direction)
                    Assert.True(App.Main.dgvEdit.Visible)
                    ' The main window is put back in the Modify view before the test ends.
                    App.Main.tlsbtnModify.PerformClick()
                End Sub)
    End Sub

    <Fact>
    Public Sub CopyAssessmentToOtherPeriodsFromTheMapKeepsLevelOneInPeriod10()
        App.Run(Sub()
                    SmallNetworkInEditView()
                    App.Main.tlsbtnAssessment.PerformClick()
                    App.Main.tlsbtnLevel1.PerformClick()
                    ' The handle at A's end lies at x 2400, halfway between A at 2300 and the
                    ' label point at 2500; clicking it makes the link current before the
                    ' assessment is added.
                    Click(New Point(2400, 2400))
                    Dim lnk As clsLink = basMain.Links.List.Item(0)
                    lnk.AddAssessment(New clsAssessment With {.OptionNum = basMain.CurrentOptions.CALNETIX_Option, .Level = 1, .Period = 10, .CommentsA = "all day"})
                    ' The handler is registered before the menu item is clicked, so it is waiting
                    ' when the copy dialog opens; it ticks the first mode, the fourth data item
                    ' and periods 0 to 9, then presses OK.
                    App.WhenDialogOpens("frmCopyAssessmentPeriods", Sub(f)
                                                                         App.Find(Of CheckedListBox)(f, "clbModes").SetItemChecked(0, True)
                                                                         App.Find(Of CheckedListBox)(f, "clbData").SetItemChecked(3, True)
                                                                         For p As Integer = 0 To 9
                                                                             App.Find(Of CheckedListBox)(f, "clbPeriods").SetItemChecked(p, True)
                                                                         Next
                                                                         App.Find(Of Button)(f, "OK_Button").PerformClick()
                                                                     End Sub)
                    ChooseFromMenu(EmptySpot, App.Main.mnuCopyAssessmentToOtherPeriods)
                    ' Level 1 keeps its one assessment, for all periods.
                    Assert.Equal({10}, lnk.AssessmentList.Cast(Of clsAssessment)().Select(Function(a) a.Period))
                    ' Level 2 and the Modify view are restored before the test ends.
                    App.Main.tlsbtnLevel2.PerformClick()
                    App.Main.tlsbtnModify.PerformClick()
                End Sub)
    End Sub

    ''' <summary>
    ''' Dragging is checked on two kinds of object: an intersection, whose attached link end follows
    ''' it, and a feature.
    ''' </summary>
    <Fact>
    Public Sub DragMovesOnlyTheObjectUnderThePointer()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    basMain.Features.Add(New Point(2500, 2550))
                    App.Main.tlsbtnModify.PerformClick()

                    Click(A)
                    ' Each left-button move after selecting A moves it to the pointer; the link's
                    ' first end ends at the last pointer position, (2320, 2420).
                    MapMouse("MouseMove", MouseButtons.Left, New Point(2310, 2410))
                    MapMouse("MouseMove", MouseButtons.Left, New Point(2320, 2420))
                    Dim lnk As clsLink = basMain.Links.List.Item(0)
                    Assert.Equal(New Point(2320, 2420), lnk.Location1)
                    ' A drag that starts away from the selected intersection leaves it in place.
                    MapMouse("MouseMove", MouseButtons.Left, New Point(2600, 2300))
                    Assert.Equal(New Point(2320, 2420), lnk.Location1)

                    ' The feature follows the pointer from a single move after its click, ending
                    ' at (2520, 2560).
                    Click(New Point(2500, 2550))
                    MapMouse("MouseMove", MouseButtons.Left, New Point(2520, 2560))
                    Assert.Equal(New Point(2520, 2560), basMain.Features.Item(basMain.Features.CurrentKey).Location)
                End Sub)
    End Sub

    <Fact>
    Public Sub MenuAddsIntersectionsAndFeaturesAtTheClickedSpot()
        App.Run(Sub()
                    SmallNetworkInEditView()
                    ' A full intersection gets a 50 diameter and a minor one 35; GetKey looks each
                    ' new one up by the coordinates that were clicked.
                    ChooseFromMenu(EmptySpot, App.Main.mnuAddIntersection)
                    Assert.Equal(50, basMain.Intersections.Item(basMain.Intersections.GetKey(EmptySpot.X, EmptySpot.Y)).Diameter)
                    ChooseFromMenu(New Point(2500, 2200), App.Main.mnuAddMinorIntersection)
                    Assert.Equal(35, basMain.Intersections.Item(basMain.Intersections.GetKey(2500, 2200)).Diameter)
                    ChooseFromMenu(New Point(2400, 2550), App.Main.mnuAddFeature)
                    Assert.Equal(New Point(2400, 2550), basMain.Features.Item(basMain.Features.CurrentKey).Location)
                    ' On an object the menu offers no adding.
                    ChooseFromMenu(A, App.Main.mnuAddIntersection)
                    ' Four intersections means A, B and the two added here; the menu opened on A
                    ' added nothing.
                    Assert.Equal(4, basMain.Intersections.List.Count)
                End Sub)
    End Sub

    ''' <summary>
    ''' Two features are added; first is the one at p and starts at index 0.
    ''' </summary>
    <Fact>
    Public Sub FeatureIsCopiedAndRestacked()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    Dim p As New Point(2500, 2550)
                    basMain.Features.Add(p)
                    basMain.Features.Add(New Point(2200, 2550))
                    Dim first As clsFeature = basMain.Features.List.Item(0)
                    App.Main.tlsbtnModify.PerformClick()

                    ChooseFromMenu(p, App.Main.mnuCopyFeature)
                    ' The copy goes to the end of the list, offset by (50, 50) from the original
                    ' at (2500, 2550).
                    Assert.Equal(New Point(2550, 2600), basMain.Features.List.Item(2).Location)
                    ChooseFromMenu(p, App.Main.mnuBringToFront)
                    ' Bring to front moves the original to the end of the list, and send to back
                    ' moves it to index 0; Assert.Same checks it is the same object each time and
                    ' not a copy.
                    Assert.Same(first, basMain.Features.List.Item(2))
                    ChooseFromMenu(p, App.Main.mnuSendToBack)
                    Assert.Same(first, basMain.Features.List.Item(0))
                End Sub)
    End Sub

    ''' <summary>
    ''' A third intersection, C, is added so that a new link has an intersection to end on.
    ''' </summary>
    <Fact>
    Public Sub AddLinkFollowsThePointerAndEndsOnAnIntersection()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    Dim c As New Point(2500, 2600)
                    Dim cKey As String = basMain.Intersections.Add(c, 50)
                    App.Main.tlsbtnModify.PerformClick()

                    ChooseFromMenu(A, App.Main.mnuAddLink)
                    ' With no button held, the new link's free end follows the pointer.
                    MapMouse("MouseMove", MouseButtons.None, New Point(2450, 2550))
                    Assert.Equal(New Point(2450, 2550), basMain.Links.Item(basMain.Links.CurrentKey).Location2)
                    ' A second click off any intersection drops the link.
                    Click(New Point(2450, 2550))
                    ' A click away from any intersection discards the unfinished link: only the
                    ' first link remains, and the tool goes back to Modify.
                    Assert.Equal(1, basMain.Links.Count)
                    Assert.Equal(CInt(Tool.Modify), basMain.CurrentOptions.CurrentTool)

                    ChooseFromMenu(A, App.Main.mnuAddLink)
                    ' Ending on C completes the link: it is no longer temporary, its second end is
                    ' C, and its label point is the midpoint of A (2300, 2400) and C (2500, 2600),
                    ' which is (2400, 2500).
                    Click(c)
                    Dim lnk As clsLink = basMain.Links.List.Item(1)
                    Assert.False(lnk.Temp)
                    Assert.Equal(cKey, lnk.Intersection2)
                    Assert.Equal(New Point(2400, 2500), lnk.Location)
                    Assert.Equal(CInt(Tool.Modify), basMain.CurrentOptions.CurrentTool)
                End Sub)
    End Sub

    <Fact>
    Public Sub LinkIsReversedAndSplit()
        App.Run(Sub()
                    SmallNetworkInEditView()
                    ' Returns the link's two per-direction NoAssess flags, direction 0 first.
                    Dim ticks = Function(i As Integer) {basMain.Links.List.Item(i).NoAssess(0), basMain.Links.List.Item(i).NoAssess(1)}
                    Click(LinkMiddle)
                    App.Main.chbLinkNoAssess0.Checked = True
                    ' Reversing swaps the ends, so the link now starts at B, and the direction 0
                    ' tick moves to direction 1.
                    ChooseFromMenu(LinkMiddle, App.Main.mnuReverseLink)
                    Assert.Equal(B, basMain.Links.List.Item(0).Location1)
                    Assert.Equal({False, True}, ticks(0))
                    ' The link is clicked again so the check box applies to it; ticking direction
                    ' 0 now sets both flags.
                    Click(LinkMiddle)
                    App.Main.chbLinkNoAssess0.Checked = True
                    ' Splitting at the middle gives two links, the first ending at the split
                    ' point; of the two ticks, direction 0 stays on the first link and direction 1
                    ' goes to the second.
                    ChooseFromMenu(LinkMiddle, App.Main.mnuSplitLink)
                    Assert.Equal(2, basMain.Links.Count)
                    Assert.Equal(LinkMiddle, basMain.Links.List.Item(0).Location2)
                    Assert.Equal({True, False}, ticks(0))
                    Assert.Equal({False, True}, ticks(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub DeletedIntersectionTakesItsLinksAndUndoBringsThemBack()
        App.Run(Sub()
                    SmallNetworkInEditView()
                    ' Deleting A also deletes the link that uses it, leaving only B; the undo
                    ' restores both the intersection and the link.
                    ChooseFromMenu(A, App.Main.mnuDeleteObject)
                    Assert.Equal(1, basMain.Intersections.List.Count)
                    Assert.Equal(0, basMain.Links.Count)
                    ChooseFromMenu(EmptySpot, App.Main.mnuUndoLastChange)
                    Assert.Equal(2, basMain.Intersections.List.Count)
                    Assert.Equal(1, basMain.Links.Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub ZoomScalesAboutTheViewCentreAndRecentreKeepsIt()
        App.Run(Sub()
                    SmallNetworkInEditView()
                    ' The link starts 400 wide, from x 2300 to 2700; zooming rescales the stored
                    ' coordinates themselves, so this width shows the scale.
                    Dim width = Function() basMain.Links.List.Item(0).Location2.X - basMain.Links.List.Item(0).Location1.X
                    ' The widths trace the factors: 400 × 1.25 = 500, × 2 = 1000, ÷ 1.25 = 800, ÷
                    ' 2 = 400.
                    ChooseFromMenu(EmptySpot, App.Main.mnuZoomIn)
                    Assert.Equal(500, width())
                    ChooseFromMenu(EmptySpot, App.Main.mnuZoomInBig)
                    Assert.Equal(1000, width())
                    ChooseFromMenu(EmptySpot, App.Main.mnuZoomOut)
                    Assert.Equal(800, width())
                    ChooseFromMenu(EmptySpot, App.Main.mnuZoomOutBig)
                    Assert.Equal(400, width())

                    ' After panning, the point in the middle of the view stays in the middle.
                    Dim a0 As Point = basMain.Intersections.List.Item(0).Location
                    ' The view is panned 100 units to the right, so the view centre is no longer
                    ' where it was when the zoom steps ran.
                    basMain.CurrentOptions.TopLeft(True) = New Point(basMain.CurrentOptions.TopLeft.X + 100, basMain.CurrentOptions.TopLeft.Y)
                    ' The view centre is the origin plus half the picture size, using integer
                    ' division.
                    Dim viewCentre = Function() New Point(basMain.CurrentOptions.TopLeft.X + App.Main.picMain.Width \ 2, basMain.CurrentOptions.TopLeft.Y + App.Main.picMain.Height \ 2)
                    Dim before As Point = viewCentre()
                    ChooseFromMenu(New Point(before.X, 2300), App.Main.mnuRecentreNetwork)
                    Dim a1 As Point = basMain.Intersections.List.Item(0).Location
                    ' A's offset from the view centre must be the same after recentring as before,
                    ' within 1 unit for rounding.
                    Assert.InRange(a1.X - viewCentre().X - (a0.X - before.X), -1, 1)
                    Assert.InRange(a1.Y - viewCentre().Y - (a0.Y - before.Y), -1, 1)
                End Sub)
    End Sub

    <Fact>
    Public Sub RectangleToolsActInsideTheRectangleTheyAreGiven()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    Dim c As New Point(2500, 2600)
                    basMain.Intersections.Add(c, 50)
                    App.Main.tlsbtnModify.PerformClick()

                    ' Stretch: B, inside, moves away from the rectangle's centre (2680, 2380); A stays.
                    ChooseFromMenu(New Point(2600, 2300), App.Main.mnuStretchNetworkInRectanglex125)
                    MapMouse("MouseMove", MouseButtons.None, New Point(2760, 2460))
                    Click(New Point(2760, 2460))
                    Assert.Equal(New Point(2705, 2405), basMain.Links.List.Item(0).Location2)
                    Assert.Equal(A, basMain.Links.List.Item(0).Location1)
                    Assert.Equal(CInt(Tool.Modify), basMain.CurrentOptions.CurrentTool)

                    ' The rectangle from (2450, 2550) to (2550, 2650) holds only C at (2500,
                    ' 2600), so C goes while A, B and their link stay.
                    ChooseFromMenu(New Point(2450, 2550), App.Main.mnuDeleteNetworkInRectangle)
                    Click(New Point(2550, 2650))
                    Assert.Equal(2, basMain.Intersections.List.Count)
                    Assert.Equal(1, basMain.Links.Count)

                    ' The rectangle from (2250, 2350) to (2350, 2450) holds only A; cropping
                    ' removes B and with it the link.
                    ChooseFromMenu(New Point(2250, 2350), App.Main.mnuCropNetworkToRectangle)
                    Click(New Point(2350, 2450))
                    Assert.Equal(A, basMain.Intersections.List.Item(0).Location)
                    Assert.Equal(1, basMain.Intersections.List.Count)
                    Assert.Equal(0, basMain.Links.Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub CropToViewAreaKeepsWhatTheViewShows()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    ' A far intersection is added at (4900, 4900); after cropping to the view, A,
                    ' B and the link remain and the far one is gone.
                    basMain.Intersections.Add(New Point(4900, 4900), 50)
                    App.Main.tlsbtnModify.PerformClick()
                    ' Mono's message box is a form without a name; its buttons are named by their text only.
                    App.WhenDialogOpens("", Sub(box) box.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
                    ChooseFromMenu(EmptySpot, App.Main.mnuCropNetworkToViewArea)
                    Assert.Equal(2, basMain.Intersections.List.Count)
                    Assert.Equal(1, basMain.Links.Count)
                End Sub)
    End Sub
End Class
