Imports CALNETIX
Imports CALNETIX.Elmetia
Imports CALNETIX.Elmetia.AssessmentShapefile
Imports CALNETIX.Elmetia.NetworkShapefile
Imports DotSpatial.Data

''' <summary>
''' Assessment data to and from a set of shapefiles (frmConversion), the network shapefile to the
''' network CSV, and the choice of the network CSV source (frmNetworkSources).
''' </summary>
Public Class ShapefileTests

    ''' <summary>
    ''' A line shapefile of two roads with the fields of the shipped field mapping: a side road (key 9)
    ''' first, then High St (key 1, the link of StartupTests.MakeSmallNetwork) from west to east.
    ''' </summary>
    Private Shared Sub WriteRoads(ByVal file As String, ParamArray extraFields As String())
        ' Every attribute column, the coordinates included, is added as a String column. The line
        ' geometry is built separately from the same numbers.
        Dim roads As New FeatureSet(DotSpatial.Topology.FeatureType.Line)
        For Each name As String In {"CALNETIX_ID", "ROAD_NAME", "START_X", "START_Y", "END_X", "END_Y"}.Concat(extraFields)
            roads.DataTable.Columns.Add(name, GetType(String))
        Next
        ' Side St comes first and carries a comma in its name; the CSV conversion must quote that
        ' field. It runs south from Y 2400300 to meet High St's west end at (2500000, 2400000).
        For Each road As Object() In {New Object() {"9", "Side St, North", 2500000, 2400300, 2500000, 2400000},
                                      New Object() {"1", "High St", 2500000, 2400000, 2500400, 2400000}}
            Dim line As New DotSpatial.Topology.LineString({New DotSpatial.Topology.Coordinate(road(2), road(3)), New DotSpatial.Topology.Coordinate(road(4), road(5))})
            Dim feature As New Feature(line)
            roads.Features.Add(feature)
            ' Only the six standard fields are filled. Any extra field, such as SPEED, is present
            ' but left empty.
            For i As Integer = 0 To 5
                feature.DataRow(i) = road(i)
            Next
        Next
        ' The target folder may not yet exist. SaveAs is called with overwrite True, so a second
        ' write to the same path replaces the files.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        roads.SaveAs(file, True)
    End Sub

    ''' <summary>
    ''' Opens frmConversion, picks the action, picks the folder in the folder dialog, presses Convert
    ''' Data and answers the message that follows.
    ''' </summary>
    Private Shared Function Convert(ByVal folder As String, ByVal export As Boolean) As frmConversion
        Dim form As New frmConversion
        ' The form is shown, not opened modally, so the calls below can find and press its
        ' controls directly.
        form.Show()
        App.Find(Of RadioButton)(form, If(export, "optExport", "optImport")).Checked = True
        Directory.CreateDirectory(folder)
        ' SelectedPath is set before the browse click, so pressing OK in the folder dialog accepts
        ' this folder.
        form.dlgSelectFolder.SelectedPath = folder
        App.WhenDialogOpens("", Sub(browse) browse.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
        App.Find(Of Button)(form, "btnSelectFolder").PerformClick()
        ' This closes the message shown after conversion. The handler is registered before Convert
        ' Data is pressed, because that press raises the message.
        App.WhenDialogOpens("", Sub(box) box.Close())
        App.Find(Of Button)(form, "btnStartConversion").PerformClick()
        ' Callers check IsDisposed on the returned form; after a completed conversion, the form
        ' has closed itself.
        Return form
    End Function

    <Fact>
    Public Sub ExportedNetworkAndAssessmentsImportBack()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    Dim link As clsLink = basMain.Links.List.Item(0)
                    ' There are two assessments on one link: the default direction with "1100
                    ' veh/h" and LOS C, and direction 1. Direction 1's comment contains a comma,
                    ' which must survive the shapefile attribute round trip.
                    link.AddAssessment(New clsAssessment With {.Level = 2, .ThruPut = "1100 veh/h", .OptionLOS = "C"})
                    link.AddAssessment(New clsAssessment With {.Level = 2, .LinkDirection = 1, .ThruPut = "900 veh/h", .CommentsA = "Tram stop, busy"})
                    ' Export takes each link's line from the network shapefile by key. Key 1 must
                    ' therefore be present there.
                    WriteRoads(basCalnetixHelper.GetCalnetixNetworkShapefilePath())
                    Dim folder As String = Path.Combine(App.WorkFolder, "export")

                    Assert.True(Convert(folder, True).IsDisposed)
                    ' Clearing between export and import means everything asserted below comes
                    ' from the exported files.
                    basMain.ClearAll()
                    Assert.True(Convert(folder, False).IsDisposed)

                    Assert.Equal(2, basMain.Intersections.List.Count)
                    link = basMain.Links.List.Item(0)
                    Assert.Equal("High St", link.ID)
                    ' The link comes back at map point (2700, 2400), not at the shapefile
                    ' coordinate 2500400.
                    Assert.Equal(New Point(2700, 2400), link.Location2)
                    Assert.Equal(2, link.AssessmentList.Count)
                    Assert.Equal("900 veh/h", link.AssessmentList.Single(Function(a) a.LinkDirection = 1).ThruPut)
                    Assert.Equal("Tram stop, busy", link.AssessmentList.Single(Function(a) a.LinkDirection = 1).CommentsA)
                End Sub)
    End Sub

    <Fact>
    Public Sub ExportTakesEachLinkLineByItsKeyAndCutsFieldNamesToTen()
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    ' The option is named so the exported table row for option 1 can be selected
                    ' by "Bus lanes".
                    basMain.Project.Options(1) = "Bus lanes"
                    Dim link As clsLink = basMain.Links.List.Item(0)
                    link.AddAssessment(New clsAssessment With {.Level = 2, .ThruPut = "1100 veh/h"})
                    link.AddAssessment(New clsAssessment With {.Level = 2, .OptionNum = 1, .ThruPut = "900 veh/h"})
                    basMain.Links.UpdateAllAssessments()
                    WriteRoads(basCalnetixHelper.GetCalnetixNetworkShapefilePath())
                    Dim folder As String = Path.Combine(App.WorkFolder, "rules")

                    Convert(folder, True)

                    ' Feature 0 carries High St's shapefile coordinates rather than the map points
                    ' 2300 to 2700. Side St, which is first in the network shapefile, is not
                    ' taken: the line is found by key 1.
                    Dim line As IList(Of DotSpatial.Topology.Coordinate) = Shapefile.OpenFile(Path.Combine(folder, "calnetix-link.shp")).Features(0).Coordinates
                    Assert.Equal({2500000.0, 2400000.0, 2500400.0, 2400000.0}, {line(0).X, line(0).Y, line(1).X, line(1).Y})
                    ' DBF field names are cut to ten characters, so "BaseThruPut" (11) becomes
                    ' "BaseThruPu", while "ThruPut" (7) stays whole. Option 0's "1100 veh/h"
                    ' appears as the base thruput on option 1's row.
                    Dim table As DataTable = Shapefile.OpenFile(Path.Combine(folder, "table-L2.shp")).DataTable
                    Dim row As DataRow = table.Select("Option = 'Bus lanes' AND Period = 'AM Peak' AND Mode = '" & basMain.Config.ModeDesc(0, 0) & "'")(0)
                    Assert.Equal("1100 veh/h", row("BaseThruPu"))
                    Assert.Equal("900 veh/h", row("ThruPut"))
                End Sub)
    End Sub

    <Fact>
    Public Sub ImportListsTheMissingShapefiles()
        App.Run(Sub()
                    ' The separator is appended because the file names are joined to the folder by
                    ' plain concatenation.
                    Dim folder As String = Path.Combine(App.WorkFolder, "partial") & Path.DirectorySeparatorChar
                    Directory.CreateDirectory(folder)
                    File.WriteAllText(folder & "calnetix-link.shp", "")
                    ' Only the (empty) link file exists, so the other two required names are
                    ' returned in this order.
                    Assert.Equal({"calnetix-inter.shp", "calnetix-assess.shp"}, CheckForMissingImportDataFiles(folder))
                End Sub)
    End Sub

    <Fact>
    Public Sub NetworkShapefileBecomesTheNetworkCsv()
        App.Run(Sub()
                    Dim roads As String = Path.Combine(App.WorkFolder, "roads", "roads.shp")
                    WriteRoads(roads)
                    ' The CSV destination is pointed into the work folder, away from any real
                    ' network CSV.
                    basMain.CALNETIXNetworkCSVlocation = Path.Combine(App.WorkFolder, "CALNETIXNetwork.csv")
                    Dim network As String = basCalnetixHelper.GetCalnetixNetworkShapefilePath()
                    ' The network .dbf is removed first, so the byte comparison below can only
                    ' pass if the conversion copied it.
                    File.Delete(Path.ChangeExtension(network, ".dbf"))

                    Assert.True(ConvertShapefileNetworkToCsv(roads))

                    ' The comma in "Side St, North" is quoted, and the coordinates are written
                    ' exactly as stored.
                    Assert.Equal({"CALNETIX_ID,ROAD_NAME,START_X,START_Y,END_X,END_Y",
                                  "9,""Side St, North"",2500000,2400300,2500000,2400000",
                                  "1,High St,2500000,2400000,2500400,2400000"}, File.ReadAllLines(basMain.CALNETIXNetworkCSVlocation))
                    ' The source .dbf is copied byte for byte to the network shapefile's path.
                    Assert.Equal(File.ReadAllBytes(Path.ChangeExtension(roads, ".dbf")), File.ReadAllBytes(Path.ChangeExtension(network, ".dbf")))
                End Sub)
    End Sub

    <Fact>
    Public Sub NetworkShapefileWithAnUnmappedFieldIsNotConverted()
        App.Run(Sub()
                    Dim roads As String = Path.Combine(App.WorkFolder, "speeds", "speeds.shp")
                    ' SPEED is an extra field with no mapping.
                    WriteRoads(roads, "SPEED")
                    basMain.CALNETIXNetworkCSVlocation = Path.Combine(App.WorkFolder, "CALNETIXNetwork.csv")
                    ' A CSV is written in advance so the test can show that a refused conversion
                    ' leaves it unchanged.
                    File.WriteAllText(basMain.CALNETIXNetworkCSVlocation, "CALNETIX_ID,ROAD_NAME" & vbCrLf & "1,High St" & vbCrLf)
                    Dim network As String = basCalnetixHelper.GetCalnetixNetworkShapefilePath()
                    File.Delete(Path.ChangeExtension(network, ".dbf"))
                    ' This closes the message about the unmapped field.
                    App.WhenDialogOpens("", Sub(box) box.Close())

                    Assert.False(ConvertShapefileNetworkToCsv(roads))
                    ' When the conversion is refused, the .dbf is not copied.
                    Assert.False(File.Exists(Path.ChangeExtension(network, ".dbf")))
                    ' The current network CSV is left as it was.
                    Assert.Equal({"CALNETIX_ID,ROAD_NAME", "1,High St"}, File.ReadAllLines(basMain.CALNETIXNetworkCSVlocation))
                End Sub)
    End Sub

    <Fact>
    Public Sub NetworkCsvSourceIsTakenFromTheServerPath()
        App.Run(Sub()
                    basMain.ClearAll()
                    Dim server As String = Path.Combine(App.WorkFolder, "server")
                    Directory.CreateDirectory(server)
                    ' The server CSV needs only a header line for this test.
                    File.WriteAllText(Path.Combine(server, "CALNETIXNetwork.csv"), "CALNETIX_ID" & vbCrLf)
                    basMain.Config.ImportCSVPath = server
                    ' With the local CSV beside the network shapefile removed, the local source
                    ' button is expected to be disabled.
                    File.Delete(Path.ChangeExtension(basCalnetixHelper.GetCalnetixNetworkShapefilePath(), ".csv"))

                    Dim form As New frmNetworkSources
                    form.Show()
                    Assert.False(App.Find(Of Button)(form, "btnFromLocal").Enabled)
                    App.Find(Of Button)(form, "btnFromServer").PerformClick()

                    ' Choosing the server closes the form and points the CSV location at the
                    ' server copy.
                    Assert.True(form.IsDisposed)
                    Assert.Equal(Path.Combine(server, "CALNETIXNetwork.csv"), basMain.CALNETIXNetworkCSVlocation)
                End Sub)
    End Sub

End Class
