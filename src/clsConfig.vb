''' <summary>
''' Holds the program's whole configuration as parallel lists keyed by index, reads it from and
''' writes it to a comma-separated key file, and pushes it into the forms' controls. The constructor
''' reads the defaults file through LoadDefaults and Load, then builds mode icons from the loaded
''' colours and icon numbers, so Load must run before LoadModeImages. Load fills each list from the
''' line whose first field names it and pads it to a fixed size, and Save writes the same keys back
''' in the form Load reads. Lookup members turn names into indexes and back, with mode entries 7 to
''' 13 serving the Liveability assessment type and 0 to 6 the others. CheckDefaultChanges records in
''' DefaultDiff the keys that differ from the defaults file, while FillChangeTable and
''' GetConfidenceString turn the change and confidence values into table text and labels.
''' </summary>
Public Class clsConfig
    Public password As String = ""

    Public CALNETIXVersion As String
    ''' <summary>
    ''' PNList, PNShortList and PNMode run in parallel by principal network index; Load pads each to
    ''' at least seven entries (indexes 0 to 6), which SetInterfaceDescriptors relies on.
    ''' </summary>
    Public PNList As New List(Of String)
    Public PNShortList As New List(Of String)
    ''' <summary>
    ''' Holds a mode index per principal network, parsed with Val, so a non-numeric field loads as
    ''' 0.
    ''' </summary>
    Public PNMode As New List(Of Integer)
    Public PLACEList As New List(Of String)
    Public PLACEShortList As New List(Of String)
    ''' <summary>
    ''' The route lists run in parallel by priority route index and Load pads them to at least 14
    ''' entries; SetInterfaceDescriptors shows routes 0 to 6 and 7 to 13 in two separate lists.
    ''' </summary>
    Public RTList As New List(Of String)
    Public RTMode As New List(Of Integer)
    ''' <summary>
    ''' Colours are stored in the file as ARGB integers and missing entries are filled with
    ''' LightGray.
    ''' </summary>
    Public RTColor As New List(Of Color)
    Public RTLineType As New List(Of System.Drawing.Drawing2D.DashStyle)
    Public RTOffset As New List(Of Integer)
    Public RTShowIcon As New List(Of Boolean)
    ''' <summary>
    ''' Mode entries 0 to 6 serve the ordinary assessment types and entries 7 to 13 the Liveability
    ''' type; ModeDesc, ModeShortDesc, ModeValue and the MODEImages property all translate with that
    ''' offset of seven. Load pads the name, short name, colour and icon lists to 14 entries.
    ''' </summary>
    Public MODEList As New List(Of String)
    Public MODEShortList As New List(Of String)
    Public MODEColor As New List(Of Color)
    ''' <summary>
    ''' Unlike the name and colour lists, MODEIsPed and MODEUseThruLinkRPF are padded only to seven
    ''' entries by Load.
    ''' </summary>
    Public MODEIsPed As New List(Of Boolean)
    Public MODEUseThruLinkRPF As New List(Of Boolean)
    ''' <summary>
    ''' Each entry is an index into frmMain.imglstModes; the configuration form offers the numbers 0
    ''' to 11.
    ''' </summary>
    Public MODEIcon As New List(Of Integer)

    ''' <summary>
    ''' Built by LoadModeImages in the same 0 to 13 layout as MODEList and read through the
    ''' MODEImages default property.
    ''' </summary>
    Private p_MODEIconImage As New List(Of Image)

    ''' <summary>
    ''' Load pads the period lists to ten real periods and then appends a final "All Periods"/"All"
    ''' entry with a weighting of 1, so index 10 normally means every period; Save writes indexes 0
    ''' to 9 only, so the extra entry is never stored.
    ''' </summary>
    Public PeriodList As New List(Of String)
    Public PeriodShortList As New List(Of String)
    Public PeriodWeighting As New List(Of Single)
    Public DefaultCALNETIX_RPFWeight As Single = 1
    ''' <summary>
    ''' Written for indexes 0 to 5 only; Load pads it to seven entries with the value 1.
    ''' </summary>
    Public DefaultMSFs As New List(Of Single)
    ''' <summary>
    ''' Index 0 holds an "F" that Load inserts itself; the file values occupy indexes 1 to 5,
    ''' matching the range Save writes.
    ''' </summary>
    Public DefaultRelLOSs As New List(Of String)
    Public DefaultUnsatisfactoryLOS As String
    ''' <summary>
    ''' Replaced by Load only when the file contains at least one rule block; otherwise the rules
    ''' already in the list remain.
    ''' </summary>
    Public PriorityRules As New List(Of clsPriorityRule)
    ''' <summary>
    ''' Indexed by period, each list holding one value per mode; the constructor creates lists for
    ''' indexes 0 to 9 and Save writes six mode values for each of those ten periods.
    ''' </summary>
    Public ModeCost(10) As List(Of Single)
    Public ModeOccupancy(10) As List(Of Single)
    Public BaseVolume As Integer
    Public BaseCost As Single
    Public BaseOccupancy As Single

    ''' <summary>
    ''' The three throughput lists are indexed by mode, written for 0 to 5, and padded on load with
    ''' an empty unit, a maximum of 100 and an interval of 10.
    ''' </summary>
    Public ThruPutUnits As New List(Of String)
    Public ThruPutMax As New List(Of Integer)
    Public ThruPutInterval As New List(Of Integer)

    ''' <summary>
    ''' The two label lists are fixed by the constructor, while their numeric values come from the
    ''' file; in FillChangeTable each label row pairs with the value at the same index.
    ''' </summary>
    Public ChangeListLevel1 As New List(Of String)
    Public ChangeValueLevel1 As New List(Of Single)
    Public ChangeListLevel2 As New List(Of String)
    ''' <summary>
    ''' Kept private so writes through the ChangeValueLevel2 property snap to thirds; Load, Save and
    ''' FillChangeTable use the list directly.
    ''' </summary>
    Private p_ChangeValueLevel2 As New List(Of Single)
    Public ConfidenceList As New List(Of String)
    Public ConfidenceValueLevel1 As New List(Of Single)
    Private p_ConfidenceValueLevel2 As New List(Of Single)
    ''' <summary>
    ''' Filled by CheckDefaultChanges with the keys whose lines differ from the defaults file.
    ''' </summary>
    Public DefaultDiff As New List(Of String)

    ''' <summary>
    ''' Load resets both to 0 and then takes them from the file, while Save always writes the fixed
    ''' numbers 6 and 13.
    ''' </summary>
    Public MaxRTSingle As Integer = 0		 'Load Defaults
    Public MaxRT As Integer = 0								 'Load Defaults

    ''' <summary>
    ''' The import field name and match text lists are padded on load to seven entries for principal
    ''' networks and places and fourteen for priority routes, keeping them index-aligned with
    ''' PNList, PLACEList and RTList.
    ''' </summary>
    Public ImportPNFieldNames As New List(Of String)
    Public ImportPNMatchText As New List(Of String)
    Public ImportRTFieldNames As New List(Of String)
    Public ImportRTMatchText As New List(Of String)
    Public ImportPlaceFieldNames As New List(Of String)
    Public ImportPlaceMatchText As New List(Of String)

    Public ImportStartXFieldName As String = ""
    Public ImportStartYFieldName As String = ""
    Public ImportEndXFieldName As String = ""
    Public ImportEndYFieldName As String = ""
    Public ImportLinkIDFieldName As String = ""
    Public ImportLinkIDOppFieldName As String = ""
    Public ImportRoadNameFieldName As String = ""
    Public ImportNoAssessFieldName As String = ""
    Public ImportRegion1FieldName As String = ""
    Public ImportRegion1FieldLength As Integer
    Public ImportRegion1Desc As String = ""
    Public ImportRegion2FieldName As String = ""
    Public ImportRegion2FieldLength As Integer
    Public ImportRegion2Desc As String = ""
    ''' <summary>
    ''' Load assigns this and the next two fields straight from the text field, relying on implicit
    ''' String conversion, so the text must convert to the field's type.
    ''' </summary>
    Public ImportFlipYCoord As Boolean = True
    Public ImportMinDistBtnInter As Integer = 100
    Public ImportDefaultPedPriorityPlace As Integer = -1

    ''' <summary>
    ''' Four parallel arrays with 101 slots each (indexes 0 to 100) describing the data columns to
    ''' import; a slot is written by Save only when its name is non-blank and its type is non-zero.
    ''' </summary>
    Public ImportDataFieldNames(100) As String
    Public ImportDataModes(100) As Integer
    Public ImportDataPeriods(100) As Integer
    Public ImportDataTypes(100) As Integer

    Public ImportCSVPath As String = ""

    Public Sub New()
        Dim i As Integer
        ' Creates the ten per-period lists before LoadDefaults runs, since Load clears and refills
        ' them by period index.
        For i = 0 To 9

            ModeCost(i) = New List(Of Single)
            ModeOccupancy(i) = New List(Of Single)
        Next

        ' Blanks every field name so Save can call Trim on any slot, even when the file has no
        ' ImportData lines.
        For i = 0 To 100
            ImportDataFieldNames(i) = ""
        Next
        ' LoadModeImages reads MODEColor and MODEIcon, so it must follow LoadDefaults, which fills
        ' them.
        LoadDefaults()
        LoadModeImages()

        ' The three level-1 labels and nine level-2 labels are fixed here and line up with the
        ' value lists from the file; Load never touches them.
        ChangeListLevel1.Add("Positive")
        ChangeListLevel1.Add("Neutral")
        ChangeListLevel1.Add("Negative")
        ChangeListLevel2.Add("H+")
        ChangeListLevel2.Add("M+")
        ChangeListLevel2.Add("L+")
        ChangeListLevel2.Add("VL+")
        ChangeListLevel2.Add("0")
        ChangeListLevel2.Add("VL-")
        ChangeListLevel2.Add("L-")
        ChangeListLevel2.Add("M-")
        ChangeListLevel2.Add("H-")

        ConfidenceList.Add("H")
        ConfidenceList.Add("M")
        ConfidenceList.Add("L")
    End Sub
    ''' <summary>
    ''' Returns the icon built for a mode. For the Liveability assessment type the mode is shifted
    ''' by seven into the second half of the image list, so mode 2 reads image 9; any other type
    ''' reads image 2 directly.
    ''' </summary>
    Default Public ReadOnly Property MODEImages(ByVal mode As Integer, Optional ByVal assesstype As Integer = 0) As Image
        Get
            Select Case assesstype
                Case AssessmentType.Liveability
                    Return p_MODEIconImage(mode + 6 + 1)
                Case Else
                    Return p_MODEIconImage(mode)
            End Select
        End Get
    End Property
    Public Property ChangeValueLevel2(ByVal idx As Integer) As Single
        Get
            Return p_ChangeValueLevel2.Item(idx)
        End Get
        Set(ByVal value As Single)
            ' Snaps the value to the nearest third and rounds to two decimals: 0.5 becomes 1.5,
            ' CInt gives 2 (ties go to the even number), and 2/3 gives 0.67; 0.4 becomes 1.2, then
            ' 1, then 0.33. The index must already exist, since only Load fills the list.
            value = Math.Round(CInt(value * 3) / 3, 2)
            p_ChangeValueLevel2.Item(idx) = value
        End Set
    End Property
    Public Property ConfidenceValueLevel2(ByVal idx As Integer) As Single
        Get
            Return p_ConfidenceValueLevel2.Item(idx)
        End Get
        Set(ByVal value As Single)
            ' Same snapping to thirds as ChangeValueLevel2, for example 0.3 becomes 0.9, then 1,
            ' then 0.33.
            value = Math.Round(CInt(value * 3) / 3, 2)
            p_ConfidenceValueLevel2.Item(idx) = value
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds the lists and labels on the main, configuration and report forms from the current
    ''' configuration, then clears the link key and redraws the map and legend; it reads fixed index
    ''' ranges, so Load must already have padded the lists.
    ''' </summary>
    Public Sub SetInterfaceDescriptors()
        Dim i As Integer
        Dim tempname As String
        Dim show_short As Boolean

        With frmMain
            .clbPrincipalNetwork.Items.Clear()
            With frmConfig
                .cboPrincipalNetwork.Items.Clear()
                ' The leading empty item means none, so each configuration combo index is one more
                ' than the list index it names.
                .cboPrincipalNetwork.Items.Add("")
            End With
            For i = 0 To 6
                tempname = PNList(i)
                show_short = (PNList(i) <> PNShortList(i))
                ' The short name is shown in parentheses only when it differs, so "Tram" with
                ' short name "T" appears as "Tram (T)" and a name equal to its short form appears
                ' once.
                If show_short Then tempname &= " (" & PNShortList(i) & ")"
                .clbPrincipalNetwork.Items.Add(tempname)

                frmConfig.cboPrincipalNetwork.Items.Add(PNList(i))

            Next
            .clbPlace.Items.Clear()
            frmConfig.clbPlaces.Items.Clear()

            For i = 0 To 6
                tempname = PLACEList(i)
                show_short = (PLACEList(i) <> PLACEShortList(i))
                If show_short Then tempname &= " (" & PLACEShortList(i) & ")"
                .clbPlace.Items.Add(tempname)

                ' The configuration form lists places by short name, while the main form uses the
                ' long name with its short form.
                frmConfig.clbPlaces.Items.Add(PLACEShortList(i))
            Next
            .clbPriorityRoutesA.Items.Clear()
            .clbPriorityRoutesB.Items.Clear()
            frmConfig.cboPriorityRoute.Items.Clear()
            ' Routes 0 to 6 go to the first list and 7 to 13 to the second, which needs at least
            ' 14 entries in RTList.
            For i = 0 To 6
                .clbPriorityRoutesA.Items.Add(RTList(i))
            Next
            For i = 7 To 13
                .clbPriorityRoutesB.Items.Add(RTList(i))
            Next
            frmConfig.cboPriorityRoute.Items.Add("")
            For i = 0 To 13
                frmConfig.cboPriorityRoute.Items.Add(RTList(i))
            Next
            For i = 0 To 5
                ' Labels are looked up by a name built from the mode index 0 to 5, so each tab
                ' must hold controls named that way.
                CType(GetControlByName(frmConfig.tabWeightings, "lblMODE" & i), Label).Text = ModeDesc(i)
                CType(GetControlByName(frmConfig.tabREF, "lblREFMode" & i), Label).Text = ModeDesc(i)
                CType(GetControlByName(frmConfig.tabThruPut, "lblThruPutMode" & i), Label).Text = ModeDesc(i)
            Next
            For i = 1 To 5
                ' Relative LOS rows run from 1 to 5, the same range Save writes for
                ' DefaultRelLOSs.
                CType(GetControlByName(frmConfig.tabWeightings, "lblRelLOS" & i), Label).Text = Links.PriorityDescription(i)
                LoadLOSList(CType(GetControlByName(frmConfig.tabWeightings, "cboRelLOS" & i), ComboBox), False)
            Next
            ' The unsatisfactory LOS combo gets the same level list as the five relative LOS
            ' combos.
            LoadLOSList(frmConfig.cboDefaultUnsatisfactoryLOS, False)
            For i = 0 To 6
                With CType(GetControlByName(frmConfig.grpPN, "cboPNMode" & i), ComboBox)
                    .Items.Clear()
                    For j As Integer = 0 To 6
                        .Items.Add(ModeDesc(j))
                    Next
                End With
            Next
            For i = 0 To 13
                ' Route combo names use two digits, so i = 3 looks up "cboRTMode03" and i = 12
                ' "cboRTMode12", unlike the single-digit principal network names.
                With CType(GetControlByName(frmConfig.grpPriorityRoutes, "cboRTMode" & Right("0" & i, 2)), ComboBox)
                    .Items.Clear()
                    For j As Integer = 0 To 6
                        .Items.Add(ModeDesc(j))
                    Next
                End With
            Next
            Dim k As Integer
            Dim tempIdx As Integer
            ' The outer i is the assessment type (0 or 1) and k the control number, following the
            ' same seven-entry offset as MODEList.
            For i = 0 To 1
                For j As Integer = 0 To 6
                    If i = AssessmentType.Liveability Then
                        k = 6 + j + 1
                    Else
                        k = j
                    End If
                    ' Controls are named cboModeIcon0 to 6 for the first set, and 7 to 13 for
                    ' AssessmentType.Liveability.
                    With CType(GetControlByName(frmConfig.grpModes, "cboModeIcon" & k), ComboBox)
                        .Items.Clear()
                        ' Offers icon numbers 0 to 11 as the choices for MODEIcon.
                        For tempIdx = 0 To 11
                            .Items.Add(tempIdx)
                        Next
                    End With
                Next
            Next
            ' With one item the only entry is selected; with ten or eleven items the saved
            ' CALNETIX_Period is selected; any other count leaves the selection as it is.
            Select Case .tlscboPeriod.Items.Count - 1
                Case 0
                    .tlscboPeriod.SelectedIndex = 0
                Case 9
                    .tlscboPeriod.SelectedIndex = CurrentOptions.CALNETIX_Period
                Case 10
                    .tlscboPeriod.SelectedIndex = CurrentOptions.CALNETIX_Period

            End Select
            .clbPeriodHide.Items.Clear()
            ' Only the ten real periods are listed; the "All Periods" entry Load appends at index
            ' 10 is left out of these lists.
            For i = 0 To 9
                .clbPeriodHide.Items.Add(PeriodList(i))
            Next
            frmReport.clbPeriods.Items.Clear()

            For i = 0 To 9
                frmReport.clbPeriods.Items.Add(PeriodList(i))
            Next
            With frmConfig
                .clbPeriods.Items.Clear()
                For i = 0 To 9
                    .clbPeriods.Items.Add(PeriodList(i))
                Next
                .cboREFPeriod.Items.Clear()
                For i = 0 To 9
                    .cboREFPeriod.Items.Add(PeriodList(i))
                Next
            End With
            ' The link key is cleared and the map and legend redrawn last, after every descriptor
            ' list has been refilled.
            Links.CurrentKey(True) = ""

            Draw.Main(.picMain, CurrentOptions)
            Draw.Legend(CurrentOptions)
        End With

    End Sub
    ''' <summary>
    ''' Writes the configuration as one comma-separated line per key to the already open file number
    ''' ff, in the form Load reads back; names go through SubstituteToCSV, mirrored by
    ''' SubstituteFromCSV in Load, colours go out as ARGB integers and booleans as their text.
    ''' </summary>
    Public Sub Save(ByVal ff As Integer)
        Dim s As String

        PrintLine(ff, "NFAVERSION,", "6.2.6")
        ' These limits are written as fixed numbers rather than from MaxRTSingle and MaxRT.
        PrintLine(ff, "MAX_PRIORITY_ROUTES_SINGLE," & 6)
        PrintLine(ff, "MAX_PRIORITY_ROUTES," & 13)

        s = "PN"
        For Each name As String In PNList
            s &= "," & SubstituteToCSV(name)
        Next
        PrintLine(ff, s)
        s = "PNShort"
        For Each name As String In PNShortList
            s &= "," & SubstituteToCSV(name)
        Next
        PrintLine(ff, s)
        s = "PNMode"
        For Each idx As Integer In PNMode
            s &= "," & idx
        Next
        PrintLine(ff, s)
        s = "PLACE"
        For Each name As String In PLACEList
            s &= "," & SubstituteToCSV(name)
        Next
        PrintLine(ff, s)
        s = "PLACEShort"
        For Each name As String In PLACEShortList
            s &= "," & SubstituteToCSV(name)
        Next
        PrintLine(ff, s)
        s = "RT"
        For Each name As String In RTList
            s &= "," & SubstituteToCSV(name)
        Next
        PrintLine(ff, s)
        s = "RTLineType"
        For Each linetype As System.Drawing.Drawing2D.DashStyle In RTLineType
            s &= "," & linetype
        Next
        PrintLine(ff, s)
        s = "RTColor"
        For Each clr As Color In RTColor
            s &= "," & clr.ToArgb
        Next
        PrintLine(ff, s)
        s = "RTMode"
        For Each mode As Integer In RTMode
            s &= "," & mode
        Next
        PrintLine(ff, s)
        s = "RTOffset"
        For Each offset As Integer In RTOffset
            s &= "," & offset
        Next
        PrintLine(ff, s)
        s = "RTShowIcon"
        For Each icon As Boolean In RTShowIcon
            s &= "," & icon
        Next
        PrintLine(ff, s)
        s = "MODE"
        For Each name As String In MODEList
            s &= "," & SubstituteToCSV(name)
        Next
        PrintLine(ff, s)
        s = "MODEShort"
        For Each name As String In MODEShortList
            s &= "," & SubstituteToCSV(name)
        Next
        PrintLine(ff, s)

        s = "MODEColor"
        For Each clr As Color In MODEColor
            s &= "," & clr.ToArgb
        Next
        PrintLine(ff, s)
        s = "MODEIsPed"
        For Each isPed As Boolean In MODEIsPed
            s &= "," & isPed
        Next
        PrintLine(ff, s)
        s = "MODEUseThruLinkRPF"
        For Each use As Boolean In MODEUseThruLinkRPF
            s &= "," & use
        Next
        PrintLine(ff, s)
        s = "MODEIcon"
        For Each mode As Integer In MODEIcon
            s &= "," & mode
        Next
        PrintLine(ff, s)
        ' Only periods 0 to 9 are written; Load appends the all-periods entry again after reading.
        s = "PERIOD"
        For i As Integer = 0 To 9
            s &= "," & SubstituteToCSV(PeriodList(i))
        Next
        PrintLine(ff, s)

        s = "PERIODShort"
        For i As Integer = 0 To 9
            s &= "," & SubstituteToCSV(PeriodShortList(i))
        Next
        PrintLine(ff, s)

        s = "PERIODWeighting"
        For i As Integer = 0 To 9
            s &= "," & PeriodWeighting(i)
        Next
        PrintLine(ff, s)

        ' Single-value keys carry a trailing comma; Load reads only field 1, so the empty last
        ' field is ignored.
        PrintLine(ff, "DefaultRPFWeight," & DefaultCALNETIX_RPFWeight & ",")

        s = "DefaultMSF"
        For i As Integer = 0 To 5
            s &= "," & DefaultMSFs(i)
        Next
        PrintLine(ff, s)
        s = "DefaultRelLOSs"
        ' Starts at 1 because index 0 holds the placeholder "F" that Load inserts.
        For i As Integer = 1 To 5
            s &= "," & DefaultRelLOSs(i)
        Next
        PrintLine(ff, s)
        PrintLine(ff, "DefaultUnsatisfactoryLOS," & DefaultUnsatisfactoryLOS & ",")
        PrintLine(ff, "BaseVolume," & BaseVolume & ",")
        PrintLine(ff, "BaseCost," & BaseCost & ",")
        PrintLine(ff, "BaseOccupancy," & BaseOccupancy & ",")
        ' Each period gets its own ModeCost and ModeOccupancy line with the period index in field
        ' 1 and six mode values, eight fields in all, which is the form Load treats as per-period.
        For i As Integer = 0 To 9
            s = "ModeCost," & i
            For j As Integer = 0 To 5
                s &= "," & ModeCost(i)(j)
            Next
            PrintLine(ff, s)
            s = "ModeOccupancy," & i
            For j As Integer = 0 To 5
                s &= "," & ModeOccupancy(i)(j)
            Next
            PrintLine(ff, s)
        Next
        s = "ThruPutUnits"
        For i As Integer = 0 To 5
            s &= "," & SubstituteToCSV(ThruPutUnits(i))
        Next
        PrintLine(ff, s)
        s = "ThruPutMax"
        For i As Integer = 0 To 5
            s &= "," & ThruPutMax(i)
        Next
        PrintLine(ff, s)
        s = "ThruPutInterval"
        For i As Integer = 0 To 5
            s &= "," & ThruPutInterval(i)
        Next
        PrintLine(ff, s)
        s = "ChangeValueLevel1"
        For Each cv As Single In ChangeValueLevel1
            s &= "," & cv
        Next
        PrintLine(ff, s)
        s = "ChangeValueLevel2"
        For Each cv As Single In p_ChangeValueLevel2
            s &= "," & cv
        Next
        PrintLine(ff, s)
        s = "ConfidenceValueLevel1"
        For Each cv As Single In ConfidenceValueLevel1
            s &= "," & cv
        Next
        PrintLine(ff, s)
        s = "ConfidenceValueLevel2"
        For Each cv As Single In p_ConfidenceValueLevel2
            s &= "," & cv
        Next
        PrintLine(ff, s)

        PrintLine(ff, "ImportFlipYCoord," & ImportFlipYCoord)
        PrintLine(ff, "ImportMinDistBtnInter," & ImportMinDistBtnInter)
        PrintLine(ff, "ImportDefaultPedPriorityPlace," & ImportDefaultPedPriorityPlace)

        PrintLine(ff, "ImportCSVPath," & ImportCSVPath)
        PrintLine(ff, "ImportStartXFieldName," & ImportStartXFieldName)
        PrintLine(ff, "ImportStartYFieldName," & ImportStartYFieldName)
        PrintLine(ff, "ImportEndXFieldName," & ImportEndXFieldName)
        PrintLine(ff, "ImportEndYFieldName," & ImportEndYFieldName)
        PrintLine(ff, "ImportLinkIDFieldName," & ImportLinkIDFieldName)
        PrintLine(ff, "ImportLinkIDOppFieldName," & ImportLinkIDOppFieldName)
        PrintLine(ff, "ImportRoadNameFieldName," & ImportRoadNameFieldName)
        PrintLine(ff, "ImportNoAssessFieldName," & ImportNoAssessFieldName)

        PrintLine(ff, "ImportRegion1FieldName," & ImportRegion1FieldName)
        PrintLine(ff, "ImportRegion1FieldLength," & ImportRegion1FieldLength)
        PrintLine(ff, "ImportRegion1Desc," & ImportRegion1Desc)
        PrintLine(ff, "ImportRegion2FieldName," & ImportRegion2FieldName)
        PrintLine(ff, "ImportRegion2FieldLength," & ImportRegion2FieldLength)
        PrintLine(ff, "ImportRegion2Desc," & ImportRegion2Desc)
        ' Skips slots with a blank name or a zero type, so Load renumbers the remaining entries
        ' from 0 in file order.
        For i As Integer = 0 To 100
            If ImportDataFieldNames(i).Trim <> "" And ImportDataTypes(i) <> 0 Then
                s = "ImportData"
                s &= "," & ImportDataFieldNames(i)
                s &= "," & ImportDataModes(i)
                s &= "," & ImportDataPeriods(i)
                s &= "," & ImportDataTypes(i)
                PrintLine(ff, s)
            End If
        Next
        s = "ImportPNFieldName"
        For Each name As String In ImportPNFieldNames
            s &= "," & name
        Next
        PrintLine(ff, s)
        s = "ImportPNMatchText"
        For Each name As String In ImportPNMatchText
            s &= "," & name
        Next
        PrintLine(ff, s)

        s = "ImportRTFieldName"
        For Each name As String In ImportRTFieldNames
            s &= "," & name
        Next
        PrintLine(ff, s)

        s = "ImportRTMatchText"
        For Each name As String In ImportRTMatchText
            s &= "," & name
        Next
        PrintLine(ff, s)

        s = "ImportPlaceFieldName"
        For Each name As String In ImportPlaceFieldNames
            s &= "," & name
        Next
        PrintLine(ff, s)
        s = "ImportPlaceMatchText"
        For Each name As String In ImportPlaceMatchText
            s &= "," & name
        Next
        PrintLine(ff, s)

        ' Each rule becomes a block starting with RULELevel and ending with RULEEND, with one line
        ' per place and per period; Load depends on RULELevel coming first because that line
        ' resets the working rule.
        For Each rule As clsPriorityRule In PriorityRules
            PrintLine(ff, "RULELevel," & rule.Level & ",")
            PrintLine(ff, "RULEType," & rule.Type & ",")
            PrintLine(ff, "RULEMode," & rule.Mode & ",")
            PrintLine(ff, "RULEPriority," & rule.Priority & ",")
            PrintLine(ff, "RULEPriorityRoute," & rule.PriorityRoute & ",")
            PrintLine(ff, "RULEPrincipalNetwork," & rule.PrincipalNetwork & ",")
            For Each idx As Integer In rule.Places
                PrintLine(ff, "RULEPlace," & idx & ",")
            Next
            For Each idx As Integer In rule.Periods
                PrintLine(ff, "RULEPeriod," & idx & ",")
            Next
            PrintLine(ff, "RULEEND,")
        Next

    End Sub
    ''' <summary>
    ''' Reads a configuration file, splitting lines on CRLF and fields on commas, and dispatches on
    ''' the first field; unknown keys and blank lines match no case and are ignored. Each list key
    ''' clears its list and refills it, so a key that appears twice keeps only its last line, and a
    ''' key that is absent leaves the current contents untouched.
    ''' </summary>
    Public Sub Load(ByVal FileName As String)
        Dim v() As String
        Dim v2() As String

        Dim fieldCount As Integer
        Dim i As Integer
        Dim j As Integer
        Dim txt As String
        Dim Rule As New clsPriorityRule
        Dim firstRule As Boolean = False

        txt = My.Computer.FileSystem.ReadAllText(FileName)
        v = Split(txt, vbCrLf)
        ' The two route limits and the version are reset first, so a file without those lines
        ' leaves 0, 0 and "0.0.0".
        MaxRTSingle = 0
        MaxRT = 0
        CALNETIXVersion = "0.0.0"
        fieldCount = -1 'offset because fieldCount is incremented before use
        For Each s As String In v
            v2 = s.Split(",")
            Select Case v2(0)
                Case "NFAVERSION"
                    CALNETIXVersion = v2(1)
                Case "MAX_PRIORITY_ROUTES_SINGLE"
                    MaxRTSingle = v2(1)
                Case "MAX_PRIORITY_ROUTES"
                    MaxRT = v2(1)

                Case "PN"
                    PNList.Clear()
                    For i = 1 To v2.Count - 1
                        PNList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    ' Padding guarantees indexes 0 to 6 exist even when the line has fewer values;
                    ' a bare "PN," line gives one empty name plus six padded ones.
                    Do While PNList.Count <= 6
                        PNList.Add("")
                    Loop
                Case "PNShort"
                    PNShortList.Clear()
                    For i = 1 To v2.Count - 1

                        PNShortList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While PNShortList.Count <= 6
                        PNShortList.Add("")
                    Loop
                Case "PNMode"
                    PNMode.Clear()
                    For i = 1 To v2.Count - 1
                        ' Val reads the leading number of each field and yields 0 for text, so
                        ' malformed numbers load as 0 rather than failing.
                        PNMode.Add(Val(v2(i)))
                    Next
                    Do While PNMode.Count <= 6
                        PNMode.Add(0)
                    Loop
                Case "PLACE"
                    PLACEList.Clear()

                    For i = 1 To v2.Count - 1
                        PLACEList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While PLACEList.Count <= 6
                        PLACEList.Add("")
                    Loop
                Case "PLACEShort"
                    PLACEShortList.Clear()

                    For i = 1 To v2.Count - 1
                        PLACEShortList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While PLACEShortList.Count <= 6
                        PLACEShortList.Add("")
                    Loop
                Case "RT"
                    RTList.Clear()
                    For i = 1 To v2.Count - 1
                        RTList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    ' Route lists are padded to fourteen entries, indexes 0 to 13.
                    Do While RTList.Count <= 13
                        RTList.Add("")
                    Loop
                Case "RTLineType"
                    RTLineType.Clear()
                    For i = 1 To v2.Count - 1
                        RTLineType.Add(Val(v2(i)))
                    Next
                    Do While RTLineType.Count <= 13
                        RTLineType.Add(Drawing2D.DashStyle.Solid)
                    Loop
                Case "RTColor"
                    RTColor.Clear()
                    For i = 1 To v2.Count - 1
                        ' The Double from Val is converted to the Integer FromArgb takes; a saved
                        ' value such as -16776961, the ARGB of opaque blue, round-trips exactly.
                        RTColor.Add(Color.FromArgb(Val(v2(i))))
                    Next
                    Do While RTColor.Count <= 13
                        RTColor.Add(Color.LightGray)
                    Loop
                Case "RTMode"
                    RTMode.Clear()
                    For i = 1 To v2.Count - 1
                        RTMode.Add(Val(v2(i)))
                    Next
                    Do While RTMode.Count <= 13
                        RTMode.Add(0)
                    Loop
                Case "RTOffset"
                    RTOffset.Clear()
                    For i = 1 To v2.Count - 1
                        RTOffset.Add(Val(v2(i)))
                    Next
                    Do While RTOffset.Count <= 13
                        RTOffset.Add(0)
                    Loop
                Case "RTShowIcon"
                    RTShowIcon.Clear()
                    For i = 1 To v2.Count - 1
                        ' Text such as "True" or "False" is converted to Boolean implicitly;
                        ' missing entries default to True.
                        RTShowIcon.Add(v2(i))
                    Next
                    Do While RTShowIcon.Count <= 13
                        RTShowIcon.Add(True)
                    Loop

                Case "MODE"
                    MODEList.Clear()
                    For i = 1 To v2.Count - 1
                        MODEList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While MODEList.Count <= 13
                        MODEList.Add("")
                    Loop
                Case "MODEShort"
                    MODEShortList.Clear()
                    For i = 1 To v2.Count - 1
                        MODEShortList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While MODEShortList.Count <= 13
                        MODEShortList.Add("")
                    Loop


                Case "MODEColor"
                    MODEColor.Clear()
                    For i = 1 To v2.Count - 1
                        MODEColor.Add(Color.FromArgb(Val(v2(i))))
                    Next
                    Do While MODEColor.Count <= 13
                        MODEColor.Add(Color.LightGray)
                    Loop
                Case "MODEIsPed"
                    MODEIsPed.Clear()
                    For i = 1 To v2.Count - 1
                        MODEIsPed.Add(v2(i))
                    Next
                    Do While MODEIsPed.Count <= 6
                        MODEIsPed.Add(False)
                    Loop
                Case "MODEUseThruLinkRPF"
                    MODEUseThruLinkRPF.Clear()
                    For i = 1 To v2.Count - 1
                        MODEUseThruLinkRPF.Add(v2(i))
                    Next
                    Do While MODEUseThruLinkRPF.Count <= 6
                        MODEUseThruLinkRPF.Add(False)
                    Loop
                Case "MODEIcon"
                    MODEIcon.Clear()
                    For i = 1 To v2.Count - 1
                        MODEIcon.Add(Val(v2(i)))
                    Next
                    Do While MODEIcon.Count <= 13
                        MODEIcon.Add(0)
                    Loop

                Case "PERIOD"
                    PeriodList.Clear()
                    For i = 1 To v2.Count - 1
                        PeriodList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While PeriodList.Count <= 9
                        PeriodList.Add("")
                    Loop
                    ' The extra entry is appended after padding, so with ten or fewer periods in
                    ' the file it lands at index 10, the value PeriodValue returns when no name
                    ' matches.
                    PeriodList.Add("All Periods")
                Case "PERIODShort"
                    PeriodShortList.Clear()
                    For i = 1 To v2.Count - 1
                        PeriodShortList.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While PeriodShortList.Count <= 9
                        PeriodShortList.Add("")
                    Loop
                    PeriodShortList.Add("All")

                Case "PERIODWeighting"
                    PeriodWeighting.Clear()
                    For i = 1 To v2.Count - 1
                        PeriodWeighting.Add(Val(v2(i)))
                    Next
                    Do While PeriodWeighting.Count <= 9
                        PeriodWeighting.Add(1)
                    Loop
                    ' A weighting of 1 for the appended all-periods entry keeps this list the same
                    ' length as PeriodList.
                    PeriodWeighting.Add(1)


                Case "DefaultRPFWeight"
                    DefaultCALNETIX_RPFWeight = Val(v2(1))

                ' The key DefaultModeGF is read into the same list as DefaultMSF.
                Case "DefaultMSF", "DefaultModeGF"
                    DefaultMSFs.Clear()
                    For i = 1 To v2.Count - 1
                        DefaultMSFs.Add(Val(v2(i)))
                    Next
                    Do While DefaultMSFs.Count <= 6
                        DefaultMSFs.Add(1)
                    Loop
                Case "DefaultRelLOSs"
                    DefaultRelLOSs.Clear()
                    ' The "F" inserted first shifts the file values to indexes 1 to 5, the range
                    ' Save and SetInterfaceDescriptors use.
                    DefaultRelLOSs.Add("F")
                    For i = 1 To v2.Count - 1
                        DefaultRelLOSs.Add(v2(i))
                    Next
                Case "DefaultUnsatisfactoryLOS"
                    DefaultUnsatisfactoryLOS = v2(1)
                Case "BaseVolume"
                    BaseVolume = Val(v2(1))
                Case "BaseCost"
                    BaseCost = Val(v2(1))
                Case "BaseOccupancy"
                    BaseOccupancy = Val(v2(1))
                Case "ModeCost"
                    ' A line with fewer than eight fields has no period index and its values are
                    ' copied to all ten periods; with eight or more, field 1 is the period, so
                    ' "ModeCost,3,1,2,3,4,5,6" refills period 3 with the six values 1 to 6.
                    If v2.Count < 8 Then
                        For j = 0 To 9
                            ModeCost(j).Clear()
                            For i = 1 To v2.Count - 1
                                ModeCost(j).Add(Val(v2(i)))
                            Next
                        Next
                    Else
                        j = Val(v2(1))
                        ModeCost(j).Clear()
                        For i = 2 To v2.Count - 1
                            ModeCost(j).Add(Val(v2(i)))
                        Next
                    End If
                Case "ModeOccupancy"
                    ' Same two line forms as ModeCost: short lines apply to every period,
                    ' eight-field lines to the period in field 1.
                    If v2.Count < 8 Then
                        For j = 0 To 9
                            ModeOccupancy(j).Clear()
                            For i = 1 To v2.Count - 1
                                ModeOccupancy(j).Add(Val(v2(i)))
                            Next
                        Next
                    Else
                        j = Val(v2(1))
                        ModeOccupancy(j).Clear()
                        For i = 2 To v2.Count - 1
                            ModeOccupancy(j).Add(Val(v2(i)))
                        Next
                    End If
                Case "ThruPutUnits"
                    ThruPutUnits.Clear()
                    For i = 1 To v2.Count - 1
                        ThruPutUnits.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While ThruPutUnits.Count <= 5
                        ThruPutUnits.Add("")
                    Loop
                Case "ThruPutMax"
                    ThruPutMax.Clear()
                    For i = 1 To v2.Count - 1
                        ThruPutMax.Add(Val(v2(i)))
                    Next
                    Do While ThruPutMax.Count <= 5
                        ThruPutMax.Add(100)
                    Loop
                Case "ThruPutInterval"
                    ThruPutInterval.Clear()
                    For i = 1 To v2.Count - 1
                        ThruPutInterval.Add(Val(v2(i)))
                    Next
                    Do While ThruPutInterval.Count <= 5
                        ThruPutInterval.Add(10)
                    Loop
                ' The four change and confidence value lists are cleared and refilled without
                ' padding, so their lengths come straight from the file.
                Case "ChangeValueLevel1"
                    ChangeValueLevel1.Clear()
                    For i = 1 To v2.Count - 1
                        ChangeValueLevel1.Add(Val(v2(i)))
                    Next
                Case "ChangeValueLevel2"
                    p_ChangeValueLevel2.Clear()
                    For i = 1 To v2.Count - 1
                        p_ChangeValueLevel2.Add(Val(v2(i)))
                    Next
                Case "ConfidenceValueLevel1"
                    ConfidenceValueLevel1.Clear()
                    For i = 1 To v2.Count - 1
                        ConfidenceValueLevel1.Add(Val(v2(i)))
                    Next
                Case "ConfidenceValueLevel2"
                    p_ConfidenceValueLevel2.Clear()
                    For i = 1 To v2.Count - 1
                        p_ConfidenceValueLevel2.Add(Val(v2(i)))
                    Next
                Case "ImportFlipYCoord"
                    ' Implicit conversion from the text field; text that cannot convert throws
                    ' here and stops the load.
                    ImportFlipYCoord = v2(1)
                Case "ImportMinDistBtnInter"
                    ImportMinDistBtnInter = v2(1)
                Case "ImportDefaultPedPriorityPlace"
                    ImportDefaultPedPriorityPlace = v2(1)

                Case "ImportCSVPath"
                    ' Text fields take only field 1, so a value containing a comma keeps only the
                    ' part before it.
                    ImportCSVPath = v2(1)

                Case "ImportStartXFieldName"
                    ImportStartXFieldName = v2(1)
                Case "ImportStartYFieldName"
                    ImportStartYFieldName = v2(1)
                Case "ImportEndXFieldName"
                    ImportEndXFieldName = v2(1)
                Case "ImportEndYFieldName"
                    ImportEndYFieldName = v2(1)
                Case "ImportLinkIDFieldName"
                    ImportLinkIDFieldName = v2(1)
                Case "ImportLinkIDOppFieldName"
                    ImportLinkIDOppFieldName = v2(1)
                Case "ImportRoadNameFieldName"
                    ImportRoadNameFieldName = v2(1)
                Case "ImportNoAssessFieldName"
                    ImportNoAssessFieldName = v2(1)
                Case "ImportRegion1FieldName"
                    ImportRegion1FieldName = v2(1)
                Case "ImportRegion1FieldLength"
                    ImportRegion1FieldLength = Val(v2(1))
                Case "ImportRegion1Desc"
                    ImportRegion1Desc = v2(1)
                Case "ImportRegion2FieldName"
                    ImportRegion2FieldName = v2(1)
                Case "ImportRegion2FieldLength"
                    ImportRegion2FieldLength = Val(v2(1))
                Case "ImportRegion2Desc"
                    ImportRegion2Desc = v2(1)

                Case "ImportData"
                    ' The counter starts at -1, so the first ImportData line lands in slot 0 and,
                    ' only at that line, all 101 slots are cleared; later lines fill slots 1, 2
                    ' and so on in file order.
                    fieldCount += 1
                    If fieldCount = 0 Then
                        For i = 0 To 100
                            ImportDataFieldNames(i) = ""
                            ImportDataModes(i) = 0
                            ImportDataPeriods(i) = 0
                            ImportDataTypes(i) = 0
                        Next
                    End If
                    ImportDataFieldNames(fieldCount) = v2(1)
                    ImportDataModes(fieldCount) = Val(v2(2))
                    ImportDataPeriods(fieldCount) = Val(v2(3))
                    ImportDataTypes(fieldCount) = Val(v2(4))

                Case "ImportPNFieldName"
                    ImportPNFieldNames.Clear()
                    For i = 1 To v2.Count - 1
                        ImportPNFieldNames.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While ImportPNFieldNames.Count <= 6
                        ImportPNFieldNames.Add("")
                    Loop
                Case "ImportPNMatchText"
                    ImportPNMatchText.Clear()
                    For i = 1 To v2.Count - 1
                        ImportPNMatchText.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While ImportPNMatchText.Count <= 6
                        ImportPNMatchText.Add("")
                    Loop

                Case "ImportRTFieldName"
                    ImportRTFieldNames.Clear()
                    For i = 1 To v2.Count - 1
                        ImportRTFieldNames.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While ImportRTFieldNames.Count <= 13
                        ImportRTFieldNames.Add("")
                    Loop
                Case "ImportRTMatchText"
                    ImportRTMatchText.Clear()
                    For i = 1 To v2.Count - 1
                        ImportRTMatchText.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While ImportRTMatchText.Count <= 13
                        ImportRTMatchText.Add("")
                    Loop

                Case "ImportPlaceFieldName"
                    ImportPlaceFieldNames.Clear()
                    For i = 1 To v2.Count - 1
                        ImportPlaceFieldNames.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While ImportPlaceFieldNames.Count <= 6
                        ImportPlaceFieldNames.Add("")
                    Loop
                Case "ImportPlaceMatchText"
                    ImportPlaceMatchText.Clear()
                    For i = 1 To v2.Count - 1
                        ImportPlaceMatchText.Add(SubstituteFromCSV(v2(i)))
                    Next
                    Do While ImportPlaceMatchText.Count <= 6
                        ImportPlaceMatchText.Add("")
                    Loop

                Case "RULELevel"
                    ' The first rule block in the file replaces the existing rules; files with no
                    ' rule lines keep the rules already loaded.
                    If Not firstRule Then
                        PriorityRules.Clear()
                        firstRule = True
                    End If
                    ' One working Rule object is reused: RULELevel clears it, the following lines
                    ' fill it and RULEEND adds its clone to PriorityRules.
                    Rule.Clear()
                    Rule.Level = v2(1)
                Case "RULEType"
                    Rule.Type = v2(1)
                Case "RULEMode"
                    Rule.Mode = v2(1)
                Case "RULEPriority"
                    Rule.Priority = v2(1)
                Case "RULEPriorityRoute"
                    Rule.PriorityRoute = v2(1)
                Case "RULEPrincipalNetwork"
                    Rule.PrincipalNetwork = v2(1)
                Case "RULEPlace"
                    ' Places and periods accumulate, one value per line, until RULEEND.
                    Rule.Places.Add(v2(1))
                Case "RULEPeriod"
                    Rule.Periods.Add(v2(1))
                Case "RULEEND"
                    PriorityRules.Add(Rule.Clone())

            End Select
        Next
        ' When no DefaultRelLOSs line supplied five values, a default set of six levels is
        ' appended and the unsatisfactory level is set to "E".
        If DefaultRelLOSs.Count <= 5 Then
            DefaultRelLOSs.Add("F")
            DefaultRelLOSs.Add("D-")
            DefaultRelLOSs.Add("D")
            DefaultRelLOSs.Add("C")
            DefaultRelLOSs.Add("B")
            DefaultRelLOSs.Add("A")
            DefaultUnsatisfactoryLOS = "E"
        End If
    End Sub
    ''' <summary>
    ''' Returns the position of the first route whose name equals desc exactly, or -1; an empty desc
    ''' returns -1 at once so it never matches the blank padding entries Load adds.
    ''' </summary>
    Public Function RTValue(ByVal desc As String) As Integer
        Dim i As Integer
        If desc = "" Then Return -1
        i = 0

        For Each s As String In RTList
            If s = desc Then Return i
            i += 1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Same rule for principal networks: the first exact match, and -1 for empty or unknown names.
    ''' </summary>
    Public Function PNValue(ByVal desc As String) As Integer
        Dim i As Integer
        If desc = "" Then Return -1
        i = 0

        For Each s As String In PNList
            If s = desc Then Return i
            i += 1
        Next
        Return -1

    End Function
    ''' <summary>
    ''' For Liveability the index is shifted by seven, so index 0 reads MODEList(7); any other
    ''' assessment type reads the index directly.
    ''' </summary>
    Public Function ModeDesc(ByVal index As Integer, Optional ByVal assesstype As Integer = 0) As String
        Select Case assesstype
            Case AssessmentType.Liveability
                Return MODEList(index + 6 + 1)
            Case Else
                Return MODEList(index)
        End Select
    End Function
    Public Function ModeShortDesc(ByVal index As Integer, Optional ByVal assesstype As Integer = 0) As String
        Select Case assesstype
            Case AssessmentType.Liveability
                Return MODEShortList.Item(index + 6 + 1)
            Case Else
                Return MODEShortList.Item(index)
        End Select
    End Function
    ''' <summary>
    ''' Reverse of ModeDesc: finds the first of entries 0 to 13 with this name and maps indexes 7 to
    ''' 13 back to 0 to 6, so a match at 9 returns 2; if the name appears in both halves the lower
    ''' index wins, and an unknown name gives 6.
    ''' </summary>
    Public Function ModeValue(ByVal desc As String) As Integer
        Dim i As Integer

        For i = 0 To 13
            If MODEList(i) = desc Then
                Select Case i
                    Case Is > 6
                        Return i - 6 - 1

                    Case Else
                        Return i
                End Select
            End If

        Next
        Return 6  'unknown
    End Function
    ''' <summary>
    ''' Returns the first index whose name matches, else 10, the index Load normally gives the
    ''' appended all-periods entry.
    ''' </summary>
    Public Function PeriodValue(ByVal desc As String) As Integer
        Dim i = 0

        For Each s As String In PeriodList
            If s = desc Then Return i
            i += 1
        Next
        Return 10
    End Function
    ''' <summary>
    ''' Builds a 25 by 25 icon for a mode index in the 0 to 13 layout: a square the height of the
    ''' first image-list picture is filled with magenta, a rounded rectangle in the mode colour
    ''' (radius argument 10) is drawn on it, the mode's picture is drawn on top, and the remaining
    ''' magenta is made transparent before scaling down.
    ''' </summary>
    Public Function GetModeImage(ByVal mode As Integer) As Image
        Dim bm As Bitmap
        Dim bm2 As Bitmap

        Dim imgSize As Integer = frmMain.imglstModes.Images.Item(0).Height
        Dim iconSize As Integer = 25

        bm = New Bitmap(imgSize, imgSize)
        Dim g As Graphics = Graphics.FromImage(bm)
        ' Magenta is the colour keyed out by MakeTransparent below, so corners left outside the
        ' rounded rectangle end up transparent; magenta pixels in the picture itself vanish too.
        g.Clear(Color.Magenta)
        Dim nbrush As New SolidBrush(MODEColor(mode))
        Draw.RoundedFilledRect(nbrush, New Rectangle(0, 0, imgSize, imgSize), 10, bm)
        ' The picture is drawn at its own size at the top-left corner, over the rounded rectangle.
        g.DrawImage(frmMain.imglstModes.Images(MODEIcon(mode)), 0, 0)
        bm.MakeTransparent(Color.Magenta)
        bm2 = New Bitmap(iconSize, iconSize)
        Dim g2 As Graphics = Graphics.FromImage(bm2)
        ' High-quality interpolation smooths the reduction from the image-list size to 25 pixels.
        g2.InterpolationMode = Drawing2D.InterpolationMode.High
        g2.DrawImage(bm, New Rectangle(0, 0, iconSize, iconSize), New Rectangle(0, 0, imgSize, imgSize), GraphicsUnit.Pixel)
        GetModeImage = bm2.Clone()
        g.Dispose()
        g2.Dispose()

    End Function
    ''' <summary>
    ''' Fills the icon list in the MODEList layout: the first assessment type gives indexes 0 to 6,
    ''' and for Liveability the index is assessType × 6 + idx + 1, which is 7 to 13 when that type
    ''' has the value 1. Entries are appended on the first call and replaced on later calls, so
    ''' calling it again after changing MODEColor or MODEIcon refreshes the icons.
    ''' </summary>
    Public Sub LoadModeImages()
        Dim assessType As Integer
        Dim idx As Integer
        For assessType = 0 To 1
            For idx = 0 To 6
                Dim modeidx As Integer
                If assessType = AssessmentType.Liveability Then
                    modeidx = (assessType * 6) + idx + 1
                Else
                    modeidx = idx
                End If
                ' Appending works only because indexes arrive in ascending order from 0, so each
                ' new index equals the current count.
                If p_MODEIconImage.Count <= modeidx Then
                    p_MODEIconImage.Add(GetModeImage(modeidx))
                Else
                    p_MODEIconImage(modeidx) = GetModeImage(modeidx)

                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Loads NFAconfig.txt from the application folder; if the file is missing a message is shown
    ''' and the configuration is left as it was.
    ''' </summary>
    Public Sub LoadDefaults()
        Dim FileName As String

        FileName = My.Application.Info.DirectoryPath & "\NFAconfig.txt"
        If Not IO.File.Exists(FileName) Then
            MsgBox("NFAconfig.txt configuration file missing", vbOKOnly + vbExclamation)
            Return
        End If
        Load(FileName)

    End Sub
    ''' <summary>
    ''' Compares the file fName against the defaults file and records the differences in
    ''' DefaultDiff, which it clears first; it returns without touching DefaultDiff when the
    ''' defaults file is absent. Lines are compared as whole text in three passes: ordinary keys,
    ''' rule blocks per type, level and mode, and the ImportData lines taken together.
    ''' </summary>
    Public Sub CheckDefaultChanges(ByVal fName As String)
        Dim i As Integer
        Dim FileName As String
        Dim s1 As String
        Dim s2 As String
        FileName = My.Application.Info.DirectoryPath & "\NFAconfig.txt"
        If Not IO.File.Exists(FileName) Then Return

        Dim contents1 As String = My.Computer.FileSystem.ReadAllText(FileName)
        Dim arr1() As String = Split(contents1, vbCrLf)
        ' Both files are split on CRLF only, so each array element is one line as Load would see
        ' it.
        Dim contents2 As String = My.Computer.FileSystem.ReadAllText(fName)
        Dim arr2() As String = Split(contents2, vbCrLf)
        Dim arr3() As String
        Dim arr4() As String
        Dim j As Integer
        Dim k As Integer
        Dim found As Boolean
        Dim test1, test2 As String
        Dim p As Integer
        Dim arr5() As String

        DefaultDiff.Clear()
        For i = 0 To arr1.Count - 1
            arr3 = arr1(i).Split(",")

            Select Case (arr3(0))
                ' Per-period lines are paired by key and period index; a difference is recorded as
                ' the key plus the period name, for example "ModeCost," followed by PeriodList(3)
                ' for period 3.
                Case "ModeCost", "ModeOccupancy"
                    For j = 0 To arr2.Count - 1
                        arr4 = arr2(j).Split(",")
                        If arr4.Count > 1 Then
                            If arr4(0) = arr3(0) And arr4(1) = arr3(1) Then
                                If arr1(i) <> arr2(j) Then
                                    DefaultDiff.Add(arr3(0) & "," & Config.PeriodList(Val(arr3(1))))
                                End If
                            End If
                        End If
                    Next
                ' Rule and import data lines are compared separately below, and the version line
                ' is not compared.
                Case "RULEType", "RULELevel", "RULEMode", "RULEPriority", "RULEPriorityRoute",
                    "RULEPrincipalNetwork", "RULEPlace", "RULEPeriod", "RULEEND", "ImportData", "NFAVERSION"
                Case Else
                    ' Every line in fName with the same key is compared, and each differing one
                    ' adds the key again, so a key can appear in DefaultDiff more than once.
                    For j = 0 To arr2.Count - 1
                        arr4 = arr2(j).Split(",")
                        If arr4(0) = arr3(0) Then
                            If arr1(i) <> arr2(j) Then
                                DefaultDiff.Add(arr3(0))
                            End If
                        End If

                    Next
            End Select
        Next
        'add rule checks diff.
        For k = 0 To 1
            ' k is the rule type (0 or 1), i the level (1 or 2) and j the mode (0 to 5); for each
            ' combination the values of the matching rules are joined into one string per file and
            ' the two strings compared.
            For i = 1 To 2
                For j = 0 To 5
                    test1 = ""
                    test2 = ""
                    found = False
                    For p = 0 To arr1.Count - 1
                        arr5 = arr1(p).Split(",")

                        If Left(arr5(0), 4) = "RULE" Then
                            ' A RULELevel line starts a new block and sets found when the level
                            ' matches; the following RULEType and RULEMode lines can only clear
                            ' it, so found stays true only for blocks whose level, type and mode
                            ' all match.
                            If arr5(0) = "RULELevel" Then
                                If CInt(Val(arr5(1))) = i Then
                                    found = True
                                Else
                                    found = False
                                End If

                            End If
                            If arr5(0) = "RULEType" Then
                                If Not (CInt(Val(arr5(1))) = k) Then found = False


                            End If

                            If arr5(0) = "RULEMode" Then
                                If Not (CInt(Val(arr5(1))) = j) Then found = False

                            End If
                            If found Then
                                Select Case arr5(0)
                                    Case "RULEType", "RULEMode"

                                    Case "RULEPriority", "RULEPriorityRoute",
                                            "RULEPrincipalNetwork", "RULEPlace", "RULEPeriod", "RULEEND"
                                        ' Values are concatenated without separators, so only the
                                        ' text of the matching blocks, in file order, decides the
                                        ' result; RULEEND contributes its empty second field.
                                        test1 &= arr5(1)

                                End Select

                            End If


                        End If

                    Next p
                    found = False
                    For p = 0 To arr2.Count - 1
                        arr5 = arr2(p).Split(",")

                        If Left(arr5(0), 4) = "RULE" Then
                            If arr5(0) = "RULELevel" Then
                                If CInt(Val(arr5(1))) = i Then
                                    found = True
                                Else
                                    found = False
                                End If

                            End If
                            If arr5(0) = "RULEType" Then
                                If Not (CInt(Val(arr5(1))) = k) Then found = False


                            End If

                            If arr5(0) = "RULEMode" Then
                                If Not (CInt(Val(arr5(1))) = j) Then found = False

                            End If
                            If found Then
                                Select Case arr5(0)
                                    Case "RULEType", "RULEMode"

                                    Case "RULEPriority", "RULEPriorityRoute",
                                            "RULEPrincipalNetwork", "RULEPlace", "RULEPeriod", "RULEEND"
                                        test2 &= arr5(1)

                                End Select

                            End If


                        End If

                    Next p
                    If test1 <> test2 Then
                        ' The entry names the type, level and mode description, for example
                        ' "RULE,Type=0,Level=1,Mode=" followed by MODEList(2) for mode 2.
                        DefaultDiff.Add("RULE" & ",Type=" & k & ",Level=" & i & ",Mode=" & Config.MODEList(j))
                    End If

                Next j

            Next i
        Next k

        s1 = ""
        s2 = ""
        ' ImportData lines from each file are joined in order and compared as one string, so a
        ' reordering also counts as a difference and adds a single "ImportData" entry.
        For i = 0 To arr1.Count - 1
            arr3 = arr1(i).Split(",")
            If arr3(0) = "ImportData" Then
                s1 &= arr1(i)

            End If

        Next
        For i = 0 To arr2.Count - 1
            arr3 = arr2(i).Split(",")
            If arr3(0) = "ImportData" Then
                s2 &= arr2(i)

            End If
        Next
        If s1 <> s2 Then DefaultDiff.Add("ImportData")


    End Sub
    ''' <summary>
    ''' Fills a grid with one row per change label of the chosen level: column 0 shows the label and
    ''' its value, and each further column shows the value minus and plus one confidence margin.
    ''' Level 1 uses the public level-1 lists, any other level the level-2 ones. The grid needs at
    ''' least four columns and three confidence values, since headers 1 to 3 are set from the first
    ''' three.
    ''' </summary>
    Public Sub FillChangeTable(ByVal leveltable As DataGridView, ByVal level As Integer)

        Dim confidenceValueList As New List(Of Single)
        Dim ChangeValueList As New List(Of Single)
        Dim changeList As New List(Of String)
        Dim confidence_value As Single
        Dim change_value As Single
        Dim confidence_string As String
        Dim change_string As String

        Dim i As Integer
        Dim j As Integer
        Dim value_string As String
        Dim ni As Single
        Dim sni As String
        Dim pi As Single
        Dim spi As String

        If level = 1 Then
            For Each confidence_value In ConfidenceValueLevel1
                confidenceValueList.Add(confidence_value)
            Next
            For Each change_value In ChangeValueLevel1
                ChangeValueList.Add(change_value)
            Next

            For Each confidence_string In ChangeListLevel1
                changeList.Add(confidence_string)
            Next
        Else
            For Each confidence_value In p_ConfidenceValueLevel2
                confidenceValueList.Add(confidence_value)
            Next
            For Each change_value In p_ChangeValueLevel2
                ChangeValueList.Add(change_value)
            Next


            For Each change_string In ChangeListLevel2
                changeList.Add(change_string)
            Next

        End If

        leveltable.Rows.Clear()
        leveltable.Columns.Item(1).HeaderText = "High Confidence (+/- " & confidenceValueList(0) & ")"
        leveltable.Columns.Item(2).HeaderText = "Moderate Confidence (+/- " & confidenceValueList(1) & ")"
        leveltable.Columns.Item(3).HeaderText = "Low Confidence (+/- " & confidenceValueList(2) & ")"
        For j = 0 To changeList.Count - 1


            leveltable.Rows.Add()

            ' The loop runs to Count, not Count - 1, because column 0 holds the label and
            ' confidence column i uses margin i - 1.
            For i = 0 To confidenceValueList.Count

                value_string = ""

                If i = 0 Then
                    value_string = changeList(j) & " (" & ChangeValueList(j) & ")"

                Else
                    ' For a change of 0.67 with margin 0.33 the bounds are 0.34 and 1, shown as
                    ' "+0.34 to +1" after Links.LimitChangeRange receives them; zero and negative
                    ' bounds get no "+".
                    ni = Math.Round(ChangeValueList(j) - confidenceValueList(i - 1), 2)
                    pi = Math.Round(ChangeValueList(j) + confidenceValueList(i - 1), 2)

                    Links.LimitChangeRange(ni, pi)
                    sni = ni.ToString
                    spi = pi.ToString
                    If ni > 0 Then sni = "+" & sni
                    If pi > 0 Then spi = "+" & spi
                    value_string = sni & " to " & spi
                End If
                leveltable.Rows.Item(j).Cells(i).Value = value_string

            Next
        Next
        ' Sizes the grid to its header plus all rows, using the height of row 0 for each, so the
        ' label list must not be empty.
        leveltable.Height = leveltable.ColumnHeadersHeight + (leveltable.RowCount * leveltable.Rows.Item(0).Height)
    End Sub
    ''' <summary>
    ''' Maps a signed confidence margin to a label by choosing the first boundary, the midpoint
    ''' between adjacent configured values, that the absolute margin does not exceed; a negative
    ''' margin gets "-" appended. With values 0.1, 0.3 and 0.5, a margin of 0.25 exceeds the first
    ''' midpoint 0.2 but not 0.4, so the result is ConfidenceList(1), "M".
    ''' </summary>
    Public Function GetConfidenceString(ByVal Level As Integer, ByVal confidenceValue As Single) As String
        Dim i As Integer = 0
        Dim s As String = ""


        If confidenceValue < 0 Then s = "-"
        confidenceValue = Math.Abs(confidenceValue)
        Select Case Level
            Case 1
                For i = 0 To ConfidenceValueLevel1.Count - 2
                    If confidenceValue <= (Config.ConfidenceValueLevel1(i) + Config.ConfidenceValueLevel1(i + 1)) / 2 Then
                        Return Config.ConfidenceList(i) & s

                    End If
                Next

            Case Else
                For i = 0 To p_ConfidenceValueLevel2.Count - 2
                    If confidenceValue <= (Config.ConfidenceValueLevel2(i) + Config.ConfidenceValueLevel2(i + 1)) / 2 Then
                        Return Config.ConfidenceList(i) & s
                    End If
                Next
        End Select
        ' When no midpoint is reached the loop leaves i at Count - 1, so the largest margins get
        ' the last label; with fewer than two values i stays 0.
        Return Config.ConfidenceList(i) & s
    End Function
End Class
