' Shows a pannable, zoomable map of a road network read from NFAnetwork.csv and, when Import is
' pressed, opens the saved network and resizes it. On load, CreateWholeNetworkFile parses the CSV
' into Links and Intersections. It merges link ends that snap to the same grid point, collects one
' bounding rectangle per region name and saves the result to a file next to the application.
' DrawMap then paints whatever part of Links falls in view. MapScale and MapCentre are the view
' state that every button, combo and mouse handler changes before redrawing, and MapScale stays 0
' until a network has loaded, which makes DrawMap do nothing.
Imports System.IO
Imports CALNETIX.Draw

Public Class frmSelectNetwork

    ''' <summary>
    ''' Working record for one snapped grid point while the CSV is read; link_count counts only the
    ''' new links that start or end there, and decides whether the point becomes an intersection.
    ''' </summary>
    Private Structure intersectiontype
        Public id As Integer
        Public location As Point
        Public link_count As Integer
    End Structure

    'Display variables
    Private MapScale As Single
    Private MapCentre As Point

    ''' <summary>
    ''' Bounding rectangle in map units of all links carrying each region value, keyed by name;
    ''' SortedList keeps the combo entries in alphabetical order.
    ''' </summary>
    Private region1Zoom As New SortedList(Of String, Rectangle)
    Private region2Zoom As New SortedList(Of String, Rectangle)
    ' The last mouse position over the map, for dragging it.
    Private MouseLocation As Point

    Public Sub New()
        InitializeComponent()
        AddHandler picMap.MouseMove, AddressOf picMap_MouseMove
    End Sub

    ''' <summary>
    ''' The CSV must exist before anything is built; if it is missing the form stays blank because
    ''' MapScale is still 0.
    ''' </summary>
    Private Sub frmSelectNetwork_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WholeNetworkFile As String

        WholeNetworkFile = My.Application.Info.DirectoryPath & "\" & "NFAnetwork.csv"
        If Not File.Exists(WholeNetworkFile) Then
            MsgBox("NFAnetwork.CSV is missing", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Change size of map to fill available space
        picMap.Width = Me.Width - 20
        picMap.Height = panButtons.Top - picMap.Top

        'initialise selection boxes
        tlslblRegion1Zoom.Text = Config.ImportRegion1Desc
        tlslblRegion2Zoom.Text = Config.ImportRegion2Desc

        chbShowNames.Top = panButtons.Top
        chbImportThruput.Top = panButtons.Top
        chbImportLOS.Top = chbImportThruput.Top + chbImportThruput.Height

        ' Order matters: CreateWholeNetworkFile sets MapScale and MapCentre, which DrawMap needs.
        ClearAll()
        CreateWholeNetworkFile()
        DrawMap()
    End Sub

    Private Sub tlsbtnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnZoomIn.Click
        ' The zoom factors 1.25 and 0.8 are reciprocals, so one zoom in followed by one zoom out
        ' returns exactly to the earlier scale.
        MapScale = MapScale * 1.25
        DrawMap()
    End Sub

    Private Sub tlsbtnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnZoomOut.Click
        MapScale = MapScale * 0.8
        DrawMap()
    End Sub

    Private Sub tlsbtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnUp.Click
        If MapScale = 0 Then Exit Sub
        ' 100 / MapScale converts a 100-pixel step into map units; at MapScale 0.5 the centre
        ' moves 200 map units, which is 100 pixels on screen.
        MapCentre.Y -= CInt(100 / MapScale)
        DrawMap()
    End Sub

    Private Sub tlsbtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnDown.Click
        If MapScale = 0 Then Exit Sub
        MapCentre.Y += CInt(100 / MapScale)
        DrawMap()
    End Sub

    Private Sub tlsbtnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnLeft.Click
        If MapScale = 0 Then Exit Sub
        MapCentre.X -= CInt(100 / MapScale)
        DrawMap()
    End Sub

    Private Sub tlsbtnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsbtnRight.Click
        If MapScale = 0 Then Exit Sub
        MapCentre.X += CInt(100 / MapScale)
        DrawMap()
    End Sub

    ''' <summary>
    ''' Dragging with the left button pans the map: the point under the mouse follows it.
    ''' </summary>
    Private Sub picMap_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left And MapScale <> 0 Then
            ' The pixel movement is divided by MapScale to get map units and then subtracted, so
            ' the content moves with the mouse; dragging 50 pixels right at scale 0.5 lowers
            ' MapCentre.X by 100.
            MapCentre.X -= CInt((e.X - MouseLocation.X) / MapScale)
            MapCentre.Y -= CInt((e.Y - MouseLocation.Y) / MapScale)
            DrawMap()
        End If
        ' The position is stored on every move, not just during drags, so each drag step is
        ' measured from the last reported position.
        MouseLocation = e.Location
    End Sub

    Private Sub tlscboRegion1Zoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlscboRegion1Zoom.SelectedIndexChanged
        Dim zoomRect As Rectangle
        Dim scaleX, scaleY As Single

        ' The handler runs only while the combo is enabled; the code disables the combo whenever
        ' it changes the list or the selection itself.
        If tlscboRegion1Zoom.Enabled Then
            zoomRect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            MapCentre.X = zoomRect.X + zoomRect.Width / 2
            MapCentre.Y = zoomRect.Y + zoomRect.Height / 2

            ' The region is fitted by its tighter axis; for an 800x600 picture and a 4000x2000
            ' region, scaleX 0.2 beats scaleY 0.3, and halving gives 0.1, so the region fills 400
            ' of the 800 pixels.
            scaleX = picMap.Width / zoomRect.Width
            scaleY = picMap.Height / zoomRect.Height

            If scaleX < scaleY Then
                MapScale = scaleX
            Else
                MapScale = scaleY
            End If
            MapScale /= 2 ' add a border

            ' Clearing the other combo while it is disabled keeps its handler from running. It
            ' also leaves that combo's SelectedItem as Nothing, so DrawMap shades only this
            ' region.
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

        ' The dialog closes with OK whether or not the saved network file was found.
        Cursor = Cursors.WaitCursor
        ClearAll()

        NetworkFile = My.Application.Info.DirectoryPath & "\" & "NFAnetwork.calnetix"
        If File.Exists(NetworkFile) Then
            'Open network file 
            OpenFile(NetworkFile, False, True) 'read only is false - we make a working copy

            ' Both ratios scale the current MapScale by 5000 pixels over the picture size, and the
            ' smaller one is used; at MapScale 0.1 and an 800-pixel width, mapScaleX is 0.625.
            mapScaleX = MapScale * 5000 / picMap.Width
            mapScaleY = MapScale * 5000 / picMap.Height

            If mapScaleX < mapScaleY Then 'X is smallest so fit horizontally first
                tempMapScale = mapScaleX
            Else
                tempMapScale = mapScaleY
            End If

            ' The stretch is centred on the middle of the rectangle that Draw.GetNetworkRectangle
            ' returns for the loaded network.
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

        ' MapScale stays 0 while there is no network to show (CreateWholeNetworkFile sets it).
        If MapScale = 0 Then
            Exit Sub
        End If

        'Set up Graphics
        Dim OldImage As Image = picMap.Image
        picMap.Image = New Bitmap(picMap.Width, picMap.Height)
        If OldImage IsNot Nothing Then OldImage.Dispose()
        Display = Graphics.FromImage(picMap.Image)
        Display.Clear(Color.White)
        'Set up the pens
        MapPen = New Pen(Color.Gray, 1)
        Dim LinksPrinted As New List(Of String)

        If Not IsNothing(tlscboRegion1Zoom.SelectedItem) Then
            rect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            ' Region rectangles use the same map-to-screen transform as the links; alpha 25 keeps
            ' the red shading faint enough for links to show through it.
            xo = CInt((rect.X - MapCentre.X) * MapScale) + CInt(picMap.Width * 0.5)
            rect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            yo = CInt((rect.Y - MapCentre.Y) * MapScale) + CInt(picMap.Height * 0.5)
            rect = region1Zoom.Item(tlscboRegion1Zoom.SelectedItem.ToString)
            MapSize = rect.Size
            Using RegionBrush As New SolidBrush(Color.FromArgb(25, Color.Red))
                Display.FillRectangle(RegionBrush, xo, yo, CInt(MapSize.Width * MapScale), CInt(MapSize.Height * MapScale))
            End Using
        End If

        If Not IsNothing(tlscboRegion2Zoom.SelectedItem) Then
            rect = region2Zoom.Item(tlscboRegion2Zoom.SelectedItem.ToString)
            xo = CInt((rect.X - MapCentre.X) * MapScale) + CInt(picMap.Width * 0.5)
            rect = region2Zoom.Item(tlscboRegion2Zoom.SelectedItem.ToString)
            yo = CInt((rect.Y - MapCentre.Y) * MapScale) + CInt(picMap.Height * 0.5)
            rect = region2Zoom.Item(tlscboRegion2Zoom.SelectedItem.ToString)
            MapSize = rect.Size
            Using RegionBrush As New SolidBrush(Color.FromArgb(25, Color.Red))
                Display.FillRectangle(RegionBrush, xo, yo, CInt(MapSize.Width * MapScale), CInt(MapSize.Height * MapScale))
            End Using
        End If

        For Each Line In links.List
            With Line
                If LinkOnScreen(.Location1.X, .Location1.Y, .Location2.X, .Location2.Y) Then
                    ' Worked transform: with MapCentre.X 1000, MapScale 0.1 and a picture 800
                    ' wide, map X 1500 becomes (500 * 0.1) + 400 = 450 pixels.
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
                        ' Labels are rationed to one for each 100x30-pixel screen cell, keyed by
                        ' the floored cell corner; a midpoint of (250, 75) gives the key "200,60",
                        ' so later links whose midpoints fall in that cell get no label.
                        NumLeft = (x1 + x2) / 2
                        NumTop = (y1 + y2) / 2
                        StrKey = Int(NumLeft / 100) * 100 & "," & Int(NumTop / 30) * 30
                        If Not LinksPrinted.Contains(StrKey) Then
                            Using LabelFont As New Font("Arial", 8), LabelBrush As New SolidBrush(Color.CornflowerBlue)
                                ' The label text is the link's ID, which CreateWholeNetworkFile
                                ' fills from the road-name field.
                                Display.DrawString(.ID, LabelFont, LabelBrush, NumLeft, NumTop)
                            End Using
                            LinksPrinted.Add(StrKey)
                        End If
                    End If
                End If
            End With
        Next

        Using CrossPen As New Pen(Color.Red, 2)
            ' The red cross marks the screen centre, which is the map point MapCentre.
            Display.DrawLine(CrossPen, CInt(picMap.Width / 2 - 10), CInt(picMap.Height / 2), CInt(picMap.Width / 2 + 10), CInt(picMap.Height / 2))
            Display.DrawLine(CrossPen, CInt(picMap.Width / 2), CInt(picMap.Height / 2 - 10), CInt(picMap.Width / 2), CInt(picMap.Height / 2 + 10))
        End Using

        MapPen.Dispose()
        Display.Dispose()

    End Sub

    ''' <summary>
    ''' Reads NFAnetwork.csv (first row = field names, one row per directed road segment) into
    ''' Intersections and Links, fills the region lists, fits the view to the whole network and
    ''' saves it as NFAnetwork.calnetix for Import. Link ends closer than ImportMinDistBtnInter
    ''' (same snapped grid point) share one intersection. A row between the same two intersections
    ''' as an earlier row, or whose LinkIDOpp names an earlier link, adds to that link; its
    ''' assessments go to direction 1 when it ends at the link's Intersection2, else direction 0.
    ''' </summary>
    Private Sub CreateWholeNetworkFile()
        Dim parser As New FileIO.TextFieldParser(My.Application.Info.DirectoryPath & "\" & "NFAnetwork.csv")
        Dim fieldNames(), values() As String
        Dim required() As String = {Config.ImportStartXFieldName, Config.ImportStartYFieldName, Config.ImportEndXFieldName, Config.ImportEndYFieldName, Config.ImportLinkIDFieldName}
        Dim idx(4) As Integer ' StartX, StartY, EndX, EndY, LinkID
        Dim dataIdx(MAX_IMPORTDATA_ROWS) As Integer
        Dim linkIDOpp, roadName, noAssess, region1, region2 As Integer
        Dim nodes As New Dictionary(Of String, intersectiontype)
        Dim pairs As New Dictionary(Of String, String)
        Dim key1, key2, pairKey, value As String
        Dim node As intersectiontype
        Dim aLink As clsLink
        Dim assess As clsAssessment
        Dim dir As Integer
        ' When the config flag is set, every Y read from the CSV is negated before snapping, so
        ' the later keys, extents and regions all use the flipped values.
        Dim flipY As Integer = If(Config.ImportFlipYCoord, -1, 1)
        Dim extent, rect As Rectangle

        ' MapScale is reset first so that an early exit leaves DrawMap doing nothing.
        MapScale = 0
        region1Zoom.Clear()
        region2Zoom.Clear()

        parser.TextFieldType = FileIO.FieldType.Delimited
        parser.Delimiters = {","}
        fieldNames = parser.ReadFields()
        ' A file with no header row gets an empty name list, so the first required lookup fails
        ' and closes the form.
        If IsNothing(fieldNames) Then fieldNames = New String() {}
        For i As Integer = 0 To 4
            idx(i) = GetNetworkFieldIndex(fieldNames, required(i), True)
            ' GetNetworkFieldIndex has already shown the message and called Close; this only stops
            ' parsing and releases the file.
            If idx(i) = -1 Then
                parser.Close()
                Exit Sub
            End If
        Next
        ' Optional fields come back as -1 when absent, which GetNetworkFieldValue turns into "",
        ' so every later test on them treats them as blank.
        linkIDOpp = GetNetworkFieldIndex(fieldNames, Config.ImportLinkIDOppFieldName)
        roadName = GetNetworkFieldIndex(fieldNames, Config.ImportRoadNameFieldName)
        noAssess = GetNetworkFieldIndex(fieldNames, Config.ImportNoAssessFieldName)
        region1 = GetNetworkFieldIndex(fieldNames, Config.ImportRegion1FieldName)
        region2 = GetNetworkFieldIndex(fieldNames, Config.ImportRegion2FieldName)
        For i As Integer = 0 To MAX_IMPORTDATA_ROWS
            dataIdx(i) = GetNetworkFieldIndex(fieldNames, Config.ImportDataFieldNames(i))
        Next

        While Not parser.EndOfData
            values = parser.ReadFields()
            ' Val reads a leading number and gives 0 for text that is not numeric, so a malformed
            ' coordinate lands at 0 rather than raising an error.
            key1 = GetNetworkNode(nodes, New Point(Val(GetNetworkFieldValue(values, idx(0))), flipY * Val(GetNetworkFieldValue(values, idx(1)))))
            key2 = GetNetworkNode(nodes, New Point(Val(GetNetworkFieldValue(values, idx(2))), flipY * Val(GetNetworkFieldValue(values, idx(3)))))
            ' A row whose two ends merge into one intersection is dropped.
            If key1 = key2 Then Continue While
            ' The pair key uses the stored location of each snapped node, which is the first raw
            ' point seen for that grid cell. Two rows whose ends differ slightly therefore still
            ' produce the same key.
            pairKey = GetLocationPairKey(nodes(key1).location, nodes(key2).location)
            value = GetNetworkFieldValue(values, linkIDOpp)

            ' Matching is tried by shared end points first, then by LinkIDOpp; only a row that
            ' matches neither creates a new link.
            If pairs.ContainsKey(pairKey) Then
                aLink = Links.Item(pairs(pairKey))
            ElseIf value <> "" And Links.List.Contains(value) Then
                aLink = Links.Item(value)
            Else
                aLink = New clsLink
                ' The link's Key comes from the LinkID field and must be unique for pairs and
                ' Links lookups; its ID, drawn as the label, comes from the road-name field.
                aLink.Key = GetNetworkFieldValue(values, idx(4))
                aLink.ID = GetNetworkFieldValue(values, roadName)
                aLink.fontSize = 8
                aLink.Intersection1 = CStr(nodes(key1).id)
                aLink.Intersection2 = CStr(nodes(key2).id)
                aLink.Location1 = nodes(key1).location
                aLink.Location2 = nodes(key2).location
                aLink.Location = New Point((aLink.Location1.X + aLink.Location2.X) / 2, (aLink.Location1.Y + aLink.Location2.Y) / 2)
                aLink.Region1 = GetNetworkFieldValue(values, region1)
                aLink.Region2 = GetNetworkFieldValue(values, region2)
                ' Truncating groups regions by prefix; with a length of 3, "ABCDE" and "ABCXY"
                ' both become region "ABC".
                If Config.ImportRegion1FieldLength > 0 Then aLink.Region1 = Microsoft.VisualBasic.Left(aLink.Region1, Config.ImportRegion1FieldLength)
                If Config.ImportRegion2FieldLength > 0 Then aLink.Region2 = Microsoft.VisualBasic.Left(aLink.Region2, Config.ImportRegion2FieldLength)
                Links.Add(aLink)
                pairs.Add(pairKey, aLink.Key)
                ' Point is a value type inside the structure, so each node is copied, changed and
                ' written back to the dictionary.
                For Each key As String In {key1, key2}
                    node = nodes(key)
                    node.link_count += 1
                    nodes(key) = node
                Next

                rect = Rectangle.FromLTRB(Math.Min(aLink.Location1.X, aLink.Location2.X), Math.Min(aLink.Location1.Y, aLink.Location2.Y), Math.Max(aLink.Location1.X, aLink.Location2.X), Math.Max(aLink.Location1.Y, aLink.Location2.Y))
                ' The first link sets the extent directly because a union with the default empty
                ' rectangle at (0,0) would stretch the extent to the origin. The check on Count =
                ' 1 identifies the first link only if Links starts empty, which Load arranges by
                ' calling ClearAll first.
                If Links.Count = 1 Then extent = rect Else extent = Rectangle.Union(extent, rect)
                AddToRegion(region1Zoom, aLink.Region1, rect)
                AddToRegion(region2Zoom, aLink.Region2, rect)
            End If

            ' Direction 1 is the approach at Intersection2, where this row's travel arrives.
            dir = If(CStr(nodes(key2).id) = aLink.Intersection2, 1, 0)
            ' Only the listed words, ignoring case, set NoAssess; any other value, including a
            ' blank or a missing field, leaves it unchanged, so a flag set by an earlier row stays
            ' set.
            Select Case GetNetworkFieldValue(values, noAssess).ToUpper
                Case "1", "Y", "YES", "T", "TRUE"
                    aLink.NoAssess(dir) = True
            End Select
            AddMatchedAttributes(fieldNames, values, Config.ImportPNFieldNames, Config.ImportPNMatchText, aLink.PrincipalNetworks)
            AddMatchedAttributes(fieldNames, values, Config.ImportRTFieldNames, Config.ImportRTMatchText, aLink.PriorityRoutes)
            AddMatchedAttributes(fieldNames, values, Config.ImportPlaceFieldNames, Config.ImportPlaceMatchText, aLink.Places)

            ' Each ImportData field gives a base-case level 2 assessment of its mode and period;
            ' a thruput and a LOS field of the same mode and period share one assessment.
            For i As Integer = 0 To MAX_IMPORTDATA_ROWS
                value = GetNetworkFieldValue(values, dataIdx(i))
                If Config.ImportDataTypes(i) <> ImportDataType.None And value <> "" Then
                    assess = New clsAssessment
                    assess.LinkDirection = dir
                    assess.Level = 2
                    assess.OptionNum = 0
                    assess.Mode = Config.ImportDataModes(i)
                    assess.Period = Config.ImportDataPeriods(i)
                    assess.SetKey()
                    ' When another field has already made the assessment for this direction, mode
                    ' and period, it is reused; a second thruput or LOS field for the same key
                    ' overwrites the earlier value.
                    If aLink.AssessmentList.Contains(assess.Key) Then
                        assess = aLink.Assessment(assess.Key)
                    Else
                        aLink.AddAssessment(assess)
                    End If
                    If Config.ImportDataTypes(i) = ImportDataType.Thruput Then
                        assess.ThruPut = value
                    Else
                        assess.OptionLOS = value
                    End If
                End If
            Next
        End While
        parser.Close()

        ' Only the end points of kept links become intersections.
        For Each node In nodes.Values
            ' The node id becomes the intersection key, matching the Intersection1 and
            ' Intersection2 strings stored on the links.
            If node.link_count > 0 Then Intersections.Add(node.location, 50, CStr(node.id))
        Next
        ' A negative config value turns the default off; otherwise every link that matched no
        ' place field gets that place index.
        If Config.ImportDefaultPedPriorityPlace >= 0 Then
            For Each aLink In Links.List
                If aLink.Places.Count = 0 Then aLink.Places.Add(Config.ImportDefaultPedPriorityPlace)
            Next
        End If

        ' The combos are disabled while refilled so their handlers do not run.
        tlscboRegion1Zoom.Enabled = False
        tlscboRegion1Zoom.Items.Clear()
        tlscboRegion1Zoom.Items.AddRange(region1Zoom.Keys.ToArray)
        tlscboRegion1Zoom.Enabled = True
        tlscboRegion2Zoom.Enabled = False
        tlscboRegion2Zoom.Items.Clear()
        tlscboRegion2Zoom.Items.AddRange(region2Zoom.Keys.ToArray)
        tlscboRegion2Zoom.Enabled = True

        ' Start with the whole network in view, with a small border.
        If Links.Count > 0 Then
            MapCentre = New Point(extent.X + extent.Width / 2, extent.Y + extent.Height / 2)
            ' The fit uses the tighter axis, with a 10% border; for a 10000x5000 extent in an
            ' 800x600 picture, min(0.08, 0.12) * 0.9 gives 0.072.
            MapScale = Math.Min(picMap.Width / extent.Width, picMap.Height / extent.Height) * 0.9
        End If

        ' The saved file is the one Import_Button_Click opens later.
        SaveFile(False, My.Application.Info.DirectoryPath & "\" & "NFAnetwork.calnetix")
    End Sub

    ''' <summary>
    ''' Returns the key of the intersection at location, snapped to ImportMinDistBtnInter; a new
    ''' key makes a new intersection at location.
    ''' </summary>
    Private Function GetNetworkNode(ByVal nodes As Dictionary(Of String, intersectiontype), ByVal location As Point) As String
        ' Snapping to a grid is how nearby ends merge. Two points share a node only when they
        ' round to the same grid point, so points that straddle a grid boundary stay separate even
        ' when they are close.
        Dim key As String = GetLocationKey(location, Config.ImportMinDistBtnInter)
        If Not nodes.ContainsKey(key) Then
            Dim node As New intersectiontype
            ' Ids run from 1 in the order points are first seen; nodes are never removed here, so
            ' ids stay unique.
            node.id = nodes.Count + 1
            node.location = location
            nodes.Add(key, node)
        End If
        Return key
    End Function

    ''' <summary>
    ''' The trimmed value at index, or "" when the index is -1 or past the end of the row.
    ''' </summary>
    Private Function GetNetworkFieldValue(ByVal values() As String, ByVal index As Integer) As String
        If index < 0 Or index >= values.Length Then Return ""
        Return values(index).Trim
    End Function

    ''' <summary>
    ''' Adds each index i whose field names(i) holds texts(i) (ignoring case), or anything when
    ''' texts(i) is blank.
    ''' </summary>
    Private Sub AddMatchedAttributes(ByVal fieldNames() As String, ByVal values() As String, ByVal names As List(Of String), ByVal texts As List(Of String), ByVal attributes As List(Of Integer))
        Dim value As String
        ' Entries are paired by position, and any entry beyond the shorter list is ignored; the
        ' index i, not the matched text, is what gets stored.
        For i As Integer = 0 To Math.Min(names.Count, texts.Count) - 1
            If names(i).Trim <> "" Then
                value = GetNetworkFieldValue(values, GetNetworkFieldIndex(fieldNames, names(i)))
                ' Example: names(2) = "Route" and texts(2) = "yes" with a row value "YES" adds 2;
                ' with texts(2) blank, any non-blank value adds it.
                If value <> "" And (texts(i).Trim = "" Or String.Equals(value, texts(i).Trim, StringComparison.OrdinalIgnoreCase)) Then
                    ' Duplicates are skipped because several rows can merge into one link and
                    ' match the same entry.
                    If Not attributes.Contains(i) Then attributes.Add(i)
                End If
            End If
        Next
    End Sub

    Private Sub AddToRegion(ByVal regionZoom As SortedList(Of String, Rectangle), ByVal region As String, ByVal rect As Rectangle)
        If region = "" Then Exit Sub
        ' Each region's rectangle grows to cover every link tagged with it, which is what the
        ' region-zoom handlers fit to.
        If regionZoom.ContainsKey(region) Then rect = Rectangle.Union(regionZoom(region), rect)
        regionZoom(region) = rect
    End Sub

    Private Function GetNetworkFieldIndex(ByVal fieldNames() As String, ByVal fieldName As String, Optional ByVal critical As Boolean = False) As Integer
        Dim i As Integer

        For i = 0 To fieldNames.Count - 1
            If fieldNames(i).Trim <> "" Then
                ' Names are compared after trimming and are case-sensitive; the first matching
                ' column wins.
                If fieldNames(i).Trim = fieldName.Trim Then
                    Return i
                End If
            End If
        Next
        If critical Then
            MsgBox("Field name: " & fieldName & " not found in NFAnetwork.csv", MsgBoxStyle.Critical)
            ' Close only closes the form; the caller still has to stop on -1, as
            ' CreateWholeNetworkFile does.
            Me.Close()
        End If
        Return -1
    End Function

    ''' <summary>
    ''' The two points are ordered by X, then Y, so a pair gives the same key from either end.
    ''' </summary>
    Private Function GetLocationPairKey(ByVal loc1 As Point, ByVal loc2 As Point) As String
        ' Example: (5,2) with (3,9) and (3,9) with (5,2) both give "{X=3,Y=9}{X=5,Y=2}", so a link
        ' is found from either direction.
        If loc1.X > loc2.X Or (loc1.X = loc2.X And loc1.Y > loc2.Y) Then
            Return loc2.ToString & loc1.ToString
        Else
            Return loc1.ToString & loc2.ToString
        End If
    End Function

    Private Function GetLocationKey(ByVal loc As Point, ByVal rounding As Integer) As String
        Dim pt As New Point
        pt.X = loc.X
        pt.Y = loc.Y
        If rounding > 0 Then
            ' CInt rounds to the nearest value, with halves going to the even number. At a
            ' rounding of 10, (123, 47) becomes (120, 50), and X = 125 gives 120 because 12.5
            ' rounds to 12.
            pt.X = CInt((pt.X / rounding)) * rounding
            pt.Y = CInt((pt.Y / rounding)) * rounding
        End If
        Return pt.ToString
    End Function

    ''' <summary>
    ''' Takes map coordinates and tests each end and the midpoint against the visible area in map
    ''' units; a link is drawn when any of the three lies inside. Callers must ensure MapScale is
    ''' not 0.
    ''' </summary>
    Public Function LinkOnScreen(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Boolean
        Dim par1, par2 As Point
        'check centre first
        Dim LinkCentreX As Integer = (x1 + x2) / 2
        Dim LinkCentreY As Integer = (y1 + y2) / 2

        ' The half-sizes in map units are the picture's half-size divided by MapScale; at width
        ' 800 and scale 0.1 the visible X range is MapCentre.X plus or minus 4000.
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
        ' Labels are drawn only in DrawMap, so toggling them needs a full redraw.
        DrawMap()
    End Sub
End Class
