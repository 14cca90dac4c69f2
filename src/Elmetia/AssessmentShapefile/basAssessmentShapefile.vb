' Moves a project's intersections, links and link assessments between the in-memory collections
' and a folder that holds a text config file and several shapefiles. Import clears all state,
' reads the config, then intersections, links and assessments in that order, because each
' assessment is attached to a link found by key, and finally tidies and recomputes the data.
' Export keeps the EPSG code in a module field, writes the config, links, intersections and
' assessments, and then has three derived data sets save themselves with the same code. Link and
' assessment line geometry is not taken from the model but copied from the network shapefile,
' matching its CALNETIX_ID attribute to each link key. Every attribute is written as a string and
' converted back implicitly on import.
Imports DotSpatial.Data
Imports DotSpatial.Projections
Imports DotSpatial.Topology

Namespace Elmetia.AssessmentShapefile
Module basAssessmentShapefile
    ''' <summary>
    ''' Set only by ConvertAssessmentToShapefile, then read by each writer and passed to the derived
    ''' data sets, so the writers must run after it is assigned.
    ''' </summary>
    Dim ProjectionEpsgCode As Integer

    ''' <summary>
    ''' Each name is appended directly to the folder path, so callers must pass folders that end
    ''' with a path separator. Import and export use the same names, so a folder that has been
    ''' written can be read back.
    ''' </summary>
    Private FILE_NAME_CONFIG As String = "config.txt"
    Private FILE_NAME_INTERSECTIONS As String = "calnetix-inter.shp"
    Private FILE_NAME_LINKS As String = "calnetix-link.shp"
    Private FILE_NAME_ASSESSMENTS As String = "calnetix-assess.shp"
    Private FILE_NAME_TABLEVIEW_L1 As String = "table-L1.shp"
    Private FILE_NAME_TABLEVIEW_L2 As String = "table-L2.shp"
    Private FILE_NAME_OP_GAP As String = "op-gap.shp"

    ''' <summary>
    ''' Replaces everything in memory with the folder's contents. Steps run in a fixed order: the
    ''' config comes first, and links must exist before assessments can attach to them.
    ''' </summary>
    Public Sub ImportDataFromShapefile(ByVal inputFolder As String)
        ' Clears first so that imported records are not appended to whatever was loaded before.
        ClearAll()
        ReadConfig(inputFolder)
        ReadIntersectionShapefile(inputFolder)
        ReadLinkShapefile(inputFolder)
        ReadAssessmentShapefile(inputFolder)
        CleanUpData()

        ' Assessment results are recomputed after loading and cleanup, not read back as final
        ' values.
        Links.UpdateAllAssessments()

        DataHasChanged = True
        ' Runs after CurrentOptions.Load, so it overrides whatever value the config file held for
        ' this option.
        CurrentOptions.CALNETIX_Option = 0
    End Sub

    ''' <summary>
    ''' Returns the names of the three shapefiles whose .shp file is absent; an empty list means all
    ''' are present. The config file is not checked.
    ''' </summary>
    Public Function CheckForMissingImportDataFiles(ByVal inputFolder As String) As List(Of String)
        Dim missingFiles As New List(Of String)
        Dim fileNames As String() = {FILE_NAME_INTERSECTIONS, FILE_NAME_LINKS, FILE_NAME_ASSESSMENTS}

        For Each fileName As String In fileNames
            If Not System.IO.File.Exists(inputFolder & fileName) Then
                missingFiles.Add(fileName)
            End If
        Next

        Return missingFiles
    End Function

    ''' <summary>
    ''' The same file name is given to Config, Project and CurrentOptions, and each loads its part
    ''' of the file. The two Config setup calls depend on Config.Load having run first.
    ''' </summary>
    Private Sub ReadConfig(ByVal inputFolder As String)
        Dim fileName As String = inputFolder & FILE_NAME_CONFIG

        Config.Load(fileName)
        Config.SetInterfaceDescriptors()
        Config.LoadModeImages()
        Project.Load(fileName)
        CurrentOptions.Load(fileName)
    End Sub

    Private Sub ReadIntersectionShapefile(ByVal inputFolder As String)
        Dim inputFile As String = inputFolder & FILE_NAME_INTERSECTIONS
        Dim featureData As FeatureSet = FeatureSet.Open(inputFile)

        ' Loads the attribute records into DataTable so the rows below can be read by column name.
        featureData.FillAttributes()

        Dim table As DataTable = featureData.DataTable
        ' One clsIntersection per row. Position comes from the X, Y, sX and sY attribute columns;
        ' the point geometry of each feature is not read.
        For i As Integer = 0 To table.Rows.Count - 1
            Dim inter As New clsIntersection

            ' Cell values are Objects converted implicitly to the property types. Only SignalID is
            ' checked for DBNull, so every other column is expected to hold a value.
            inter.Key = table.Rows(i)("Key")
            inter.Diameter = table.Rows(i)("Diameter")

            inter.ID = table.Rows(i)("ID")
            inter.IDDisplayOffsetY = table.Rows(i)("IDOffsetY")
            inter.IDDisplayOffsetX = table.Rows(i)("IDOffsetX")
            inter.IDVertical = table.Rows(i)("IDVertical")
            inter.fontBold = table.Rows(i)("fontBold")
            inter.underlineText = table.Rows(i)("underline")
            inter.fontSize = table.Rows(i)("fontSize")

            inter.Location.X = table.Rows(i)("X")
            inter.Location.Y = table.Rows(i)("Y")
            inter.singleX = table.Rows(i)("sX")
            inter.singleY = table.Rows(i)("sY")

            ' A null SignalID leaves the property at whatever value the new object already has.
            If Not table.Rows(i)("SignalID") Is DBNull.Value Then
                inter.SignalID = table.Rows(i)("SignalID")
            End If

            Intersections.List.Add(inter)
        Next
    End Sub

    Private Sub ReadLinkShapefile(ByVal inputFolder As String)
        Dim inputFile As String = inputFolder & FILE_NAME_LINKS
        Dim featureData As FeatureSet = FeatureSet.Open(inputFile)

        featureData.FillAttributes()

        Dim table As DataTable = featureData.DataTable
        ' One clsLink per row, appended in file order with no check for duplicate keys.
        For i As Integer = 0 To table.Rows.Count - 1
            Dim link As New clsLink

            link.Key = table.Rows(i)("Key")
            link.ID = table.Rows(i)("ID")
            link.IDDisplayOffsetY = table.Rows(i)("IDOffsetY")
            link.IDDisplayOffsetX = table.Rows(i)("IDOffsetX")
            link.IDVertical = table.Rows(i)("IDVertical")
            link.fontBold = table.Rows(i)("fontBold")
            link.underlineText = table.Rows(i)("underline")
            link.fontSize = table.Rows(i)("fontSize")
            link.ShowIcons = table.Rows(i)("ShowIcons")
            link.IgnoreThruLinkRPF = table.Rows(i)("IgnThruRPF")

            link.Intersection1 = table.Rows(i)("Inter1")
            link.Intersection2 = table.Rows(i)("Inter2")
            ' System.Drawing.Point holds integers, so the stored coordinate text must convert to
            ' whole numbers.
            link.Location = New System.Drawing.Point(table.Rows(i)("X"), table.Rows(i)("Y"))
            link.Location1 = New System.Drawing.Point(table.Rows(i)("X1"), table.Rows(i)("Y1"))
            link.Location2 = New System.Drawing.Point(table.Rows(i)("X2"), table.Rows(i)("Y2"))

            ' The cell holds comma-separated integers, e.g. "3,7" adds 3 and 7 to PriorityRoutes.
            ' Integer.Parse throws on any element that is not a whole number.
            If Not table.Rows(i)("PriortyRte") Is DBNull.Value Then
                Dim s As String() = CType(table.Rows(i)("PriortyRte"), String).Split(",")
                link.PriorityRoutes.AddRange((From n As String In s Select Integer.Parse(n)).ToList)
            End If

            If Not table.Rows(i)("PrincNwk") Is DBNull.Value Then
                Dim s As String() = CType(table.Rows(i)("PrincNwk"), String).Split(",")
                link.PrincipalNetworks.AddRange((From n As String In s Select Integer.Parse(n)).ToList)
            End If

            If Not table.Rows(i)("Place") Is DBNull.Value Then
                Dim s As String() = CType(table.Rows(i)("Place"), String).Split(",")
                link.Places.AddRange((From n As String In s Select Integer.Parse(n)).ToList)
            End If

            ' Values are stored by position: "a,b" sets NoAssess(0) and NoAssess(1). NoAssess must
            ' already have at least as many slots as there are values.
            If Not table.Rows(i)("NoAssess") Is DBNull.Value Then
                Dim s As String() = CType(table.Rows(i)("NoAssess"), String).Split(",")
                For j As Integer = 0 To s.Count - 1
                    link.NoAssess(j) = s(j)
                Next
            End If

            Links.List.Add(link)
        Next
    End Sub

    ''' <summary>
    ''' Each row becomes one clsAssessment, which is attached to the link named in its Link column.
    ''' </summary>
    Private Sub ReadAssessmentShapefile(ByVal inputFolder As String)
        Dim inputFile As String = inputFolder & FILE_NAME_ASSESSMENTS
        Dim featureData As FeatureSet = FeatureSet.Open(inputFile)

        featureData.FillAttributes()

        Dim table As DataTable = featureData.DataTable
        For i As Integer = 0 To table.Rows.Count - 1
            Dim ass As New clsAssessment

            Dim linkKey As String = table.Rows(i)("Link")
            ass.LinkDirection = table.Rows(i)("Direction")
            ass.Level = table.Rows(i)("Level")
            ass.Period = table.Rows(i)("Period")
            ass.OptionNum = table.Rows(i)("Option")
            ass.AssessmentType = table.Rows(i)("Type")
            ass.Mode = table.Rows(i)("Mode")

            ' Each of these columns is optional; on DBNull the property keeps the default set by
            ' the new clsAssessment.
            If Not table.Rows(i)("Thruput") Is DBNull.Value Then
                ass.ThruPut = table.Rows(i)("Thruput")
            End If
            If Not table.Rows(i)("BasThruPut") Is DBNull.Value Then
                ass.BaseThruPut = table.Rows(i)("BasThruPut")
            End If
            If Not table.Rows(i)("LOSChange") Is DBNull.Value Then
                ass.LOSChange = table.Rows(i)("LOSChange")
            End If
            If Not table.Rows(i)("Confidence") Is DBNull.Value Then
                ass.Confidence = table.Rows(i)("Confidence")
            End If
            If Not table.Rows(i)("OptionLOS") Is DBNull.Value Then
                ass.OptionLOS = table.Rows(i)("OptionLOS")
            End If
            If Not table.Rows(i)("LOSChgPost") Is DBNull.Value Then
                ass.LOSChange_post = table.Rows(i)("LOSChgPost")
            End If
            If Not table.Rows(i)("ConfidPost") Is DBNull.Value Then
                ass.Confidence_post = table.Rows(i)("ConfidPost")
            End If
            If Not table.Rows(i)("LOSPost") Is DBNull.Value Then
                ass.LOS_post = table.Rows(i)("LOSPost")
            End If
            If Not table.Rows(i)("CommentsA") Is DBNull.Value Then
                ass.CommentsA = table.Rows(i)("CommentsA")
            End If
            If Not table.Rows(i)("CommentsB") Is DBNull.Value Then
                ass.CommentsB = table.Rows(i)("CommentsB")
            End If
            If Not table.Rows(i)("CommentsC") Is DBNull.Value Then
                ass.CommentsC = table.Rows(i)("CommentsC")
            End If

            ' Rows that name a link key not loaded from the links file are dropped without notice.
            If Links.Exists(linkKey) Then
                Links.Item(linkKey).AddAssessment(ass)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the whole model to outputFolder. The code is stored first because every writer and
    ''' derived data set below projects its output with it.
    ''' </summary>
    Public Sub ConvertAssessmentToShapefile(ByVal outputFolder As String, ByVal projectionCode As Integer)
        ProjectionEpsgCode = projectionCode

        WriteConfig(outputFolder)
        WriteLinkShapefile(outputFolder)
        WriteIntersectionShapefile(outputFolder)
        WriteAssessmentShapefile(outputFolder)

        ' Typed as the base class so that one variable can hold each of the three derived data
        ' sets in turn. Each one is built with the EPSG code and writes its own output into
        ' outputFolder.
        Dim data As clsAssessmentData

        data = New clsOperatingGapData(ProjectionEpsgCode)
        data.SaveToShapefile(outputFolder)

        data = New clsTableviewLevel1Data(ProjectionEpsgCode)
        data.SaveToShapefile(outputFolder)

        data = New clsTableviewLevel2Data(ProjectionEpsgCode)
        data.SaveToShapefile(outputFolder)
    End Sub

    ''' <summary>
    ''' Config, CurrentOptions and Project each write in turn to one file, opened with a legacy VB
    ''' file number; ReadConfig later hands the same file to each of their Load methods.
    ''' </summary>
    Private Sub WriteConfig(ByVal outputFolder As String)
        Dim fileName As String = outputFolder & FILE_NAME_CONFIG
        ' FreeFile returns a file number not currently in use, which FileOpen and the Save calls
        ' share.
        Dim fileNum As Integer = FreeFile()

        FileOpen(fileNum, fileName, OpenMode.Output)

        Config.Save(fileNum)
        CurrentOptions.Save(fileNum)
        Project.Save(fileNum)

        ' FileClose with no arguments closes every file opened through FileOpen, not only fileNum.
        FileClose()
    End Sub

    Private Sub WriteLinkShapefile(ByVal outputFolder As String)
        ' The network shapefile is the only source of link geometry. It is disposed after the
        ' output is saved.
        Dim inShpFile As Shapefile = Shapefile.OpenFile(GetCalnetixNetworkShapefilePath)
        Dim inFeatureSet As FeatureSet

        Dim fileName As String = outputFolder & FILE_NAME_LINKS
        Dim feature As New Feature

        ' Every column is typed String, so numbers and flags are stored as text and rely on
        ' implicit conversion when read back.
        inFeatureSet = New FeatureSet(FeatureType.Line)
        inFeatureSet.Projection = ProjectionInfo.FromEpsgCode(ProjectionEpsgCode)
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Key", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("ID", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("IDOffsetY", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("IDOffsetX", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("IDVertical", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("fontBold", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("underline", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("fontSize", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("ShowIcons", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("IgnThruRPF", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Inter1", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Inter2", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("X", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Y", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("X1", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Y1", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("X2", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Y2", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("PriortyRte", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("PrincNwk", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Place", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("NoAssess", GetType(String)))

        For Each link As clsLink In Links.List
            ' Single quotes in the key are doubled for the attribute filter, so key A'1 becomes
            ' [CALNETIX_ID]='A''1'. Every link key must exist in the network shapefile. Only the first
            ' match is used, and an empty result makes matches(0) throw.
            Dim matches As List(Of IFeature) = inShpFile.SelectByAttribute("[CALNETIX_ID]='" & Replace(link.Key, "'", "''") & "'")
            ' The line geometry is taken from the network feature; the link's Location fields go
            ' only into attributes.
            Dim geometry As New LineString(matches(0).Coordinates)
            feature = New Feature(geometry)
            inFeatureSet.Features.Add(feature)

            feature.DataRow.BeginEdit()
            feature.DataRow("Key") = link.Key
            feature.DataRow("ID") = link.ID
            feature.DataRow("IDOffsetY") = link.IDDisplayOffsetY
            feature.DataRow("IDOffsetX") = link.IDDisplayOffsetX
            feature.DataRow("IDVertical") = link.IDVertical
            feature.DataRow("fontBold") = link.fontBold
            feature.DataRow("underline") = link.underlineText
            feature.DataRow("fontSize") = link.fontSize
            feature.DataRow("ShowIcons") = link.ShowIcons
            feature.DataRow("IgnThruRPF") = link.IgnoreThruLinkRPF
            feature.DataRow("Inter1") = link.Intersection1
            feature.DataRow("Inter2") = link.Intersection2
            feature.DataRow("X") = link.Location.X
            feature.DataRow("Y") = link.Location.Y
            feature.DataRow("X1") = link.Location1.X
            feature.DataRow("Y1") = link.Location1.Y
            feature.DataRow("X2") = link.Location2.X
            feature.DataRow("Y2") = link.Location2.Y
            ' Lists are joined with commas, e.g. {3,7} becomes "3,7", the form ReadLinkShapefile
            ' splits. An empty list gives an empty string.
            feature.DataRow("PriortyRte") = String.Join(",", link.PriorityRoutes)
            feature.DataRow("PrincNwk") = String.Join(",", link.PrincipalNetworks)
            feature.DataRow("Place") = String.Join(",", link.Places)
            feature.DataRow("NoAssess") = String.Join(",", link.NoAssess)
            feature.DataRow.EndEdit()
        Next

        ' Overwrites any existing files with this name in the output folder.
        inFeatureSet.SaveAs(fileName, True)
        inShpFile.Dispose()
    End Sub

    Private Sub WriteIntersectionShapefile(ByVal outputFolder As String)
        ' Writes only intersections that some link references, placing each point at an end of
        ' that link's network geometry. Intersections not referenced by any link are not written.
        Dim inShpFile As Shapefile = Shapefile.OpenFile(GetCalnetixNetworkShapefilePath)
        Dim inFeatureSet As FeatureSet
        Dim fileName As String = outputFolder & FILE_NAME_INTERSECTIONS

        inFeatureSet = New FeatureSet(FeatureType.Point)
        inFeatureSet.Projection = ProjectionInfo.FromEpsgCode(ProjectionEpsgCode)

        inFeatureSet.DataTable.Columns.Add(New DataColumn("Key", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Diameter", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("ID", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("IDOffsetY", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("IDOffsetX", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("IDVertical", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("fontBold", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("underline", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("fontSize", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("X", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Y", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("sX", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("sY", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("SignalID", GetType(String)))

        ' Used as a set of keys already written; the values are unused. Each intersection is
        ' written once, at the first link in Links.List order that references it.
        Dim writtenInter As New Dictionary(Of String, String)

        For Each link As clsLink In Links.List
            ' matches(0) is read only inside the two branches below, so a link whose two
            ' intersections were already written needs no match in the network shapefile.
            Dim matches As List(Of IFeature) = inShpFile.SelectByAttribute("[CALNETIX_ID]='" & Replace(link.Key, "'", "''") & "'")
            Dim inter As String
            Dim x As Double
            Dim y As Double

            ' Intersection1 goes at the first vertex of the link's network line.
            If Not writtenInter.ContainsKey(link.Intersection1) Then
                inter = link.Intersection1
                x = matches(0).Coordinates(0).X
                y = matches(0).Coordinates(0).Y
                AddIntersectionFeature(inFeatureSet, inter, x, y)
                writtenInter.Add(link.Intersection1, "")
            End If

            If Not writtenInter.ContainsKey(link.Intersection2) Then
                ' Intersection2 goes at the last vertex; for a line with 5 coordinates, i is 5 and
                ' index 4 is used.
                Dim i As Integer = matches(0).Coordinates.Count
                inter = link.Intersection2
                x = matches(0).Coordinates(i - 1).X
                y = matches(0).Coordinates(i - 1).Y
                AddIntersectionFeature(inFeatureSet, inter, x, y)
                writtenInter.Add(link.Intersection2, "")
            End If
        Next

        inFeatureSet.SaveAs(fileName, True)
        inShpFile.Dispose()
    End Sub

    ''' <summary>
    ''' The point geometry uses the coordinates passed in, while the X and Y attributes keep the
    ''' intersection's stored Location. Import reads only the attributes back.
    ''' </summary>
    Private Sub AddIntersectionFeature(ByRef targetSet As FeatureSet, ByVal intersectionKey As String, ByVal xCoord As Double, ByVal yCoord As Double)
        Dim inter As clsIntersection = Intersections.Item(intersectionKey)
        Dim ix As New DotSpatial.Topology.Point(xCoord, yCoord)
        Dim feature As New Feature(ix)
        targetSet.Features.Add(feature)

        feature.DataRow.BeginEdit()
        feature.DataRow("Key") = inter.Key
        feature.DataRow("Diameter") = inter.Diameter
        feature.DataRow("ID") = inter.ID
        feature.DataRow("IDOffsetY") = inter.IDDisplayOffsetY
        feature.DataRow("IDOffsetX") = inter.IDDisplayOffsetX
        feature.DataRow("IDVertical") = inter.IDVertical
        feature.DataRow("fontBold") = inter.fontBold
        feature.DataRow("underline") = inter.underlineText
        feature.DataRow("fontSize") = inter.fontSize
        feature.DataRow("X") = inter.Location.X
        feature.DataRow("Y") = inter.Location.Y
        feature.DataRow("sX") = inter.singleX
        feature.DataRow("sY") = inter.singleY
        feature.DataRow("SignalID") = inter.SignalID
        feature.DataRow.EndEdit()
    End Sub

    ''' <summary>
    ''' Writes one line feature per assessment, each carrying its link's network geometry, so a link
    ''' with three assessments yields three overlapping lines. Links with no assessments add nothing
    ''' and never read matches(0).
    ''' </summary>
    Private Sub WriteAssessmentShapefile(ByVal outputFolder As String)
        Dim inShpFile As Shapefile = Shapefile.OpenFile(GetCalnetixNetworkShapefilePath)
        Dim inFeatureSet As FeatureSet
        Dim fileName As String = outputFolder & FILE_NAME_ASSESSMENTS

        Dim feature As New Feature

        inFeatureSet = New FeatureSet(FeatureType.Line)
        inFeatureSet.Projection = ProjectionInfo.FromEpsgCode(ProjectionEpsgCode)
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Link", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Direction", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Level", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Period", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Option", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Type", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Mode", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Thruput", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("BasThruPut", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("LOSChange", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("Confidence", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("OptionLOS", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("LOSChgPost", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("ConfidPost", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("LOSPost", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("CommentsA", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("CommentsB", GetType(String)))
        inFeatureSet.DataTable.Columns.Add(New DataColumn("CommentsC", GetType(String)))

        For Each link As clsLink In Links.List
            Dim matches As List(Of IFeature) = inShpFile.SelectByAttribute("[CALNETIX_ID]='" & Replace(link.Key, "'", "''") & "'")

            For Each ass As clsAssessment In link.AssessmentList
                Dim geometry As New LineString(matches(0).Coordinates)
                feature = New Feature(geometry)
                inFeatureSet.Features.Add(feature)

                feature.DataRow.BeginEdit()
                ' The link key is what ReadAssessmentShapefile uses to reattach the assessment to
                ' its link.
                feature.DataRow("Link") = link.Key
                feature.DataRow("Direction") = ass.LinkDirection
                feature.DataRow("Level") = ass.Level
                feature.DataRow("Period") = ass.Period
                feature.DataRow("Option") = ass.OptionNum
                feature.DataRow("Type") = ass.AssessmentType
                feature.DataRow("Mode") = ass.Mode

                ' These columns may receive empty or default property values; the import side
                ' skips only DBNull, so whatever comes back from the file is assigned.
                feature.DataRow("Thruput") = ass.ThruPut
                feature.DataRow("BasThruPut") = ass.BaseThruPut
                feature.DataRow("LOSChange") = ass.LOSChange
                feature.DataRow("Confidence") = ass.Confidence
                feature.DataRow("OptionLOS") = ass.OptionLOS
                feature.DataRow("LOSChgPost") = ass.LOSChange_post
                feature.DataRow("ConfidPost") = ass.Confidence_post
                feature.DataRow("LOSPost") = ass.LOS_post
                feature.DataRow("CommentsA") = ass.CommentsA
                feature.DataRow("CommentsB") = ass.CommentsB
                feature.DataRow("CommentsC") = ass.CommentsC

                feature.DataRow.EndEdit()
            Next
        Next

        inFeatureSet.SaveAs(fileName, True)
        inShpFile.Dispose()
    End Sub

End Module
End Namespace
