''' <summary>
''' Holds the program's view and weighting settings and keeps each one in step with the matching
''' control on frmMain. Most setters take an optional updateForm flag: when it is True the new value
''' is also written into its control, and when it is False only the field changes. CurrentTool also
''' clears selections, reloads assessments and redraws the layout. RPF values are computed from
''' UnsatisfactoryLOS and RelLOS and cached until UpdateRPFs runs again. Save writes one
''' comma-separated "key,value," line per setting to an open file number, and Load reads those lines
''' back through the same setters, which also updates the form.
''' </summary>
Public Class clsOptions

    Private p_CurrentTool As Integer
    Private p_ContextMenuOwner As String

    Public IgnoreTopLeft As Boolean = False
    ''' <summary>
    ''' These public fields bypass the form sync. The CurrentTool setter overwrites Level and Option
    ''' when switching to some tools.
    ''' </summary>
    Public CALNETIX_Type As Integer = 0
    Public CALNETIX_Direction As Integer = 0
    Public CALNETIX_Level As Integer = 1
    Public CALNETIX_Period As Integer = 0
    Public CALNETIX_Option As Integer = 0
    Public CALNETIX_Mode As Integer = 0

    Private p_TopLeft As Point

    ''' <summary>
    ''' 100 is also the zoom a new clsOptions object starts with.
    ''' </summary>
    Private p_CALNETIX_MiniGraphZoom As Integer = 100
    Private p_CALNETIX_RPFWeight As Single

    ''' <summary>
    ''' The constructor fills both lists with six entries, indexed 0 to 5. The MSF and RelLOS
    ''' indexers assume those six entries exist.
    ''' </summary>
    Private p_MSFs As New List(Of Single)
    Private p_RelLOSs As New List(Of String)
    Private p_UnsatisfactoryLOS As String = "F"

    ''' <summary>
    ''' The MSF and RelLOS getters read these flags. Turning one off hides the stored values without
    ''' erasing them.
    ''' </summary>
    Private p_CALNETIX_IncludeREF As Boolean = True
    Private p_CALNETIX_IncludeRPF As Boolean = True
    Private p_CALNETIX_IncludeMSF As Boolean = True
    Private p_SumApproaches As Boolean
    Private p_SumModes As Boolean
    ''' <summary>
    ''' Lists the indices of the shown display and mode items; being in the list means the item is
    ''' shown. The ShowIncluded setter never adds the same index twice.
    ''' </summary>
    Private p_Show As New List(Of Integer)

    Private p_RouteTypeWidth As Integer = 3
    Private p_MinVisDescLinkLen As Integer = 0
    Private p_UseBgdShading As Boolean
    Private p_LinkSelectorLineWidth As Integer = 1

    'RELATIVE PRIORITY FACTORS
    Private p_RPF As New List(Of Single)

    Public SelectedTablePage As Integer = 0

    Public VersionStatus As Integer = 0

    ''' <summary>
    ''' Toggled by F3; not saved and not cloned.
    ''' </summary>
    Public Linemarking As basConstants.LineMarkingType = basConstants.LineMarkingType.None

    ''' <summary>
    ''' The number of display items (basMain.ShowFeature 0 to 15); the mode items follow them.
    ''' </summary>
    Public ReadOnly Property DisplayItems() As Integer
        Get
            ' Save writes items 0 to 15 as display items and writes mode i as item 16 + i.
            Return ShowFeature.Modes + 1
        End Get
    End Property

    '--------constructor-----------
    Sub New()
        ' Without these six defaults, MSF(i) and RelLOS(i) would throw on a new object. Clone
        ' clears them before copying, so the copy ends with six entries, not twelve.
        For i As Integer = 0 To 5
            p_MSFs.Add(1)
        Next
        For i As Integer = 0 To 5
            p_RelLOSs.Add("F")
        Next
    End Sub


    '-------------------------------------------

    Public Property ContextMenuOwner() As String
        Get
            Return p_ContextMenuOwner
        End Get
        Set(ByVal value As String)
            p_ContextMenuOwner = value
        End Set
    End Property

    ''' <summary>
    ''' The getter ignores updateForm. It only controls whether the setter touches the form.
    ''' </summary>
    Public Property CurrentTool(Optional ByVal updateForm As Boolean = True) As Integer
        Get
            Return p_CurrentTool
        End Get
        Set(ByVal value As Integer)

            ' This runs before the new value is stored, so it fires only when leaving Modify for a
            ' different tool. Setting Modify again while already in Modify skips the reassessment.
            If p_CurrentTool = Tool.Modify And value <> p_CurrentTool Then
                Links.UpdateAllAssessments(-1)
            End If

            p_CurrentTool = value
            If updateForm Then

                ' Only these six tools clear the selections and rebuild the toolbar state. Any
                ' other value is stored with no form side effects.
                Select Case p_CurrentTool
                    Case Tool.Modify, Tool.Gaps, Tool.Assessment, Tool.PostAssessment, Tool.TableView, Tool.ThruputView

                        'selections
                        Intersections.CurrentKey = ""
                        Features.CurrentKey = ""

                        'options
                        frmMain.tlsbtnAssessment.Checked = False
                        frmMain.tlsbtnPostAssessment.Checked = False
                        frmMain.tlsbtnGaps.Checked = False
                        frmMain.tlsbtnModify.Checked = False
                        frmMain.tlsbtnTableView.Checked = False
                        frmMain.tlsbtnThruputView.Checked = False

                        Select Case p_CurrentTool
                            Case Is = Tool.Modify
                                frmMain.tlsbtnModify.Checked = True

                            Case Is = Tool.Gaps
                                ' Gaps forces level 2 and resets Option to 0. Assessment and
                                ' PostAssessment below instead raise an Option of 0 to 1.
                                CurrentOptions.CALNETIX_Level = 2
                                CurrentOptions.CALNETIX_Option = 0
                                frmMain.tlsbtnGaps.Checked = True

                            Case Is = Tool.Assessment
                                frmMain.tlsbtnAssessment.Checked = True
                                If CurrentOptions.CALNETIX_Option = 0 Then CurrentOptions.CALNETIX_Option = 1

                            Case Is = Tool.PostAssessment
                                frmMain.tlsbtnPostAssessment.Checked = True
                                If CurrentOptions.CALNETIX_Option = 0 Then CurrentOptions.CALNETIX_Option = 1

                            Case Is = Tool.TableView
                                frmMain.tlsbtnTableView.Checked = True
                            Case Is = Tool.ThruputView
                                CurrentOptions.CALNETIX_Level = 2
                                frmMain.tlsbtnThruputView.Checked = True
                        End Select

                        ' These run after Level and Option have been adjusted, so the reload and
                        ' layout update see the new values.
                        CleanUpData()
                        frmMain.LoadAssessments(True, True)

                        frmMain.UpdateLayout(False, True)

                End Select

            End If
        End Set
    End Property


    Public Property TopLeft(Optional ByVal updateForm As Boolean = True) As Point
        Get
            Return p_TopLeft
        End Get
        Set(ByVal value As Point)

            p_TopLeft = value

            If updateForm Then
                ' WinForms scrollbars throw if Value falls outside their Minimum to Maximum range.
                ' A TopLeft read from a file must fit the current scrollbars.
                frmMain.hsbMain.Value = p_TopLeft.X
                frmMain.vsbMain.Value = p_TopLeft.Y
            End If
        End Set
    End Property


    Public Property CALNETIX_RPFWeight() As Single
        Get
            Return p_CALNETIX_RPFWeight
        End Get
        Set(ByVal value As Single)
            p_CALNETIX_RPFWeight = value
        End Set
    End Property


    Public Property CALNETIX_MiniGraphZoom(Optional ByVal updateForm As Boolean = True) As Integer
        Get
            Return p_CALNETIX_MiniGraphZoom
        End Get
        Set(ByVal value As Integer)
            p_CALNETIX_MiniGraphZoom = value
            If updateForm Then
                ' The trackbar shows the same number as the zoom field, for example 100.
                frmMain.tbrGraphZoom.Value = p_CALNETIX_MiniGraphZoom
            End If
        End Set
    End Property
    Public Property CALNETIX_IncludeREF(Optional ByVal updateForm As Boolean = True) As Boolean
        Get
            Return p_CALNETIX_IncludeREF
        End Get
        Set(ByVal value As Boolean)
            p_CALNETIX_IncludeREF = value
            If updateForm Then
                frmMain.chbIncludeREF.Checked = p_CALNETIX_IncludeREF
            End If
        End Set
    End Property

    Public Property CALNETIX_IncludeRPF(Optional ByVal updateForm As Boolean = True) As Boolean
        Get
            Return p_CALNETIX_IncludeRPF
        End Get
        Set(ByVal value As Boolean)
            p_CALNETIX_IncludeRPF = value

            If updateForm Then
                frmMain.chbIncludeRPF.Checked = p_CALNETIX_IncludeRPF
            End If
        End Set
    End Property

    Public Property CALNETIX_IncludeMSF(Optional ByVal updateForm As Boolean = True) As Boolean
        Get
            Return p_CALNETIX_IncludeMSF
        End Get
        Set(ByVal value As Boolean)
            p_CALNETIX_IncludeMSF = value

            If updateForm Then
                frmMain.chbIncludeMSF.Checked = p_CALNETIX_IncludeMSF
            End If
        End Set
    End Property

    Public Property SumApproaches(Optional ByVal updateForm As Boolean = True) As Boolean
        Get
            Return p_SumApproaches
        End Get
        Set(ByVal value As Boolean)
            p_SumApproaches = value
            If updateForm Then
                frmMain.chbSumApproaches.Checked = p_SumApproaches
            End If
        End Set
    End Property

    Public Property SumModes(Optional ByVal updateForm As Boolean = True) As Boolean
        Get
            Return p_SumModes
        End Get
        Set(ByVal value As Boolean)
            p_SumModes = value
            If updateForm Then
                frmMain.chbSumModes.Checked = p_SumModes
            End If
        End Set
    End Property

    Public Property MSF(ByVal mode As Integer, Optional ByVal updateForm As Boolean = True) As Single
        Get
            ' A negative mode still reaches p_MSFs and throws. A mode of 6 or more, or any mode
            ' while MSF is switched off, returns 1, the neutral factor.
            If CALNETIX_IncludeMSF And mode < 6 Then
                Return p_MSFs(mode)
            End If
            Return 1
        End Get
        Set(ByVal value As Single)
            ' There is no bounds check here, so a mode outside 0 to 5 throws.
            p_MSFs(mode) = value
            If updateForm Then
                ' The controls are found by name plus index, for example "lblMSF2" and "tbrMSF2".
                ' The trackbar stores the factor times 100, so 1.25 becomes 125.
                CType(GetControlByName(frmMain.tabWeightings, "lblMSF" & mode), Label).Text = Config.ModeDesc(mode, 0) & " = " & p_MSFs(mode)
                CType(GetControlByName(frmMain.tabWeightings, "tbrMSF" & mode), TrackBar).Value = CInt(p_MSFs(mode) * 100)
            End If
        End Set
    End Property

    Public Property RelLOS(ByVal rp As Integer, Optional ByVal updateForm As Boolean = True) As String
        Get
            ' With RPF switched off, every priority reads as "A". UpdateRPFs relies on this.
            If CALNETIX_IncludeRPF Then
                Return p_RelLOSs(rp)
            End If
            Return "A"
        End Get
        Set(ByVal value As String)
            p_RelLOSs(rp) = value
            If updateForm Then
                ' Controls are found by name, for example "lblRelLOS3" and "cboRelLOS3". The combo
                ' box is set by item, so the string must match one of its items.
                CType(GetControlByName(frmMain.tabWeightings, "lblRelLOS" & rp), Label).Text = Links.PriorityDescription(rp)
                CType(GetControlByName(frmMain.tabWeightings, "cboRelLOS" & rp), ComboBox).SelectedItem = p_RelLOSs(rp)
            End If
        End Set
    End Property

    Public Property UnsatisfactoryLOS(Optional ByVal updateForm As Boolean = True) As String
        Get
            Return p_UnsatisfactoryLOS
        End Get
        Set(ByVal value As String)
            p_UnsatisfactoryLOS = value
            If updateForm Then
                frmMain.cboUnsatisfactoryLOS.SelectedItem = p_UnsatisfactoryLOS
            End If
        End Set
    End Property

    ''' <summary>
    ''' The list is computed on first read. After that, changes to RelLOS or UnsatisfactoryLOS are
    ''' not picked up until UpdateRPFs is called again, because neither setter clears the cache.
    ''' </summary>
    Public ReadOnly Property RPF(ByVal rp As Integer) As Single
        Get
            If p_RPF.Count = 0 Then UpdateRPFs()
            ' rp must be 0 to 5, since UpdateRPFs always builds exactly six entries.
            Return p_RPF(rp)
        End Get
    End Property

    Public Sub UpdateRPFs()
        p_RPF.Clear()

        '% RPF = (unsatisfactory LOS - LOS by mode of this priority) / (unsatisfactory LOS - A last priority LOS)
        'e.g. % RPF = (6 - 4) / (6 - 1) = 2 / 5 = 40%


        Dim rp As Single

        ' Priority 3's LOS sets the scale, so that priority gets a factor of 1.0. Suppose
        ' GetLOSValue gave 6 for the unsatisfactory LOS and 3 for priority 3. Then denom is 3, and
        ' a priority whose LOS value is 4 gets rp 2, giving round(2 / 3, 2) = 0.67.
        Const lookupLevel As Integer = 3 'bike

        Dim denom As Single = Links.GetLOSValue(UnsatisfactoryLOS(False)) - Links.GetLOSValue(RelLOS(lookupLevel, False))
        ' A zero or negative gap would divide by zero or flip signs. The fallback of 0.33 makes
        ' factors large instead; for example, rp 1 gives 1 / 0.33 = 3.03.
        If denom <= 0 Then denom = 0.33

        For i As Integer = 0 To 5
            ' The getters are used here, so with CALNETIX_IncludeRPF off every priority reads as "A".
            ' All six factors are then equal.
            rp = Links.GetLOSValue(UnsatisfactoryLOS(False)) - Links.GetLOSValue(RelLOS(i, False))
            ' A priority whose LOS is already worse than the unsatisfactory LOS gets a factor of 0
            ' rather than a negative one.
            If rp < 0 Then rp = 0
            p_RPF.Add(Math.Round(rp / denom, 2))
        Next

        ' Only labels lblRPF1 to lblRPF5 exist in this loop, and entry 0 is never shown. There is
        ' no updateForm flag, so even a lazy call from RPF writes to the form.
        For i As Integer = 1 To 5
            CType(GetControlByName(frmMain.tabWeightings, "lblRPF" & i), Label).Text = p_RPF(i).ToString
        Next

    End Sub

    Public Property ShowIncluded(ByVal item As Integer, Optional ByVal updateForm As Boolean = True) As Boolean
        Get
            Return p_Show.Contains(item)
        End Get
        Set(ByVal value As Boolean)
            ' -1 is ignored before any list or form change. This means Load can pass a lookup
            ' result that found nothing without failing.
            If item = -1 Then
                Exit Property
            End If

            If value = True And p_Show.Contains(item) = False Then
                p_Show.Add(item)
            End If

            If value = False And p_Show.Contains(item) = True Then
                p_Show.Remove(item)
            End If

            If updateForm Then
                ' item is used as an index into clbShow, so it must be below that list's item
                ' count whenever updateForm is True.
                frmMain.clbShow.SetItemChecked(item, p_Show.Contains(item))
            End If
        End Set
    End Property

    Public Property RouteTypeWidth(Optional ByVal updateForm As Boolean = True) As Integer
        Get
            Return p_RouteTypeWidth
        End Get
        Set(ByVal value As Integer)
            p_RouteTypeWidth = value
            If updateForm Then
                frmMain.numRouteTypeWidth.Value = value
            End If
        End Set
    End Property

    Public Property LinkSelectorLineWidth(Optional ByVal updateForm As Boolean = True) As Integer
        Get
            Return p_LinkSelectorLineWidth
        End Get
        Set(ByVal value As Integer)
            p_LinkSelectorLineWidth = value
            If updateForm Then
                frmMain.numLinkSelectorLineWidth.Value = value
            End If
        End Set
    End Property


    Public Property MinVisDescLinkLen(Optional ByVal updateForm As Boolean = True) As Integer
        Get
            Return p_MinVisDescLinkLen
        End Get
        Set(ByVal value As Integer)
            p_MinVisDescLinkLen = value
            If updateForm Then
                frmMain.numMinVisDescLinkLen.Value = value
            End If
        End Set
    End Property

    Public Property UseBgdShading(Optional ByVal updateForm As Boolean = True) As Boolean
        Get
            Return p_UseBgdShading
        End Get
        Set(ByVal value As Boolean)
            p_UseBgdShading = value
            If updateForm Then
                frmMain.chbUseBgdShading.Checked = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Resets MSF 0 to 5, RelLOS 1 to 5, all three include flags, and the unsatisfactory LOS. It
    ''' leaves RelLOS 0, SumApproaches, SumModes and the shown items unchanged. The RPF cache is not
    ''' rebuilt here.
    ''' </summary>
    Public Sub Reset(ByVal updateForm As Boolean, Optional ByVal updateWeightingsOnly As Boolean = False)
        'activates default weightings, not AASHTO
        CALNETIX_RPFWeight = Config.DefaultCALNETIX_RPFWeight

        For i As Integer = 0 To 5
            Me.MSF(i, updateForm) = Config.DefaultMSFs(i)
        Next
        For i As Integer = 1 To 5
            Me.RelLOS(i, updateForm) = Config.DefaultRelLOSs(i)
        Next
        Me.CALNETIX_IncludeREF(updateForm) = True
        Me.CALNETIX_IncludeRPF(updateForm) = True
        Me.CALNETIX_IncludeMSF(updateForm) = True

        Me.UnsatisfactoryLOS(updateForm) = Config.DefaultUnsatisfactoryLOS

        ' With updateWeightingsOnly True, only the weighting settings above are reset; the drawing
        ' settings keep their values.
        If updateWeightingsOnly = False Then
            Me.RouteTypeWidth(updateForm) = 3
            Me.MinVisDescLinkLen(updateForm) = 0
            Me.UseBgdShading(updateForm) = False
            Me.LinkSelectorLineWidth(updateForm) = 1
        End If
    End Sub

    Public Function Clone() As clsOptions
        Dim obj As New clsOptions

        ' The tool is copied straight into the field, which skips the setter's reassessment and
        ' form updates.
        obj.p_CurrentTool = Me.CurrentTool
        obj.IgnoreTopLeft = Me.IgnoreTopLeft
        obj.CALNETIX_Direction = Me.CALNETIX_Direction
        obj.CALNETIX_Level = Me.CALNETIX_Level
        ' The new object's setters get False so it never writes to the form. The True passed to
        ' Me's getters has no effect.
        obj.CALNETIX_MiniGraphZoom(False) = Me.CALNETIX_MiniGraphZoom(True)
        obj.CALNETIX_Option = Me.CALNETIX_Option
        obj.CALNETIX_Type = Me.CALNETIX_Type
        obj.CALNETIX_Period = Me.CALNETIX_Period
        obj.CALNETIX_Mode = Me.CALNETIX_Mode
        obj.CALNETIX_RPFWeight = Me.CALNETIX_RPFWeight

        ' MSF and RelLOS are copied from the raw lists, not through the getters. Copying through
        ' the getters would replace stored values with 1 or "A" while a flag is off.
        obj.p_MSFs.Clear()
        obj.p_RelLOSs.Clear()
        For Each oMSF As Single In p_MSFs
            obj.p_MSFs.Add(oMSF)
        Next
        For Each oRelLOS As String In p_RelLOSs
            obj.p_RelLOSs.Add(oRelLOS)
        Next

        obj.CALNETIX_IncludeREF(False) = Me.CALNETIX_IncludeREF(True)
        obj.CALNETIX_IncludeRPF(False) = Me.CALNETIX_IncludeRPF(True)
        obj.CALNETIX_IncludeMSF(False) = Me.CALNETIX_IncludeMSF(True)
        obj.SumApproaches(False) = Me.SumApproaches(True)
        obj.SumModes(False) = Me.SumModes(True)
        For Each oShow As Integer In p_Show
            obj.p_Show.Add(oShow)
        Next

        ' SelectedTablePage, VersionStatus, ContextMenuOwner and the RPF cache are not copied. The
        ' clone rebuilds its RPFs on first read.
        obj.TopLeft(False) = Me.TopLeft(True)
        obj.p_RouteTypeWidth = p_RouteTypeWidth
        obj.p_MinVisDescLinkLen = p_MinVisDescLinkLen
        obj.p_UnsatisfactoryLOS = p_UnsatisfactoryLOS
        obj.p_UseBgdShading = p_UseBgdShading
        obj.p_LinkSelectorLineWidth = p_LinkSelectorLineWidth

        Return obj
    End Function

    ''' <summary>
    ''' ff must be a file number already opened for output. Each line is a key followed by its
    ''' values, each value followed by a comma, for example "MSF,2,1.25,".
    ''' </summary>
    Public Sub Save(ByVal ff As Integer)
        PrintLine(ff, "TopLeft," & Me.TopLeft.X & "," & Me.TopLeft.Y & ",")
        PrintLine(ff, "MiniGraphZoom," & Me.CALNETIX_MiniGraphZoom & ",")
        PrintLine(ff, "RPFWeight," & Me.CALNETIX_RPFWeight & ",")
        For i As Integer = 0 To 5
            ' All six MSFs are written, but only RelLOS 1 to 5 below, so RelLOS 0 keeps its
            ' default after a load.
            PrintLine(ff, "MSF," & i & "," & p_MSFs(i) & ",")
        Next
        For i As Integer = 1 To 5
            PrintLine(ff, "RelLOS," & i & "," & p_RelLOSs(i) & ",")
        Next
        PrintLine(ff, "UnsatisfactoryLOS," & Me.UnsatisfactoryLOS & ",")
        PrintLine(ff, "IncludeREF," & Me.CALNETIX_IncludeREF & ",")
        PrintLine(ff, "IncludeRPF," & Me.CALNETIX_IncludeRPF & ",")
        PrintLine(ff, "IncludeMSF," & Me.CALNETIX_IncludeMSF & ",")
        PrintLine(ff, "SumApproaches," & Me.SumApproaches & ",")
        PrintLine(ff, "SumModes," & Me.SumModes & ",")
        For i As Integer = 0 To 15
            ' Display items are saved by description and mode items by mode name, and Load maps
            ' both back to indices. Booleans are written as True or False, which CBool reads back.
            PrintLine(ff, "Show," & ShowItemDescription(i) & "," & ShowIncluded(i, True) & ",")
        Next
        For i As Integer = 0 To 5
            PrintLine(ff, "ShowMode," & Config.MODEList(i) & "," & ShowIncluded(16 + i, True) & ",")
        Next
        PrintLine(ff, "RouteTypeWidth," & Me.RouteTypeWidth & ",")
        PrintLine(ff, "MinVisDescLinkLen," & Me.MinVisDescLinkLen & ",")
        PrintLine(ff, "UseBgdShading," & Me.UseBgdShading & ",")
        PrintLine(ff, "LinkSelectorLineWidth," & Me.LinkSelectorLineWidth & ",")
    End Sub

    Public Sub Load(ByVal FileName As String)
        ' The whole file is read at once. Splitting on vbNewLine matches the line ends that
        ' PrintLine writes.
        Dim everything As String = My.Computer.FileSystem.ReadAllText(FileName)
        Dim lines() As String = Split(everything, vbNewLine)

        ' A file without an RPFWeight line leaves the weight at 0 rather than at its earlier
        ' value.
        Me.CALNETIX_RPFWeight = 0

        Dim amode As Integer
        Dim arel As Integer
        Dim line() As String

        For Each cLine In lines

            line = cLine.Split(",")
            ' Keys that match no case, and blank lines, are skipped. A known key with missing or
            ' non-numeric fields throws from the index or conversion.
            Select Case line(0)
                Case Is = "TopLeft"
                    Me.TopLeft(True) = New Point(CInt(line(1)), CInt(line(2)))

                Case Is = "MiniGraphZoom"
                    Me.CALNETIX_MiniGraphZoom(True) = CInt(line(1))

                Case Is = "RPFWeight"
                    Me.CALNETIX_RPFWeight = CSng(line(1))

                ' "ModeGF" is read as an older name for the same MSF value.
                Case Is = "ModeGF", Is = "MSF"
                    amode = CInt(line(1))
                    ' This uses the default updateForm of True, so the label and trackbar follow.
                    ' The RPF cache is not refreshed by Load.
                    Me.MSF(amode) = CSng(line(2))

                Case Is = "RelLOS"
                    arel = CInt(line(1))
                    Me.RelLOS(arel) = line(2)

                Case Is = "UnsatisfactoryLOS"
                    Me.UnsatisfactoryLOS(True) = line(1)

                Case Is = "IncludeREF"
                    Me.CALNETIX_IncludeREF(True) = CBool(line(1))

                Case Is = "IncludeRPF"
                    Me.CALNETIX_IncludeRPF(True) = CBool(line(1))

                Case Is = "IncludeMSF"
                    Me.CALNETIX_IncludeMSF(True) = CBool(line(1))

                Case Is = "SumApproaches"
                    Me.SumApproaches(True) = CBool(line(1))

                Case Is = "SumModes"
                    Me.SumModes(True) = CBool(line(1))

                Case Is = "Show"
                    ' ShowItemValue turns the saved description back into an index. An index of -1
                    ' is ignored by the setter.
                    Me.ShowIncluded(ShowItemValue(line(1)), True) = CBool(line(2))

                Case Is = "ShowMode"
                    ' Mode items sit after the display items, so the mode's position from
                    ' Config.ModeValue is offset by 16.
                    Me.ShowIncluded(16 + Config.ModeValue(line(1))) = CBool(line(2))

                Case Is = "RouteTypeWidth"
                    Me.RouteTypeWidth(True) = CInt(line(1))

                Case Is = "MinVisDescLinkLen"
                    Me.MinVisDescLinkLen(True) = CInt(line(1))

                Case Is = "UseBgdShading"
                    Me.UseBgdShading(True) = CBool(line(1))

                Case Is = "LinkSelectorLineWidth"
                    Me.LinkSelectorLineWidth(True) = CInt(line(1))

            End Select
        Next
    End Sub
End Class
