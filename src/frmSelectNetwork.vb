Imports System.IO
Imports CALNETIX.Draw

Public Class frmSelectNetwork

    Private Structure intersectiontype
        Public id As Integer
        Public location As Point
        Public link_count As Integer
    End Structure

    'Display variables
    Private MapScale As Single
    Private MapCentre As Point

    Private region1Zoom As New SortedList(Of String, Rectangle)
    Private region2Zoom As New SortedList(Of String, Rectangle)

    Public Sub New()
        InitializeComponent()
        AddHandler picMap.MouseMove, AddressOf picMap_MouseMove
    End Sub

    Private Sub frmSelectNetwork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WholeNetworkFile As String

        WholeNetworkFile = My.Application.Info.DirectoryPath & "\" & "NFAnetwork.csv"
        If Not File.Exists(WholeNetworkFile) Then
            MsgBox("NFAnetwork.CSV is missing", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Change size of map to fill available space
        picMap.Width = Me.Width - 20
        ' The map fills the space from below the toolbar down to the buttons.
        picMap.Height = panButtons.Top - picMap.Top

        'initialise selection boxes
        tlslblRegion1Zoom.Text = Config.ImportRegion1Desc
        tlslblRegion2Zoom.Text = Config.ImportRegion2Desc

        chbShowNames.Top = panButtons.Top
        chbImportThruput.Top = panButtons.Top
        ' The LOS box is stacked directly under the thruput box.
        chbImportLOS.Top = chbImportThruput.Top + chbImportThruput.Height

        ClearAll()
        CreateWholeNetworkFile()
        DrawMap()
    End Sub

    Private Sub tlsbtnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnZoomIn.Click
        ' 1.25 and 0.8 are reciprocals, so zooming in and then out gives the same scale, apart
        ' from rounding.
        MapScale = MapScale * 1.25
        DrawMap()
    End Sub

    Private Sub tlsbtnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnZoomOut.Click
        MapScale = MapScale * 0.8
        DrawMap()
    End Sub

    Private Sub tlsbtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnUp.Click
        ' A pan moves 100 screen pixels whatever the zoom. At MapScale 0.5 this is 200 map units.
        MapCentre.Y -= CInt(100 / MapScale)
        DrawMap()
    End Sub

    Private Sub tlsbtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnDown.Click
        MapCentre.Y += CInt(100 / MapScale)
        DrawMap()
    End Sub

    Private Sub tlsbtnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnLeft.Click
        MapCentre.X -= CInt(100 / MapScale)
        DrawMap()
    End Sub

    Private Sub tlsbtnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnRight.Click
        MapCentre.X += CInt(100 / MapScale)
        DrawMap()
    End Sub

    Private Sub tlscboRegion1Zoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlscboRegion1Zoom.SelectedIndexChanged
        Dim zoomRect As Rectangle
        Dim scaleX, scaleY As Single

        If tlscboRegion1Zoom.Enabled Then
            ' The selected text is used as the key, so combo items must match the keys of
            ' region1Zoom exactly.
            zoomRect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            MapCentre.X = zoomRect.X + zoomRect.Width / 2
            MapCentre.Y = zoomRect.Y + zoomRect.Height / 2

            scaleX = picMap.Width / zoomRect.Width
            scaleY = picMap.Height / zoomRect.Height

            If scaleX < scaleY Then
                MapScale = scaleX
            Else
                MapScale = scaleY
            End If
            ' The region fills at most half the picture. For a 756x488 picture and a 2000x1000
            ' region, scaleX is 0.378 and scaleY is 0.488, so MapScale becomes 0.378 / 2 = 0.189.
            MapScale /= 2 ' add a border

            ' Disabling the other combo first makes its SelectedIndexChanged handler skip its
            ' body, so clearing its selection does not reset the view just set here.
            tlscboRegion2Zoom.Enabled = False
            tlscboRegion2Zoom.SelectedIndex = -1
            tlscboRegion2Zoom.Enabled = True
            DrawMap()
        End If
    End Sub

    Private Sub tlscboRegion2Zoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlscboRegion2Zoom.SelectedIndexChanged
        Dim zoomRect As Rectangle
        Dim scaleX, scaleY As Single
        If tlscboRegion2Zoom.Enabled Then
            zoomRect = region2Zoom.Item(tlscboRegion2Zoom.SelectedItem.ToString)
            MapCentre.X = zoomRect.X + zoomRect.Width / 2
            MapCentre.Y = zoomRect.Y + zoomRect.Height / 2

            scaleX = picMap.Width / zoomRect.Width
            scaleY = picMap.Height / zoomRect.Height

            If scaleX < scaleY Then
                MapScale = scaleX
            Else
                MapScale = scaleY
            End If
            MapScale /= 2 ' add a border

            ' Disabling the other combo first makes its SelectedIndexChanged handler skip its
            ' body, so clearing its selection does not reset the view just set here.
            tlscboRegion1Zoom.Enabled = False
            tlscboRegion1Zoom.SelectedIndex = -1
            tlscboRegion1Zoom.Enabled = True
            DrawMap()
        End If
    End Sub

    Private Sub Import_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Import_Button.Click
        Dim NetworkFile As String
        Dim tempMapScale As Single
        Dim mapScaleX, mapScaleY As Single 'calculated from window size
        Dim mapCenter As Point
        Dim extent As Rectangle

        Cursor = Cursors.WaitCursor
        ClearAll()

        NetworkFile = My.Application.Info.DirectoryPath & "\" & "NFAnetwork.calnetix"
        If File.Exists(NetworkFile) Then
            'Open network file 
            OpenFile(NetworkFile, False, True) 'read only is false - we make a working copy

            mapScaleX = MapScale * 5000 / picMap.Width
            mapScaleY = MapScale * 5000 / picMap.Height

            ' The smaller ratio is used so the view fits in both directions.
            If mapScaleX < mapScaleY Then 'X is smallest so fit horizontally first
                tempMapScale = mapScaleX
            Else
                tempMapScale = mapScaleY
            End If

            extent = Draw.GetNetworkRectangle(0, 0, 0, 0)
            mapCenter = New Point(extent.X + extent.Width / 2, extent.Y + extent.Height / 2)
            Draw.StretchNetwork(tempMapScale, mapCenter, extent)
        End If

        Cursor = Cursors.Default

        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub DrawMap()
        Dim Display As Graphics
        Dim MapPen As Pen
        Dim MapSize As Size
        Dim xo As Integer
        Dim yo As Integer
        Dim Line As clsLink
        Dim x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer
        Dim StrKey As String
        Dim NumLeft, NumTop As Integer
        Dim rect As System.Drawing.Rectangle

        ' MapScale stays 0 until a region is chosen, so nothing is drawn before then.
        If MapScale = 0 Then
            Exit Sub
        End If

        'Set up Graphics
        picMap.Image = New Bitmap(picMap.Width, picMap.Height)
        Display = Graphics.FromImage(picMap.Image)
        Display.Clear(Color.White)
        'Set up the pens
        MapPen = New Pen(Color.Gray, 1)
        Dim LinksPrinted As New List(Of String)

        If Not IsNothing(tlscboRegion1Zoom.SelectedItem) Then
            rect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            ' Map to screen is (map - MapCentre) * MapScale + half the picture size, which puts
            ' MapCentre at the middle of the picture.
            xo = CInt((rect.X - MapCentre.X) * MapScale) + CInt(picMap.Width * 0.5)
            rect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            yo = CInt((rect.Y - MapCentre.Y) * MapScale) + CInt(picMap.Height * 0.5)
            rect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            MapSize = rect.Size
            Display.FillRectangle(New SolidBrush(Color.FromArgb(25, Color.Red)), xo, yo, CInt(MapSize.Width * MapScale), CInt(MapSize.Height * MapScale))
        End If

        If Not IsNothing(tlscboRegion2Zoom.SelectedItem) Then
            rect = region2Zoom.Item(tlscboRegion2Zoom.SelectedItem.ToString)
            xo = CInt((rect.X - MapCentre.X) * MapScale) + CInt(picMap.Width * 0.5)
            rect = region2Zoom.Item(tlscboRegion2Zoom.SelectedItem.ToString)
            yo = CInt((rect.Y - MapCentre.Y) * MapScale) + CInt(picMap.Height * 0.5)
            rect = region2Zoom.Item(tlscboRegion2Zoom.SelectedItem.ToString)
            MapSize = rect.Size
            Display.FillRectangle(New SolidBrush(Color.FromArgb(25, Color.Red)), xo, yo, CInt(MapSize.Width * MapScale), CInt(MapSize.Height * MapScale))
        End If

        For Each Line In links.List
            With Line
                If LinkOnScreen(.Location1.X, .Location1.Y, .Location2.X, .Location2.Y) Then
                    x1 = CInt((.Location1.X - MapCentre.X) * MapScale)
                    y1 = CInt((.Location1.Y - MapCentre.Y) * MapScale)
                    x2 = CInt((.Location2.X - MapCentre.X) * MapScale)
                    y2 = CInt((.Location2.Y - MapCentre.Y) * MapScale)
                    MapPen.Color = Color.Gray
                    x1 += CInt(picMap.Width * 0.5)
                    y1 += CInt(picMap.Height * 0.5)
                    x2 += CInt(picMap.Width * 0.5)
                    y2 += CInt(picMap.Height * 0.5)

                    Display.DrawLine(MapPen, x1, y1, x2, y2)
                    If chbShowNames.Checked Then
                        NumLeft = (x1 + x2) / 2
                        NumTop = (y1 + y2) / 2
                        ' Labels are grouped into 100x30 pixel cells and only the first link in
                        ' each cell is named, so labels do not pile up. A midpoint of (250, 75)
                        ' gives the key "200,60".
                        StrKey = Int(NumLeft / 100) * 100 & "," & Int(NumTop / 30) * 30
                        If Not LinksPrinted.Contains(StrKey) Then
                            Display.DrawString(.ID, New Font("Arial", 8), New SolidBrush(Color.CornflowerBlue), NumLeft, NumTop)
                            LinksPrinted.Add(StrKey)
                        End If
                    End If
                End If
            End With
        Next

        ' The red cross marks MapCentre.
        Display.DrawLine(New Pen(Color.Red, 2), CInt(picMap.Width / 2 - 10), CInt(picMap.Height / 2), CInt(picMap.Width / 2 + 10), CInt(picMap.Height / 2))
        Display.DrawLine(New Pen(Color.Red, 2), CInt(picMap.Width / 2), CInt(picMap.Height / 2 - 10), CInt(picMap.Width / 2), CInt(picMap.Height / 2 + 10))

        Display.Dispose()

    End Sub

    ''' <summary>
    ''' Names are trimmed and compared case-sensitively, and the first match wins. If the name is
    ''' not found the result is -1 even when critical closes the form, so callers must check for -1.
    ''' </summary>
    Private Function GetNetworkFieldIndex(ByVal fieldNames() As String, ByVal fieldName As String, Optional ByVal critical As Boolean = False) As Integer
        Dim i As Integer

        For i = 0 To fieldNames.Count - 1
            If fieldNames(i).Trim <> "" Then
                If fieldNames(i).Trim = fieldName.Trim Then
                    Return i
                End If
            End If
        Next
        If critical Then
            MsgBox("Field name: " & fieldName & " not found in CALNETIXNetwork.csv", MsgBoxStyle.Critical)
            Me.Close()
        End If
        Return -1
    End Function

    ''' <summary>
    ''' The two points are ordered by X, so a pair gives the same key from either end when their X
    ''' values differ.
    ''' </summary>
    Private Function GetLocationPairKey(ByVal loc1 As Point, ByVal loc2 As Point) As String
        If loc1.X > loc2.X Then
            Return loc2.ToString & loc1.ToString
        Else
            Return loc1.ToString & loc2.ToString
        End If
    End Function

    ''' <summary>
    ''' With rounding &gt; 0, each coordinate snaps to the nearest multiple. CInt rounds halves to
    ''' even, so with rounding 10 the point (23, 45) becomes {X=20,Y=40}.
    ''' </summary>
    Private Function GetLocationKey(ByVal loc As Point, ByVal rounding As Integer) As String
        Dim pt As New Point
        pt.X = loc.X
        pt.Y = loc.Y
        If rounding > 0 Then
            pt.X = CInt((pt.X / rounding)) * rounding
            pt.Y = CInt((pt.Y / rounding)) * rounding
        End If
        Return pt.ToString
    End Function

    Public Function LinkOnScreen(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Boolean
        Dim par1, par2 As Point
        'check centre first
        Dim LinkCentreX As Integer = (x1 + x2) / 2
        Dim LinkCentreY As Integer = (y1 + y2) / 2

        ' The visible area in map units is half the picture size divided by MapScale on each side
        ' of MapCentre. A link is drawn if either end or its midpoint lies inside that area.
        par1 = New Point(MapCentre.X - (picMap.Width * 0.5 / MapScale), MapCentre.Y - (picMap.Height * 0.5 / MapScale))
        par2 = New Point(MapCentre.X + (picMap.Width * 0.5 / MapScale), MapCentre.Y + (picMap.Height * 0.5 / MapScale))
        If x1 >= par1.X And x1 <= par2.X Then
            If y1 >= par1.Y And y1 <= par2.Y Then Return True
        End If
        If x2 >= par1.X And x2 <= par2.X Then
            If y2 >= par1.Y And y2 <= par2.Y Then Return True
        End If
        If LinkCentreX >= par1.X And LinkCentreX <= par2.X Then
            If LinkCentreY >= par1.Y And LinkCentreY <= par2.Y Then Return True
        End If
        Return False
    End Function

    Private Sub chbShowNames_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbShowNames.CheckedChanged
        DrawMap()
    End Sub
End Class
