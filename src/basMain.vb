''' <summary>
''' Holds the program's shared state and its file-level routines: the global collections of
''' intersections, links and features, plus the project, configuration, current options and undo
''' history, which ClearAll and OpenFile replace as a whole. SaveFile writes config, options,
''' project, intersections, features and links in turn to one output file, while OpenFile rebuilds
''' each object and has it load its part from the named file. Both paths run CleanUpData, which
''' rewrites older data in place: dummy-end flags, self-looped links, option defaults, level 3
''' assessments, priority arrow numbers and a missing option 0. The other helpers fill toolbar and
''' grid combo boxes, map display and import enums to and from their labels, and copy images or
''' screen captures to the clipboard.
''' </summary>
Module basMain

    Public Const CALNETIX_VERSION As String = "6.2.6"
    Public Const SHEET_WIDTH = 5000
    Public Const SHEET_HEIGHT = 5000

    ''' <summary>
    ''' CleanUpData moves any stored priority arrow above Config.MaxRTSingle up by the gap between
    ''' this value and MaxRTSingle, then sets MaxRTSingle to this value.
    ''' </summary>
    Public Const MAX_PRIORITY_ROUTES_SINGLE = 6
    Public Const MAX_PRIORITY_ROUTES = 13
    Public Const MAX_PRINCIPAL_NETWORKS = 6
    Public Const MAX_PLACES = 6
    Public Const MAX_MODES = 6

    ''' <summary>
    ''' Period lists hold indices 0 to MAX_PERIODS - 1, and index MAX_PERIODS is the extra entry
    ''' LoadPeriods adds when includeAllPeriods is set; CleanUpData moves level 1 assessments to
    ''' period 10, which is this index.
    ''' </summary>
    Public Const MAX_PERIODS = 10
    Public Const SELECTOR_SIZE = 10
    ''' <summary>
    ''' The bound is inclusive, so LoadOptionsList fills 51 entries: index 0 for the base case and 1
    ''' to 50 for the project options.
    ''' </summary>
    Public Const MAX_OPTIONS = 50

    Public Const ROW_HEIGHT = 17
    Public Const MAX_IMPORTDATA_ROWS = 100

    ''' <summary>
    ''' ImportDataTypeDescription and ImportDataTypeValue convert these members to and from their
    ''' text labels.
    ''' </summary>
    Public Enum ImportDataType
        None
        Thruput
        LOS
    End Enum

    Public Enum FeatureShape
        Rectangle
        Ellipse
    End Enum

    Public Enum RoutePriority
        Strongly_Encourage = 5
        Encourage = 4
        NoSpecific_Encouragement = 3
        Encourage_Local_Access_Only = 2
        Local_Access = 1
        None = 0
    End Enum

    Public Enum DrawOffset
        Centre
        Left
        Right
    End Enum

    Public Enum AssessmentType
        Operations
        Liveability
    End Enum

    Public Enum Tool
        Modify
        AddLink
        Gaps
        Score
        Assessment
        PostAssessment
        TableView
        ThruputView
        CropSelect
        DeleteSelect
        StretchSelect
    End Enum

    ''' <summary>
    ''' ShowItemDescription and ShowItemValue map these members to menu labels and back, so a new
    ''' member needs a case in both.
    ''' </summary>
    Public Enum ShowFeature
        Intersection_Circles
        Link_Description
        Intersection_Description
        Link_Attributes
        Places
        Graphic_Images
        LOS_Change
        LOS_Value
        Gap_Value
        Thruput
        Comments
        Assessment_Locations
        Assessment_Values
        Priority_Arrows
        Priority_Routes
        Modes
    End Enum

    Public Enum VersionStatus
        notchecked
        current
        old
    End Enum

    ''' <summary>
    ''' These globals are shared by the whole program; ClearAll and OpenFile swap in new instances,
    ''' so references taken to an old collection go stale after a new file is opened or cleared.
    ''' </summary>
    Public Intersections As clsIntersections
    Public Links As clsLinks
    Public Features As clsFeatures
    Public Project As clsProject
    Public Config As clsConfig
    Public CurrentOptions As clsOptions
    Public Undos As clsUndo

    Public Loading As Boolean = False
    Public DataHasChanged As Boolean = False

    ''' <summary>
    ''' The network CSV: written by the shapefile conversion, chosen in frmNetworkSources.
    ''' </summary>
    Public CALNETIXNetworkCSVlocation As String = My.Application.Info.DirectoryPath & "\CALNETIXNetwork.csv"

    ''' <summary>
    ''' The network CSV on the server (Config.ImportCSVPath, a file or a folder holding
    ''' CALNETIXNetwork.csv) or beside the executable; "" when there is no such file.
    ''' </summary>
    Public Function GetCALNETIXNetworkCSVLocation(ByVal fromServer As Boolean) As String
        ' A server path may name either a folder or the file itself; a folder gets the fixed file
        ' name appended before the existence check.
        Dim location As String = If(fromServer, Config.ImportCSVPath, My.Application.Info.DirectoryPath)
        If IO.Directory.Exists(location) Then location = IO.Path.Combine(location, "CALNETIXNetwork.csv")
        If IO.File.Exists(location) Then Return location
        Return ""
    End Function

    Public Sub LoadOptionsList(ByRef opts As ToolStripComboBox)
        ' The combo is disabled while it is rebuilt and re-enabled once the saved option is
        ' selected again.
        opts.Enabled = False
        opts.Items.Clear()
        ' Adding descriptions by position keeps each item index equal to its option number, so
        ' SelectedIndex can be set straight from CALNETIX_Option.
        For i As Integer = 0 To MAX_OPTIONS
            opts.Items.Add(GetOptionDesc(i))
        Next
        opts.SelectedIndex = CurrentOptions.CALNETIX_Option
        opts.Enabled = True
    End Sub

    Public Function GetOptionDesc(ByVal opt As Integer) As String
        If opt = 0 Then
            Return "Base Case"
        Else
            ' Right pads the number to three characters, so option 7 becomes "Option  7 - "
            ' followed by the project's option name and option 12 becomes "Option 12 - ".
            Return "Option" & Right("   " & opt, 3) & " - " & Project.Options(opt)
        End If
    End Function

    Public Sub ClearAll()
        Intersections = Nothing
        Links = Nothing
        Features = Nothing

        ' New collections are built before the options reset and UpdateLayout below, so the layout
        ' refresh runs against empty data.
        Intersections = New clsIntersections
        Links = New clsLinks
        Features = New clsFeatures

        Project = New clsProject
        Config = New clsConfig

        Undos = New clsUndo
        DataHasChanged = False
        ' CurrentOptions is reset in place rather than replaced, so it must already exist when
        ' ClearAll runs.
        CurrentOptions.Reset(True, False)
        Intersections.CurrentKey = ""
        Links.CurrentKey = ""
        Features.CurrentKey = ""
        CurrentOptions.CALNETIX_Option = 0

        ' The project text fields and dates are set after the layout refresh, on the new
        ' clsProject made above.
        frmMain.UpdateLayout(True, True)

        Project.FileName = ""
        Project.Assessor = ""
        Project.Assessor_post = ""
        Project.CALNETIX_Facilitator = ""
        Project.CALNETIX_Facilitator_post = ""
        Project.CALNETIX_Operator = ""
        Project.CALNETIX_Operator_post = ""
        Project.WorkshopLocation = ""
        Project.WorkshopLocation_post = ""

        Project.AssessmentDate = Today
        Project.AssessmentDate_post = Today
    End Sub

    ''' <summary>
    ''' Returns the prompt's answer when it is No or Cancel, without saving. Returns Cancel for the
    ''' reserved name and when the file dialog is cancelled. Otherwise returns Yes.
    ''' </summary>
    Public Function SaveFile(ByVal promptfirst As Boolean, Optional ByVal fixedFileName As String = "", Optional ByVal includeCancel As Boolean = True, Optional ByVal undoFile As String = "") As MsgBoxResult
        Dim result As MsgBoxResult

        ' Assigning the function name sets the default result; paths that do not return early fall
        ' through with Yes.
        SaveFile = MsgBoxResult.Yes
        If promptfirst Then
            If includeCancel Then
                result = MsgBox("Do you want to save current file first?", MsgBoxStyle.YesNoCancel)
            Else
                result = MsgBox("Do you want to save current file first?", MsgBoxStyle.YesNo)
            End If
            ' No or Cancel from the prompt ends the call without writing anything, and the caller
            ' gets that answer back.
            If result <> MsgBoxResult.Yes Then
                Return result
            End If
        End If

        ' An undo snapshot path replaces any fixed name and skips the dialog; it also keeps
        ' Project.FileName unchanged further down.
        If undoFile <> "" Then
            fixedFileName = undoFile
        End If

        If fixedFileName = "" Then
            frmMain.dlgSaveFile.InitialDirectory = IO.Directory.GetCurrentDirectory()
            frmMain.dlgSaveFile.Filter = "CALNETIX Files|*.calnetix"
            frmMain.dlgSaveFile.FileName = Project.FileName & ".calnetix"
            Dim dlgResult As Integer = frmMain.dlgSaveFile.ShowDialog(frmMain)
            If dlgResult = DialogResult.OK Then
                ' If the dialog returns OK with an empty name, fixedFileName stays empty, nothing
                ' is written and the result is still Yes.
                If frmMain.dlgSaveFile.FileName <> "" Then
                    ' The check compares only the base name, so any extension or folder holding
                    ' that reserved name is refused.
                    If IO.Path.GetFileNameWithoutExtension(frmMain.dlgSaveFile.FileName) = "NFAnetwork" Then
                        MsgBox("NFAnetwork is a reserved file. You must save as a different filename", MsgBoxStyle.Exclamation)
                        Return MsgBoxResult.Cancel
                    Else
                        fixedFileName = frmMain.dlgSaveFile.FileName
                    End If
                End If
            Else
                Return MsgBoxResult.Cancel
            End If
        End If

        If fixedFileName <> "" Then
            frmMain.Cursor = Cursors.WaitCursor
            If undoFile = "" Then
                Project.FileName = IO.Path.GetFileNameWithoutExtension(fixedFileName)
            End If

            ' CleanUpData runs before writing so the saved file holds the migrated form of the
            ' data.
            CleanUpData()

            ' Every section writer gets the same file number, so the file holds the sections in
            ' this order; FileClose with no argument closes all files opened with FileOpen.
            Dim ff As Integer = FreeFile()
            FileOpen(ff, fixedFileName, OpenMode.Output)
            Config.Save(ff)
            CurrentOptions.Save(ff)
            Project.Save(ff)
            Intersections.Save(ff)
            Features.Save(ff)
            Links.Save(ff)
            FileClose()

            frmMain.Text = VersionDescription() & " : " & Project.FileName
            ' The flag is set to True after both saving and opening.
            DataHasChanged = True
            frmMain.Cursor = Cursors.Default
        End If
    End Function

    Public Sub OpenFile(ByVal openFileName As String, Optional ByVal undofile As Boolean = False, Optional ByVal checkSelectNetwork As Boolean = False)
        If openFileName <> "" Then
            frmMain.Cursor = Cursors.WaitCursor

            Intersections = Nothing
            Links = Nothing
            Features = Nothing

            Intersections = New clsIntersections
            Links = New clsLinks
            Features = New clsFeatures

            ' The current file name is read before Project is replaced, so an undo reload keeps
            ' showing the user's file name rather than the snapshot's.
            Dim keptFileName As String = Project.FileName
            Project = New clsProject
            ' The undo history is kept only for undo reloads; opening a user file starts a new
            ' history.
            If Not undofile Then
                Undos = New clsUndo
                Project.FileName = IO.Path.GetFileNameWithoutExtension(openFileName)
            Else
                Project.FileName = keptFileName
            End If

            ' Defaults are loaded before the file's own settings are read, and the interface
            ' labels and mode images are built only after both are in place.
            Config.CheckDefaultChanges(openFileName)
            Config.LoadDefaults()
            Config.Load(openFileName)
            Config.SetInterfaceDescriptors()
            Config.LoadModeImages()

            ' Each loader takes the file name itself; intersections are loaded before links, and
            ' the checkSelectNetwork flag goes only to those two.
            Project.Load(openFileName)
            CurrentOptions.Load(openFileName)
            Intersections.Load(openFileName, checkSelectNetwork)
            Features.Load(openFileName)
            Links.Load(openFileName, checkSelectNetwork)

            FileClose()
            ' Cleanup runs only after every part is loaded, because its passes read intersections,
            ' links, options and config together.
            CleanUpData()
            Links.UpdateAllAssessments(-1)

            DataHasChanged = True
            frmMain.Cursor = Cursors.Default
        End If
    End Sub

    Public Function VersionDescription() As String
        Dim res As String = " (version status="
        Select Case CurrentOptions.VersionStatus
            Case VersionStatus.notchecked : res &= "unable to check)"
            Case VersionStatus.current : res &= "current)"
            Case VersionStatus.old : res &= "not current)"
        End Select
        ' The status text comes from CurrentOptions.VersionStatus, and the result is used as the
        ' prefix of the main window title.
        Return "SmartRoads CALNETIX v" & CALNETIX_VERSION & res
    End Function

    Public Sub CleanUpData()
        ' This routine is to cleanup data from earlier versions that would otherwise corrupt output
        Dim intvrt As clsIntersection
        Dim lnk As clsLink
        Dim replink As New List(Of clsLink)
        Dim assess As clsAssessment
        Dim replevel3 As Boolean
        Dim combinelevel3 As Boolean
        Dim values As Single
        Dim haslevel2assmnt As Boolean
        Dim newAssess, foraccumulate As clsAssessment
        Dim l2assess, l3assess As List(Of clsAssessment)
        Dim removeL3 As Boolean

        ' A link whose first end is the dummy intersection gets NoAssess(0), and one whose second
        ' end is it gets NoAssess(1); if both ends match, only index 1 is set, because the second
        ' test overwrites index.
        For Each intvrt In Intersections.List
            If intvrt.Dummy Then
                ' If intersection has a dummy, then set NoAssess flag for the correct link end
                For Each l As clsLink In Links.List
                    Dim index As Integer = -1
                    If Links.Item(l.Key).Intersection1 = intvrt.Key Then index = 0
                    If Links.Item(l.Key).Intersection2 = intvrt.Key Then index = 1
                    If index <> -1 Then
                        Links.Item(l.Key).NoAssess(index) = True
                    End If
                Next
            End If
        Next

        ' Remove any links that have the same from and to intersection
        For Each lnk In Links.List()
            If lnk.Intersection1 = lnk.Intersection2 Then
                replink.Add(lnk)
            End If
        Next
        For Each lnk In replink
            Links.Remove(lnk.Key)
        Next

        ' The option defaults are applied only when the RPF weight is still zero and the loaded
        ' file's version is below 6.0.11, so later files and files with the weight already set
        ' keep their values.
        If CurrentOptions.CALNETIX_RPFWeight = 0 And IsEarlierVersion("6.0.11") Then
            ' Set new option and config variables to default values
            CurrentOptions.CALNETIX_RPFWeight = 3
            CurrentOptions.MSF(0, True) = 1
            For i As Integer = 1 To 5
                CurrentOptions.MSF(i, True) = 2
            Next
            CurrentOptions.RelLOS(0, False) = "F"
            CurrentOptions.RelLOS(5, False) = "A"
            CurrentOptions.RelLOS(4, False) = "B"
            CurrentOptions.RelLOS(3, False) = "C"
            CurrentOptions.RelLOS(2, False) = "C-"
            CurrentOptions.RelLOS(1, False) = "D+"
            CurrentOptions.UnsatisfactoryLOS(True) = "D"
        End If

        ' SmartRoads v6.0.8.2 changes level 1 periods from 0 to 10
        For Each lnk In Links.List()
            For Each assess In lnk.AssessmentList()
                If assess.Level = 1 Then
                    assess.Period = 10
                End If
            Next
        Next

        ' removeL3 is declared outside the link loop, so the combine question is asked at most
        ' once per cleanup, at the first level 3 assessment found in any link.
        replevel3 = True
        removeL3 = False
        For Each lnk In Links.List()
            l2assess = New List(Of clsAssessment)
            l3assess = New List(Of clsAssessment)
            For Each assess In lnk.AssessmentList()
                If assess.Level = 3 Then
                    If Not removeL3 Then
                        ' combinelevel3 is True when the user answers No; that turns replevel3
                        ' off, and level 3 assessments are then dropped without merging.
                        combinelevel3 = MsgBox("Combine Level 3 assessments with Level 2?", MsgBoxStyle.YesNo) = MsgBoxResult.No
                        If combinelevel3 Then
                            replevel3 = False
                        End If
                        removeL3 = True
                    End If
                    If replevel3 Then
                        ' Combine LOS values
                        values = Links.GetLOSValue(assess.LOS2) - Links.GetLOSValue(assess.OptionLOS)
                        assess.Confidence = Config.GetConfidenceString(assess.Level, values)
                        values = (Links.GetLOSValue(assess.LOS2) + Links.GetLOSValue(assess.OptionLOS)) / 2
                        assess.OptionLOS = Links.GetLOSDesc(values)
                        assess.LOS2 = ""

                        ' search for matching level 2 assessment
                        haslevel2assmnt = False
                        For Each foraccumulate In lnk.AssessmentList()
                            If foraccumulate.Level = 2 Then
                                ' A level 2 match needs the same mode, direction, period and
                                ' option number; every match takes the merged base and option LOS,
                                ' but its change and confidence are filled only where they hold a
                                ' single space.
                                If assess.Mode = foraccumulate.Mode And assess.LinkDirection = foraccumulate.LinkDirection And
                                    assess.Period = foraccumulate.Period And assess.OptionNum = foraccumulate.OptionNum Then
                                    foraccumulate.BaseLOS = assess.BaseLOS
                                    foraccumulate.OptionLOS = assess.OptionLOS
                                    If foraccumulate.LOSChange = " " Then foraccumulate.LOSChange = assess.LOSChange
                                    If foraccumulate.Confidence = " " Then foraccumulate.Confidence = assess.Confidence
                                    haslevel2assmnt = True
                                End If
                            End If
                        Next
                        ' Unmatched level 3 rows are cloned as level 2 into a side list and added
                        ' after the walk, so the assessment list is not changed during the loop.
                        If Not haslevel2assmnt Then
                            ' retain the details of new level 2 assessment
                            newAssess = assess.CloneAssessment
                            newAssess.Level = 2
                            l2assess.Add(newAssess)
                        End If
                    End If
                    ' Every level 3 assessment is queued for removal whether it was merged or not,
                    ' so no level 3 rows survive cleanup.
                    l3assess.Add(assess)
                End If
            Next
            For Each newAssess In l2assess
                lnk.AddAssessment(newAssess)
            Next
            For Each assess In l3assess
                lnk.RemoveAssessment(assess.Key)
            Next
        Next


        ' A zero MaxRTSingle is treated as 4 before the shift is worked out.
        If Config.MaxRTSingle = 0 Then
            Config.MaxRTSingle = 4
        End If
        ' With MaxRTSingle at 4 the shift is 2, so arrows 5 and 6 become 7 and 8, while arrows 1
        ' to 4 are untouched.
        Dim shiftarrows As Integer = MAX_PRIORITY_ROUTES_SINGLE - Config.MaxRTSingle
        If shiftarrows > 0 Then
            For Each lnk In Links.List
                Dim deletelist As New List(Of Integer)
                For Each arrow In lnk.PriorityRoutes
                    If arrow > Config.MaxRTSingle Then
                        deletelist.Add(arrow)
                    End If
                Next
                For Each arrow In deletelist
                    ' Arrows are removed and then added back shifted in separate loops, so the
                    ' PriorityRoutes collection is not changed while it is being walked.
                    lnk.PriorityRoutes.Remove(arrow)
                Next
                For Each arrow In deletelist
                    lnk.PriorityRoutes.Add(arrow + shiftarrows)
                Next
            Next

            ' MaxRTSingle is raised to the maximum once the shift is done, so a later cleanup gets
            ' a shift of zero and skips this block.
            Config.MaxRTSingle = MAX_PRIORITY_ROUTES_SINGLE
        End If

        ' SmartRoads v6.2.20 adds option 0 (same as option 1 but not included in summary report).
        ' Earlier versions of data would require copying option 1 values.
        Dim foundOption0 As Boolean = False
        ' The check covers every link; one option 0 assessment anywhere is enough to skip the
        ' copy.
        For Each lnk In Links.List()
            For Each assess In lnk.AssessmentList()
                If assess.OptionNum = 0 Then
                    foundOption0 = True
                End If
            Next
        Next
        If Not foundOption0 Then
            Dim copyOption1 As List(Of clsAssessment)
            For Each lnk In Links.List()
                copyOption1 = New List(Of clsAssessment)
                For Each assess In lnk.AssessmentList()
                    ' Only level 2 and higher option 1 rows are copied, and the copy takes option
                    ' 1's BaseLOS as its OptionLOS; BaseLOS, LOSChange and Confidence are not
                    ' copied.
                    If assess.OptionNum = 1 And assess.Level > 1 Then
                        Dim newAssessment As New clsAssessment
                        newAssessment.OptionNum = 0  ' the key operator to reference option 1 with the new option 0
                        newAssessment.AssessmentType = assess.AssessmentType
                        newAssessment.CommentsA = assess.CommentsA
                        newAssessment.CommentsB = assess.CommentsB
                        newAssessment.CommentsC = assess.CommentsC
                        newAssessment.Level = assess.Level
                        newAssessment.LinkDirection = assess.LinkDirection
                        newAssessment.OptionLOS = assess.BaseLOS
                        newAssessment.Mode = assess.Mode
                        newAssessment.Period = assess.Period
                        newAssessment.ThruPut = assess.ThruPut
                        copyOption1.Add(newAssessment)
                    End If
                Next
                ' Copies are collected per link and added after that link's walk, so new rows are
                ' never met in the same loop.
                For Each assess In copyOption1
                    lnk.AddAssessment(assess)
                Next
            Next
        End If
    End Sub

    Public Function SubstituteToCSV(ByVal s As String) As String
        ' Commas, carriage returns and line feeds become bracket tokens, so a value stays in one
        ' CSV field on one line; SubstituteFromCSV reverses the same three swaps, and Nothing
        ' passes through unchanged.
        If Not IsNothing(s) Then
            s = s.Replace(",", "[c]")
            s = s.Replace(Chr(13), "[Cr]")
            s = s.Replace(Chr(10), "[Lf]")
        End If
        Return s
    End Function

    Public Function SubstituteFromCSV(ByVal s As String) As String
        If Not IsNothing(s) Then
            s = s.Replace("[c]", ",")
            s = s.Replace("[Cr]", Chr(13))
            s = s.Replace("[Lf]", Chr(10))
        End If
        Return s
    End Function

    ''' <summary>
    ''' Returns True when the loaded file's version, Config.CALNETIXVersion, is strictly below the
    ''' given one; Val compares the parts as numbers, so 6.0.9 counts as earlier than 6.0.11.
    ''' </summary>
    Public Function IsEarlierVersion(ByVal version As String) As Boolean
        ' Both strings need at least three dot-separated parts, because indices 0 to 2 are read
        ' whenever the leading parts are equal.
        Dim words1 As String() = version.Split(".")
        Dim words2 As String() = Config.CALNETIXVersion.Split(".")
        If Val(words2(0)) < Val(words1(0)) Then Return True
        If Val(words2(0)) = Val(words1(0)) Then
            If Val(words2(1)) < Val(words1(1)) Then Return True
            If Val(words2(1)) = Val(words1(1)) Then
                If Val(words2(2)) < Val(words1(2)) Then Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Only the parent's direct children are searched, not controls nested in containers, and the
    ''' first name match is returned.
    ''' </summary>
    Public Function GetControlByName(ByVal pobjParent As Control, ByVal pstrCtlName As String) As Control
        Dim objCtl As Control

        'Loop through Controls
        For Each objCtl In pobjParent.Controls
            ' Trap by Name
            If objCtl.Name = pstrCtlName Then
                'Set reference to the GetControlByName function return
                Return objCtl
            End If
        Next

        ' Not Found
        Return Nothing
    End Function

    Public Sub LoadConfidenceList(ByVal cbo As DataGridViewComboBoxColumn)
        ' The confidence, change and thruput loaders append to the column or cell without clearing
        ' it, unlike the LOS loaders.
        Dim confidencelist As List(Of String) = Links.GetConfidenceList
        For Each lnk As String In confidencelist
            cbo.Items.Add(lnk)
        Next
    End Sub

    Public Sub LoadChangeList(ByVal level As Integer, ByVal cbo As DataGridViewComboBoxColumn)
        Dim changelist As List(Of String) = Links.GetChangeList(level)
        For Each lnk As String In changelist
            cbo.Items.Add(lnk)
        Next
    End Sub

    Public Sub LoadThruPutList(ByVal cbo As DataGridViewComboBoxCell, ByVal Mode As Integer)
        For Each lnk As String In Links.GetThruPutList(Mode)
            cbo.Items.Add(lnk)
        Next
        cbo.MaxDropDownItems = 20
        cbo.DropDownWidth = 200
    End Sub

    ''' <summary>
    ''' The column version always includes the blank LOS entry, while the ComboBox version lets the
    ''' caller choose.
    ''' </summary>
    Public Sub LoadLOSList(ByVal cbo As DataGridViewComboBoxColumn)
        cbo.Items.Clear()
        For Each lnk As String In Links.GetLOSList(True)
            cbo.Items.Add(lnk)
        Next
        cbo.MaxDropDownItems = 20
    End Sub

    Public Sub LoadLOSList(ByVal cbo As ComboBox, ByVal includeBlank As Boolean)
        cbo.Items.Clear()
        For Each lnk As String In Links.GetLOSList(includeBlank)
            cbo.Items.Add(lnk)
        Next
        cbo.MaxDropDownItems = 20
    End Sub

    Public Function ShowItemDescription(ByVal showItem As Integer) As String
        Select Case showItem
            Case ShowFeature.Intersection_Circles : Return "Show Intersection Circles"
            Case ShowFeature.Link_Description : Return "Show Link Description"
            Case ShowFeature.Intersection_Description : Return "Show Intersection Description"
            Case ShowFeature.Link_Attributes : Return "Show Link Attributes"
            Case ShowFeature.Places : Return "Show Places"
            Case ShowFeature.Graphic_Images : Return "Show Graphic Images (F4)"
            Case ShowFeature.LOS_Change : Return "Show LOS Change"
            Case ShowFeature.LOS_Value : Return "Show LOS Values (Gap mode only)"
            Case ShowFeature.Gap_Value : Return "Show Operating Values (Gap mode only)"
            Case ShowFeature.Thruput : Return "Show Thruput"
            Case ShowFeature.Comments : Return "Show Comments"
            Case ShowFeature.Assessment_Locations : Return "Show Assessment Locations"
            Case ShowFeature.Assessment_Values : Return "Show Assessment Values"
            Case ShowFeature.Priority_Arrows : Return "Show Priority Arrows"
            Case ShowFeature.Priority_Routes : Return "Show Priority Routes"
            Case ShowFeature.Modes : Return "Show All Modes"
            Case Else : Return ""
        End Select
    End Function

    Public Function ShowItemValue(ByVal showDesc As String) As Integer
        Select Case showDesc
            Case "Show Intersection Circles" : Return ShowFeature.Intersection_Circles
            Case "Show Link Description" : Return ShowFeature.Link_Description
            Case "Show Intersection Description" : Return ShowFeature.Intersection_Description
            Case "Show Link Attributes" : Return ShowFeature.Link_Attributes
            Case "Show Places" : Return ShowFeature.Places
            ' Both the old label and the label with "(F4)" map back to Graphic_Images; any unknown
            ' label returns -1.
            Case "Show Graphic Images", "Show Graphic Images (F4)" : Return ShowFeature.Graphic_Images
            Case "Show LOS Change" : Return ShowFeature.LOS_Change
            Case "Show LOS Values (Gap mode only)" : Return ShowFeature.LOS_Value
            Case "Show Operating Values (Gap mode only)" : Return ShowFeature.Gap_Value
            Case "Show Thruput" : Return ShowFeature.Thruput
            Case "Show Comments" : Return ShowFeature.Comments
            Case "Show Assessment Locations" : Return ShowFeature.Assessment_Locations
            Case "Show Assessment Values" : Return ShowFeature.Assessment_Values
            Case "Show Priority Arrows" : Return ShowFeature.Priority_Arrows
            Case "Show Priority Routes" : Return ShowFeature.Priority_Routes
            Case "Show All Modes" : Return ShowFeature.Modes
            Case Else : Return -1
        End Select
    End Function

    Public Sub SetPeriod(ByVal Period As Integer)
        CurrentOptions.CALNETIX_Period = Period
        Dim cListItems As Integer = frmMain.tlscboPeriod.Items.Count
        ' When the list holds a single entry, that entry is selected whatever period was passed,
        ' though CALNETIX_Period still records the passed value.
        If cListItems = 1 Then
            frmMain.tlscboPeriod.SelectedIndex = 0
        Else
            frmMain.tlscboPeriod.SelectedIndex = Period
        End If
    End Sub

    Public Sub SetLevel(ByVal level As Integer)
        With frmMain
            ' Both buttons are cleared first, so a level other than 1 or 2 leaves neither checked.
            .tlsbtnLevel1.Checked = False
            .tlsbtnLevel2.Checked = False
            CurrentOptions.CALNETIX_Level = level
            Select Case level
                Case 1 : .tlsbtnLevel1.Checked = True
                Case 2 : .tlsbtnLevel2.Checked = True
            End Select
        End With
    End Sub

    Public Sub SetType(ByVal type As Integer)
        With frmMain
            CurrentOptions.CALNETIX_Type = type
            ' The thruput view button is enabled only for Operations; a type matching neither case
            ' changes no buttons.
            Select Case type
                Case AssessmentType.Operations
                    frmMain.tlsbtnOperations.Checked = True
                    frmMain.tlsbtnLiveability.Checked = False
                    frmMain.tlsbtnThruputView.Enabled = True
                Case AssessmentType.Liveability
                    frmMain.tlsbtnOperations.Checked = False
                    frmMain.tlsbtnLiveability.Checked = True
                    frmMain.tlsbtnThruputView.Enabled = False
            End Select
        End With
    End Sub

    Public Sub CopyToClipboard(ByVal owner As String)
        If owner = "picMain" Then
            ' Passing False to SetDataObject means the clipboard data is not kept after the
            ' program exits.
            Clipboard.SetDataObject(frmMain.picMain.Image, False)
        ElseIf owner = "picSummary" Then
            Clipboard.SetDataObject(frmMain.picSummary.Image, False)
        ElseIf owner = "picTotal" Then
            Clipboard.SetDataObject(frmMain.picTotal.Image, False)
        ElseIf owner = "picLegend" Then
            Clipboard.SetDataObject(frmMain.picLegend.Image, False)
        ElseIf owner = "dgvEdit" OrElse owner = "dgvLevel1" OrElse owner = "dgvLevel2" Then
            ' DoEvents lets pending repaints finish before the screen is captured, since the grid
            ' image is read from the screen rather than drawn from the control.
            Application.DoEvents()
            Dim l As Integer = 0
            Dim t As Integer = 0
            Dim dgvTable As New DataGridView
            Select Case owner
                Case "dgvEdit"
                    dgvTable = frmMain.dgvEdit
                    ' The main-form grid is offset only by the toolbar height, while the config
                    ' form grids are offset by the form's position plus fixed margins.
                    t = frmMain.ToolStrip1.Height
                Case "dgvLevel1"
                    dgvTable = frmConfig.dgvLevel1
                    l = frmConfig.Left + 10
                    t = frmConfig.Top + 56
                Case "dgvLevel2"
                    dgvTable = frmConfig.dgvLevel2
                    l = frmConfig.Left + 10
                    t = frmConfig.Top + 56
            End Select
            Dim crn As New Rectangle(dgvTable.Left + l, dgvTable.Top + t, dgvTable.Size.Width, dgvTable.Size.Height)
            Dim img As New Bitmap(crn.Width, crn.Height, Imaging.PixelFormat.Format32bppArgb)
            Dim gr As Graphics = Graphics.FromImage(img)

            ' CopyFromScreen copies whatever is on screen in that rectangle, so any window
            ' covering the grid is captured too.
            gr.CopyFromScreen(crn.X, crn.Y, 0, 0, crn.Size, CopyPixelOperation.SourceCopy)
            gr.Dispose()
            Clipboard.SetDataObject(img, False)
        ElseIf owner = "OptionSummary_picSummary" Then
            Clipboard.SetDataObject(frmOptionSummary.picSummary.Image, False)
        ElseIf owner = "OptionSummary_picTotal" Then
            Clipboard.SetDataObject(frmOptionSummary.picTotal.Image, False)
        End If
    End Sub

    Public Sub LoadPeriods(ByVal includePeriodList As Boolean, ByVal includeAllPeriods As Boolean)
        ' The old index is remembered so the same period stays selected after the rebuild.
        Dim cListItem As Integer = frmMain.tlscboPeriod.SelectedIndex
        frmMain.tlscboPeriod.Items.Clear()
        If includePeriodList Then
            For i As Integer = 0 To MAX_PERIODS - 1
                frmMain.tlscboPeriod.Items.Add(Config.PeriodList(i))
            Next
        End If
        If includeAllPeriods Then
            frmMain.tlscboPeriod.Items.Add(Config.PeriodList(MAX_PERIODS))
        End If
        ' If the old index no longer exists, the first entry is chosen; for example, index 10
        ' becomes 0 once the list is rebuilt without the extra all-periods entry.
        If cListItem > frmMain.tlscboPeriod.Items.Count - 1 Then
            frmMain.tlscboPeriod.SelectedIndex = 0
        Else
            frmMain.tlscboPeriod.SelectedIndex = cListItem
        End If
    End Sub

    Public Function ImportDataTypeDescription(ByVal dt As Integer) As String
        Select Case dt
            Case ImportDataType.None : Return "None"
            Case ImportDataType.Thruput : Return "Thruput"
            Case ImportDataType.LOS : Return "LOS"
            Case Else : Return ""
        End Select
    End Function

    Public Function ImportDataTypeValue(ByVal dt As String) As Integer
        Select Case dt
            Case "None" : Return ImportDataType.None
            Case "Thruput" : Return ImportDataType.Thruput
            Case "LOS" : Return ImportDataType.LOS
            ' An unknown label maps to None, where ShowItemValue would return -1.
            Case Else : Return ImportDataType.None
        End Select
    End Function

End Module
