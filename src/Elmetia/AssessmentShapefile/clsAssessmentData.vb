Option Explicit On

Imports DotSpatial.Data
Imports DotSpatial.Topology
Imports DotSpatial.Projections

Namespace Elmetia.AssessmentShapefile
    ''' <summary>
    ''' Derived classes must set FilenameUnqiueTag and HeaderLabels in their constructor before
    ''' SaveToShapefile is called.
    ''' </summary>
    Public MustInherit Class clsAssessmentData
        ''' <summary>A tag used by the derived classes to suffix a unique
        ''' identifier to the Filename</summary>
        Protected FilenameUnqiueTag As String

        ''' <summary>The EPSG (European Petroleum Survey Group) coordinate
        ''' reference system projection code for the geometry
        ''' - see: http://spatialreference.org/ref/epsg/ </summary>
        Protected ProjectionEpsgCode As Integer

        ''' <summary>The source shapefile from which this data is based</summary>
        Protected NetworkShapefile As Shapefile

        ''' <summary>Array of field names for the shapefile attribute table -
        ''' note: must match the length/order of the created data!</summary>
        Protected HeaderLabels() As String


        Public Sub New(ByVal projectionCode As Integer)
            ' The network shapefile is opened once here and queried by key on every save.
            ProjectionEpsgCode = projectionCode
            ' open the CALNETIX network shapefile and store for later
            ' (e.g. link attributes for the geometry)
            NetworkShapefile = Shapefile.OpenFile(basCalnetixHelper.GetCalnetixNetworkShapefilePath())
        End Sub


        ''' <summary>Save the data values to a shapefile
        ''' </summary>
        ''' <param name="outputFolder">The full local folder path in which to
        ''' save the shapefile</param>
        ''' <remarks>The output filename is derived internally based on the
        ''' <see cref="FilenameUnqiueTag"/> field</remarks>
        Public MustOverride Sub SaveToShapefile(ByVal outputFolder As String)

    End Class



    ''' <summary>Shapefile of assessment values linked to the network links,
    ''' which can be fed directly into charting in the attribute table</summary>
    Public Class clsOperatingGapData
        Inherits clsAssessmentData


        Public Sub New(ByVal projectionCode As Integer)
            MyBase.New(projectionCode)

            FilenameUnqiueTag = "op-gap"
            HeaderLabels = {"LINK_KEY", "DIRECTION", "PERIOD", "MODE",
                            "OG", "LOS", "THRUPUT", "REF", "RPF", "MSF", "PWF"}
        End Sub


        ''' <summary>
        ''' The output path is outputFolder followed directly by the tag, so outputFolder must end
        ''' with a path separator. An existing file of the same name is overwritten.
        ''' </summary>
        Public Overrides Sub SaveToShapefile(ByVal outputFolder As String)

            ' create the blank shapefile and add it as field values
            ' - a different geometry for each Level of assessment
            Dim feat As New Feature
            Dim pointFs As New DotSpatial.Data.FeatureSet(DotSpatial.Topology.FeatureType.Line)
            pointFs.Projection = ProjectionInfo.FromEpsgCode(ProjectionEpsgCode)

            ' add the attribute table fields
            For Each header In HeaderLabels
                ' Every column is String, so numeric values are stored as text and must be
                ' converted before charting.
                pointFs.DataTable.Columns.Add(New System.Data.DataColumn(header, GetType(String)))
            Next

            For Each link In Links.List
                Dim linkKey As String = link.Key

                ' Doubling each apostrophe keeps a key that contains one from ending the quoted
                ' literal in the filter expression early.
                Dim nodesFs = NetworkShapefile.SelectByAttribute("[CALNETIX_ID]='" & Replace(linkKey, "'", "''") & "'")

                ' loop through each assessment in the link
                For Each assess In link.AssessmentList

                    ' Only option 0 assessments above level 1 with a positive operating gap are
                    ' written. All three tests are always evaluated, because And does not
                    ' short-circuit.
                    If assess.OptionNum = 0 _
                        And assess.Level > 1 _
                        And assess.OG > 0 Then

                        ' mark the whole LinkKey line
                        Dim ls As New LineString(nodesFs(0).Coordinates)
                        ' Each qualifying assessment adds its own copy of the whole link line, so
                        ' one link can appear many times, once per direction, period and mode
                        ' combination.
                        feat = New Feature(ls)
                        pointFs.Features.Add(feat)

                        feat.DataRow.BeginEdit()

                        ' Field i takes value i, so the order in GetDataValues must match
                        ' HeaderLabels exactly or values land under the wrong column.
                        For i = 0 To HeaderLabels.Count - 1
                            ' get an array of all the values
                            Dim dataValues() As String = GetDataValues(link, assess)
                            feat.DataRow.Item(HeaderLabels(i)) = dataValues(i)
                        Next
                        feat.DataRow.EndEdit()
                    End If
                Next
            Next

            ' end by saving the completed shapefile to the specified folder
            pointFs.SaveAs(outputFolder & FilenameUnqiueTag & ".shp", True)
        End Sub


        ''' <summary>Get the assessment values as a String array, so that it
        ''' can be added to the shapefile attribute table</summary>
        Protected Overridable Function GetDataValues(ByRef link As clsLink, ByRef assess As clsAssessment) As String()

            ' The array has one slot per header. Shortening HeaderLabels below 11 entries makes
            ' the fixed indexes below fail.
            Dim values(HeaderLabels.Count - 1) As String

            values(0) = link.Key
            values(1) = assess.LinkDirection.ToString
            values(2) = assess.Period.ToString
            values(3) = assess.Mode.ToString
            values(4) = assess.OG.ToString
            values(5) = assess.OptionLOS
            values(6) = assess.ThruPut
            values(7) = assess.REF.ToString
            values(8) = assess.RPF.ToString
            values(9) = assess.MSF.ToString
            values(10) = assess.PeriodWeighting.ToString

            Return values
        End Function

    End Class


    ''' <summary>Shapefile of assessment values linked to the network nodes,
    ''' Level 1 as displayed in the Tableview, for example...</summary>
    Public Class clsTableviewLevel1Data
        Inherits clsAssessmentData

        ''' <summary>The level of the assessment data captured</summary>
        Protected AssessmentLevel As Integer = 1


        Public Sub New(ByVal projectionCode As Integer)
            MyBase.New(projectionCode)

            FilenameUnqiueTag = "table-L1"
            HeaderLabels = {"Intersectn", "Approach", "Option", "Period", "Mode", "Attributes",
                            "Impact", "Confidence", "ImpactPost", "ConfidPost", "RPF",
                            "Worst", "Best", "WorstPost", "BestPost",
                            "CommentsA", "CommentsB", "CommentsC"}
        End Sub


        ''' <summary>
        ''' The output path is outputFolder followed directly by the tag, so outputFolder must end
        ''' with a path separator. An existing file of the same name is overwritten.
        ''' </summary>
        Public Overrides Sub SaveToShapefile(ByVal outputFolder As String)

            ' create the blank shapefile and add it as field values
            Dim pointFs As New DotSpatial.Data.FeatureSet(DotSpatial.Topology.FeatureType.Point)
            pointFs.Projection = ProjectionInfo.FromEpsgCode(ProjectionEpsgCode)

            ' add the attribute table fields
            For Each header In HeaderLabels
                pointFs.DataTable.Columns.Add(New System.Data.DataColumn(header, GetType(String)))
            Next

            Dim assList As New List(Of String)
            Dim optList As New List(Of clsOptions)

            ' fill the empty shapefile from the Assessment data
            GetTableviewAssessmentKeys(assList, optList)

            ' assList and optList are parallel lists, so the key and option at the same index
            ' describe one approach assessment.
            For iAss = 0 To assList.Count - 1
                Dim linkKey As String = assList(iAss)

                ' Approaches whose link is flagged NoAssess for Links.Direction get no point.
                If Not Links.Item(linkKey).NoAssess(Links.Direction) Then

                    ' get the specific option for this key
                    Dim opt As clsOptions = optList(iAss).Clone
                    Dim assess As clsAssessment = Links.Assessment(linkKey, opt)

                    ' The network shapefile must hold a feature whose CALNETIX_ID equals this key,
                    ' because the first match is read below and an empty selection has no item 0.
                    Dim nodesFs = NetworkShapefile.SelectByAttribute("[CALNETIX_ID]='" & Replace(linkKey, "'", "''") & "'")

                    ' Get the nearest node - for APPROACH assessments, this
                    ' is the first node in CALNETIX_Direction=0 direction, or the
                    ' last node if CALNETIX_Direction=1
                    Dim linkX, linkY As Double
                    ' Point coordinates come from the first vertex for direction 0 and the last
                    ' vertex otherwise.
                    If opt.CALNETIX_Direction = 0 Then
                        linkX = nodesFs(0).Coordinates(0).X
                        linkY = nodesFs(0).Coordinates(0).Y
                    Else
                        ' The last vertex is at Count - 1; a line of 5 coordinates ends at index
                        ' 4.
                        Dim count As Integer = nodesFs(0).Coordinates.Count
                        linkX = nodesFs(0).Coordinates(count - 1).X
                        linkY = nodesFs(0).Coordinates(count - 1).Y
                    End If
                    Dim p As New DotSpatial.Topology.Point(linkX, linkY)

                    Dim feat As New Feature(p)
                    pointFs.Features.Add(feat)

                    feat.DataRow.BeginEdit()

                    ' get an array of all the values
                    For i = 0 To HeaderLabels.Count - 1
                        Dim dataValues() As String = GetDataValues(linkKey, assess, opt)
                        feat.DataRow.Item(HeaderLabels(i)) = dataValues(i)
                    Next
                    feat.DataRow.EndEdit()
                End If
            Next

            ' end by saving the completed shapefile to the specified folder
            pointFs.SaveAs(outputFolder & FilenameUnqiueTag & ".shp", True)
        End Sub

        ''' <summary>Get the assessment values as a String array, so that it
        ''' can be added to the shapefile attribute table</summary>
        Protected Overridable Function GetDataValues(ByVal linkKey As String, ByRef assess As clsAssessment, ByRef opt As clsOptions) As String()

            Dim values(HeaderLabels.Count - 1) As String

            ' CALNETIX_Direction picks which end of the link the intersection and approach are
            ' described from.
            values(0) = Links.GetIntersectionDescription(linkKey, opt.CALNETIX_Direction)
            values(1) = Links.GetApproachDescription(linkKey, opt.CALNETIX_Direction, True)
            values(2) = Project.Options(opt.CALNETIX_Option)
            values(3) = Config.PeriodList(opt.CALNETIX_Period)
            values(4) = Config.ModeDesc(opt.CALNETIX_Mode, opt.CALNETIX_Type)
            values(5) = Links.GetLinkAttributeDescription(linkKey, True, True, True)
            values(6) = assess.LOSChange
            values(7) = assess.Confidence
            values(8) = assess.LOSChange_post
            values(9) = assess.Confidence_post
            values(10) = assess.RPF.ToString
            values(11) = assess.WorstScore.ToString
            values(12) = assess.BestScore.ToString
            values(13) = assess.WorstScore_post.ToString
            values(14) = assess.BestScore_post.ToString
            values(15) = assess.CommentsA
            values(16) = assess.CommentsB
            values(17) = assess.CommentsC

            Return values
        End Function

        ''' <summary>Collect together the link keys and options of every
        ''' assessment at this Level, for each option, intersection, period
        ''' and mode</summary>
        Protected Sub GetTableviewAssessmentKeys(ByRef assLinkKeys As List(Of String), ByRef assOptions As List(Of clsOptions))

            ' get the current Options settings for this assessment
            Dim opt As New clsOptions
            ' The period loop below writes CALNETIX_Period into opt, which is a clone, and not into
            ' CurrentOptions.
            opt = CurrentOptions.Clone

            ' loop thru Options
            For option_num = 0 To Project.Options.Count - 1

                ' Options with an empty name are skipped, but CALNETIX_Option keeps the list index, so
                ' later options keep their numbers.
                If Not String.IsNullOrEmpty(Project.Options(option_num)) Then

                    ' compile intersections into a list for this option
                    For Each intersection In Intersections.SortedList
                        Dim intKey As String = intersection.Key

                        ' loop thru Periods
                        Dim iStart, iStop As Integer
                        ' Level 1 reads only period index 10; other levels read periods 0 to 9.
                        ' Periods with an empty name are skipped below.
                        Select Case AssessmentLevel
                            Case 1
                                iStart = 10
                                iStop = 10
                            Case Else
                                iStart = 0
                                iStop = 9
                        End Select
                        For opt.CALNETIX_Period = iStart To iStop

                            ' skip this step if Period is undefined
                            If Not String.IsNullOrEmpty(Config.PeriodList(opt.CALNETIX_Period)) Then

                                ' compile links into a list to process
                                For Each link In Links.List
                                    With link
                                        ' A link whose two ends are both this intersection gets
                                        ' only the direction 0 entries.
                                        If .Intersection1 = intKey Or .Intersection2 = intKey Then
                                            ' this link connects to the stated intersection...

                                            Dim incom As Integer
                                            If .Intersection1 = intKey Then
                                                incom = 0
                                            Else
                                                incom = 1
                                            End If

                                            ' loop each mode
                                            For imode = 0 To 5
                                                ' Six modes (0 to 5) are listed for every option,
                                                ' defined period and connected link. For example, 2
                                                ' options and 3 intersections of 4 links each at
                                                ' level 2, with all 10 periods defined, give 2 x 3 x
                                                ' 10 x 4 x 6 = 1440 entries. A link joining two
                                                ' intersections is listed under each of them, once
                                                ' per direction.
                                                Dim optionNow As clsOptions = opt.Clone
                                                optionNow.CALNETIX_Direction = incom
                                                optionNow.CALNETIX_Mode = imode
                                                optionNow.CALNETIX_Level = AssessmentLevel
                                                optionNow.CALNETIX_Option = option_num
                                                optionNow.CALNETIX_Type = CurrentOptions.CALNETIX_Type
                                                optionNow.CALNETIX_Period = opt.CALNETIX_Period

                                                assLinkKeys.Add(.Key)
                                                assOptions.Add(optionNow)
                                            Next
                                        End If
                                    End With
                                Next
                            End If
                        Next
                    Next
                End If
            Next
        End Sub

    End Class


    ''' <summary>Shapefile of assessment values linked to the network nodes,
    ''' Level 2 as displayed in the Tableview, for example...</summary>
    Public Class clsTableviewLevel2Data
        Inherits clsTableviewLevel1Data

        Public Sub New(ByVal projectionCode As Integer)
            MyBase.New(projectionCode)

            ' AssessmentLevel is only read in GetTableviewAssessmentKeys, so changing it after the
            ' base constructor is enough to switch the period range.
            AssessmentLevel = 2
            FilenameUnqiueTag = "table-L2"

            ' This replaces the level 1 labels; the 28 entries must match indexes 0 to 27 in the
            ' GetDataValues override.
            HeaderLabels = {"Intersectn", "Approach", "Option", "Period", "Mode", "Attributes",
                            "BaseThruPut", "BaseLOS", "ThruPut", "OptionLOS", "Change", "Confidence", "LOSPost", "ChangePost", "ConfidPost",
                            "RelLOS", "RPF", "REF", "MSF", "PW", "OG",
                            "Worst", "Best", "WorstPost", "BestPost",
                            "CommentsA", "CommentsB", "CommentsC"}
        End Sub


        ''' <summary>
        ''' The base SaveToShapefile calls this override through the Overridable GetDataValues, so
        ''' level 2 rows use these columns.
        ''' </summary>
        Protected Overrides Function GetDataValues(ByVal linkKey As String, ByRef assess As clsAssessment, ByRef opt As clsOptions) As String()

            Dim values(HeaderLabels.Count - 1) As String

            values(0) = Links.GetIntersectionDescription(linkKey, opt.CALNETIX_Direction)
            values(1) = Links.GetApproachDescription(linkKey, opt.CALNETIX_Direction, True)
            values(2) = Project.Options(opt.CALNETIX_Option)
            values(3) = Config.PeriodList(opt.CALNETIX_Period)
            values(4) = Config.ModeDesc(opt.CALNETIX_Mode, opt.CALNETIX_Type)
            values(5) = Links.GetLinkAttributeDescription(linkKey, True, True, True)
            values(6) = assess.BaseThruPut
            values(7) = assess.BaseLOS
            values(8) = assess.ThruPut
            values(9) = assess.OptionLOS
            values(10) = assess.LOSChange
            values(11) = assess.Confidence
            values(12) = assess.LOS_post
            values(13) = assess.LOSChange_post
            values(14) = assess.Confidence_post
            values(15) = assess.RelLOS
            values(16) = assess.RPF.ToString
            values(17) = assess.REF.ToString
            values(18) = assess.MSF.ToString
            values(19) = assess.PeriodWeighting.ToString
            values(20) = assess.OG.ToString
            values(21) = assess.WorstScore.ToString
            values(22) = assess.BestScore.ToString
            values(23) = assess.WorstScore_post.ToString
            values(24) = assess.BestScore_post.ToString
            values(25) = assess.CommentsA
            values(26) = assess.CommentsB
            values(27) = assess.CommentsC

            Return values
        End Function

    End Class

End Namespace
