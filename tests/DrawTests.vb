Imports CALNETIX

''' <summary>The drawing module: the map picture and the network geometry it works out.</summary>
Public Class DrawTests

    ''' <summary>
    ''' With the view origin at (2000, 2000), network points map to picture pixels at (x − 2000, y −
    ''' 2000), so column 500 is network x 2500, in the middle of the link.
    ''' </summary>
    <Fact>
    Public Sub MapDrawsTheNetworkFromTheViewOrigin()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    basMain.CurrentOptions.TopLeft(True) = New Point(2000, 2000)
                    App.Main.UpdateLayout(False, True)
                    Dim map As Bitmap = DirectCast(App.Main.picMain.Image, Bitmap)
                    ' The link runs along y = 2400 from x = 2300 to 2700: picture row 400.
                    Assert.NotEqual(Color.White.ToArgb(), map.GetPixel(500, 400).ToArgb())
                    ' Row 300 is network y 2300, 100 units clear of the link, so that pixel stays
                    ' white.
                    Assert.Equal(Color.White.ToArgb(), map.GetPixel(500, 300).ToArgb())

                    ' F3 draws the route types without their line marking, and again with it.
                    Dim lineType As Drawing2D.DashStyle = basMain.Config.RTLineType(0)
                    basMain.Config.RTLineType(0) = Drawing2D.DashStyle.Dash
                    App.Main.UpdateLayout(False, True)
                    ' Columns 350 to 649 cover network x 2350 to 2649, inside the link, so any
                    ' white pixel on row 400 is a gap in the dashes; the image is fetched on each
                    ' call.
                    Dim gaps = Function() Enumerable.Range(350, 300).Count(Function(x) DirectCast(App.Main.picMain.Image, Bitmap).GetPixel(x, 400).ToArgb() = Color.White.ToArgb())
                    ' OnKeyDown is protected on Control, so reflection is used to hand F3 to the
                    ' main form as if the key had been pressed.
                    Dim pressF3 = Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App.Main, New Object() {New KeyEventArgs(Keys.F3)})
                    Assert.NotEqual(0, gaps())
                    pressF3()
                    Assert.Equal(0, gaps())
                    pressF3()
                    Assert.NotEqual(0, gaps())
                    basMain.Config.RTLineType(0) = lineType
                End Sub)
    End Sub

    <Fact>
    Public Sub NetworkRectangleHoldsTheIntersectionCirclesAndTheMargins()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    ' Each bound is an intersection centre pushed out by 25, half of a 50
                    ' diameter, and then by the 100 margin: 2300 − 125 = 2175, 2700 + 125 = 2825,
                    ' 2400 − 125 = 2275, and 2400 + 125 = 2525.
                    Assert.Equal(Rectangle.FromLTRB(2175, 2275, 2825, 2525), Draw.basDraw.GetNetworkRectangle(100, 100, 100, 100))
                    basMain.ClearAll()
                    Assert.Equal(Rectangle.Empty, Draw.basDraw.GetNetworkRectangle(0, 0, 0, 0))
                End Sub)
    End Sub

    <Fact>
    Public Sub AngleBetweenLinesIsTheTurnFromTheApproach()
        ' The approach runs from a to b, and the result is the turn at b in degrees: 0 straight
        ' on, 90 for a right angle, 180 for going back.
        Dim a As New Point(0, 0), b As New Point(100, 0)
        Assert.Equal(0, Draw.basDraw.AngleBetweenLines(a, b, New Point(200, 0)))
        Assert.Equal(90, Draw.basDraw.AngleBetweenLines(a, b, New Point(100, 100)))
        Assert.Equal(180, Draw.basDraw.AngleBetweenLines(a, b, New Point(0, 0)))
    End Sub

    <Fact>
    Public Sub IntersectionMovesOffTheSheetAreIgnored()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    Dim key As String = basMain.Intersections.List.Item(0).Key
                    ' A move to x 5200 is refused and the intersection keeps (2300, 2400), while a
                    ' move to x 5000 is accepted.
                    basMain.Intersections.SetLocation(key, New Point(5200, 2400))
                    Assert.Equal(New Point(2300, 2400), basMain.Intersections.Item(key).Location)
                    basMain.Intersections.SetLocation(key, New Point(5000, 2400))
                    Assert.Equal(New Point(5000, 2400), basMain.Intersections.Item(key).Location)
                End Sub)
    End Sub
End Class
