' Keeps the diagram's features in a keyed collection and tracks the selected one. Add and AddCopy
' give each new feature the next numeric key and make it current. Setting CurrentKey copies that
' feature's settings into the controls of the main form's feature panel. GetKey and SetCurrent
' pick a feature by a point inside its box. Save and Load write and read one comma-separated
' FEATURE line of name, value pairs per feature.
Imports System.IO

Public Class clsFeatures
    Private p_Features As New clsFeatureCollection
    ''' <summary>
    ''' An empty string means nothing is selected, and the CurrentKey setter then leaves the panel
    ''' as it is.
    ''' </summary>
    Private p_CurrentKey As String = ""

    Public Function List() As clsFeatureCollection
        Return p_Features
    End Function

    ''' <summary>
    ''' Returns one more than the largest Key in Features.List, or "1" when it is empty: keys 1, 4
    ''' and 2 give 5, and gaps are not reused. Every key must parse as an integer, because CInt
    ''' throws on other text.
    ''' </summary>
    Private Function GetFreeKey() As String
        Dim i As Integer = 0
        For Each f In Features.List
            Dim j As Integer = CInt(f.Key)
            If j > i Then i = j
        Next
        Return CStr(i + 1)
    End Function

    ''' <summary>
    ''' Creates a default feature whose ID starts equal to its new key, adds it, and selects it,
    ''' which also refills the panel.
    ''' </summary>
    Public Sub Add(ByVal location As Point)
        Dim f As New clsFeature
        f.Key = GetFreeKey()
        f.ID = f.Key
        f.Location = location
        p_Features.Add(f)
        CurrentKey = f.Key
    End Sub

    ''' <summary>
    ''' Places a clone of source at location under a fresh key. The copy keeps the ID of source, so
    ''' it shows the same label; source itself is only read.
    ''' </summary>
    Public Sub AddCopy(ByVal location As Point, ByRef source As clsFeature)
        Dim f As clsFeature = source.Clone
        f.Key = GetFreeKey()
        f.Location = location
        p_Features.Add(f)
        CurrentKey = f.Key
    End Sub

    ''' <summary>
    ''' The selection is cleared whichever key was removed. A key that is not present leaves the
    ''' collection unchanged, since KeyedCollection.Remove then returns False.
    ''' </summary>
    Public Sub Remove(ByVal key As String)
        p_Features.Remove(key)
        CurrentKey = ""
    End Sub

    Public Function Item(ByVal key As String) As clsFeature
        Return p_Features(key)
    End Function

    Public Property CurrentKey() As String
        Get
            Return p_CurrentKey
        End Get
        Set(ByVal value As String)

            ' Loading is set while the panel is filled and then put back to its earlier value
            ' rather than to False, so a caller that had already set it keeps it set.
            Dim intLoading As Boolean = Loading
            Loading = True

            p_CurrentKey = value

            If p_CurrentKey <> "" Then

                frmMain.txtFeatureID.Text = p_Features(p_CurrentKey).ID
                ' A stored value outside a numeric control's Minimum to Maximum range makes these
                ' assignments throw.
                frmMain.numFeatureWidth.Value = p_Features(p_CurrentKey).Size.Width
                frmMain.numFeatureHeight.Value = p_Features(p_CurrentKey).Size.Height
                frmMain.cboFeatureLineType.SelectedIndex = p_Features(p_CurrentKey).lineType
                ' Every arrow box is cleared first so that boxes checked for the previously shown
                ' feature do not carry over. There is no box for 5, so 5 is skipped in both loops.
                For i As Integer = 1 To 9
                    If i = 5 Then Continue For
                    DirectCast(GetControlByName(frmMain.grpGraphicOptions, "chbArrowLoc" & i), CheckBox).Checked = False
                Next
                For Each i In p_Features(p_CurrentKey).arrowLocs
                    If i = 5 Then Continue For
                    DirectCast(GetControlByName(frmMain.grpGraphicOptions, "chbArrowLoc" & i), CheckBox).Checked = True
                Next
                frmMain.numArrowLength.Value = p_Features(p_CurrentKey).arrowLength
                frmMain.chbFeatureCentreText.Checked = p_Features(p_CurrentKey).centreText
                frmMain.chbFeatureFontBold.Checked = p_Features(p_CurrentKey).fontBold
                frmMain.chbFeatureUnderlineText.Checked = p_Features(p_CurrentKey).underlineText
                frmMain.chbFeatureWrapText.Checked = p_Features(p_CurrentKey).wrapText
                frmMain.chbIDVerticalFeature.Checked = p_Features(p_CurrentKey).IDVertical
                frmMain.cboFeatureFontSize.SelectedItem = p_Features(p_CurrentKey).fontSize.ToString

                ' The picture box gets its own copy of the image, so changes made through the
                ' control do not reach the feature's bitmap.
                frmMain.picGraphic.Image = CType(p_Features(p_CurrentKey).graphic.Clone, Image)
                frmMain.numGraphicZoom.Value = p_Features(p_CurrentKey).graphicZoom
                frmMain.numRotation.Value = p_Features(p_CurrentKey).graphicRotation
                frmMain.chbGraphicSync.Checked = p_Features(p_CurrentKey).graphicSyncZoom
                frmMain.numTransparency.Value = p_Features(p_CurrentKey).graphicTransparency
                frmMain.cboFeatureShape.SelectedIndex = p_Features(p_CurrentKey).shape
                frmMain.btnBgdColor.BackColor = p_Features(p_CurrentKey).graphicBgdColor

                ' Clears every period item, then checks the stored indexes; an index at or beyond
                ' the item count makes SetItemChecked throw.
                For i As Integer = 0 To frmMain.clbPeriodHide.Items.Count - 1
                    frmMain.clbPeriodHide.SetItemChecked(i, False)
                Next
                For Each p In p_Features(p_CurrentKey).periodhide
                    frmMain.clbPeriodHide.SetItemChecked(p, True)
                Next

            End If

            Loading = intLoading

        End Set
    End Property

    ''' <summary>
    ''' Selects the feature under the point, or clears the selection when there is none, and returns
    ''' that key.
    ''' </summary>
    Public Function SetCurrent(ByVal x As Integer, ByVal y As Integer) As String
        Dim k = GetKey(x, y)
        CurrentKey = k
        Return k
    End Function

    ''' <summary>
    ''' A feature is hit when the point lies in its box centred on Location, edges included. The
    ''' halves use floating division: a box 50 wide at X 100 covers 75 to 125, and one 51 wide
    ''' covers 74.5 to 125.5.
    ''' </summary>
    Public Function GetKey(ByVal x As Integer, ByVal y As Integer) As String

        'count backwards so that the last drawn is hit first
        Dim f As clsFeature

        For i As Integer = Features.List.Count - 1 To 0 Step -1
            f = Features.List.Item(i)
            With f
                If x >= .Location.X - .Size.Width / 2 And x <= .Location.X + .Size.Width / 2 Then
                    If y >= .Location.Y - .Size.Height / 2 And y <= .Location.Y + .Size.Height / 2 Then
                        Return f.Key
                    End If
                End If
            End With
        Next

        ' No feature contains the point.
        Return ""

    End Function

    Public Sub SetLocation(ByVal key As String, ByVal location As Point)
        ' A location rejected by InBounds is ignored, and the feature stays where it was.
        If Draw.basDraw.InBounds(location) Then
            p_Features(key).Location = location
        End If
    End Sub

    ''' <summary>
    ''' Scales both sides by stretch, rounding to whole pixels, then clamps each side to the Minimum
    ''' and Maximum of the panel's width and height controls so the size can be shown there: 50 x 40
    ''' at 1.5 becomes 75 x 60. Size is a field, so its members change in place.
    ''' </summary>
    Public Sub Stretch(ByVal key As String, ByVal stretch As Single)
        p_Features(key).Size.Width = CInt(p_Features(key).Size.Width * stretch)
        p_Features(key).Size.Height = CInt(p_Features(key).Size.Height * stretch)

        If p_Features(key).Size.Width < frmMain.numFeatureWidth.Minimum Then p_Features(key).Size.Width = CInt(frmMain.numFeatureWidth.Minimum)
        If p_Features(key).Size.Width > frmMain.numFeatureWidth.Maximum Then p_Features(key).Size.Width = CInt(frmMain.numFeatureWidth.Maximum)

        If p_Features(key).Size.Height < frmMain.numFeatureHeight.Minimum Then p_Features(key).Size.Height = CInt(frmMain.numFeatureHeight.Minimum)
        If p_Features(key).Size.Height > frmMain.numFeatureHeight.Maximum Then p_Features(key).Size.Height = CInt(frmMain.numFeatureHeight.Maximum)

    End Sub

    ''' <summary>
    ''' Writes one line per feature to the open file number ff: FEATURE followed by name, value
    ''' pairs, each ending in a comma, with one arrowCorner or periodHide pair per list entry. Only
    ''' the graphic's file name is stored, not the image.
    ''' </summary>
    Public Sub Save(ByVal ff As Integer)

        For Each f As clsFeature In basMain.Features.List

            Dim ln As String = "FEATURE,"

            ln &= "Key" & "," & f.Key & ","

            ln &= "Width" & "," & f.Size.Width & ","
            ln &= "Height" & "," & f.Size.Height & ","

            ' ID goes through SubstituteToCSV, which Load reverses with SubstituteFromCSV. Other
            ' text values, such as graphicFile, are written as they are.
            ln &= "ID" & "," & SubstituteToCSV(f.ID) & ","

            ln &= "X" & "," & f.Location.X & ","
            ln &= "Y" & "," & f.Location.Y & ","

            ln &= "lineType" & "," & f.lineType & ","

            For Each i In f.arrowLocs
                ln &= "arrowCorner" & "," & i & ","
            Next
            ln &= "arrowLength" & "," & f.arrowLength & ","

            ' Booleans are concatenated as True or False, which CBool reads back in Load.
            ln &= "centreText" & "," & f.centreText & ","
            ln &= "fontBold" & "," & f.fontBold & ","
            ln &= "underlineText" & "," & f.underlineText & ","
            ln &= "wrapText" & "," & f.wrapText & ","
            ln &= "IDVertical" & "," & f.IDVertical & ","
            ln &= "fontSize" & "," & f.fontSize & ","

            ln &= "graphicFile" & "," & f.graphicfile & ","
            ln &= "graphicZoom" & "," & f.graphicZoom & ","
            ln &= "graphicRotation" & "," & f.graphicRotation & ","
            ln &= "graphicSync" & "," & f.graphicSyncZoom & ","
            ln &= "graphicTransparency" & "," & f.graphicTransparency & ","
            ' The colour is stored as its single ARGB integer.
            ln &= "graphicBgdColor" & "," & f.graphicBgdColor.ToArgb.ToString & ","

            ln &= "shape" & "," & f.shape & ","

            For Each p In f.periodhide
                ln &= "periodHide" & "," & p & ","
            Next

            PrintLine(ff, ln)

        Next

    End Sub

    ''' <summary>
    ''' Reads the whole file, splits it on CR LF, and turns each line starting with FEATURE into a
    ''' feature added to those already held. Other lines are ignored, as are names not listed in the
    ''' Select, together with their values.
    ''' </summary>
    Public Sub Load(ByVal FileName As String)

        Dim s As String = My.Computer.FileSystem.ReadAllText(FileName)
        Dim x() As String = Split(s, vbCrLf)

        Dim c() As String

        For Each ln As String In x
            c = ln.Split(","c)
            If c(0) = "FEATURE" Then
                Dim f As New clsFeature
                ' A line carrying Used with False is dropped; without that pair the feature is
                ' kept.
                Dim used As Boolean = True
                For i As Integer = 1 To c.Length - 1 Step 2
                    ' Tokens come in name, value pairs, so only the names are tested and a value
                    ' that equals a name is not read as one. The trailing comma written by Save
                    ' leaves an empty last token, so a name is not the final element.
                    Select Case c(i)
                        Case ("Used")
                            used = CBool(c(i + 1))
                        Case ("Key")
                            f.Key = c(i + 1)
                        Case ("Width")
                            f.Size.Width = CInt(c(i + 1))
                        Case ("Height")
                            f.Size.Height = CInt(c(i + 1))
                        Case ("ID")
                            f.ID = SubstituteFromCSV(c(i + 1))
                        Case ("X")
                            f.Location.X = CInt(c(i + 1))
                        Case ("Y")
                            f.Location.Y = CInt(c(i + 1))
                        Case ("lineType")
                            f.lineType = CInt(c(i + 1))
                        ' Both the arrowCorner and arrowLoc names are read, and zero or negative
                        ' positions are discarded.
                        Case ("arrowCorner"), ("arrowLoc")
                            If CInt(c(i + 1)) > 0 Then f.arrowLocs.Add(CInt(c(i + 1)))
                        Case ("arrowLength")
                            f.arrowLength = CInt(c(i + 1))
                        Case ("centreText")
                            f.centreText = CBool(c(i + 1))
                        Case ("fontBold")
                            f.fontBold = CBool(c(i + 1))
                        Case ("underlineText")
                            f.underlineText = CBool(c(i + 1))
                        Case ("wrapText")
                            f.wrapText = CBool(c(i + 1))
                        Case ("IDVertical")
                            f.IDVertical = CBool(c(i + 1))
                        Case ("fontSize")
                            f.fontSize = CInt(c(i + 1))
                        Case ("graphicFile")
                            f.graphicfile = c(i + 1)
                            If f.graphicfile <> "" Then
                                ' A relative name is taken from the current directory, while
                                ' Path.Combine returns a rooted name unchanged. If the file is not
                                ' there, the blank 1 x 1 image from the constructor stays.
                                Dim graphicPath As String = IO.Path.Combine(IO.Directory.GetCurrentDirectory, f.graphicfile)
                                If IO.File.Exists(graphicPath) Then
                                    f.graphic = Image.FromFile(graphicPath)
                                End If
                            End If
                        Case ("graphicZoom")
                            f.graphicZoom = CInt(c(i + 1))
                        Case ("graphicRotation")
                            f.graphicRotation = CInt(c(i + 1))
                        Case ("graphicSync")
                            f.graphicSyncZoom = CBool(c(i + 1))
                        Case ("graphicTransparency")
                            f.graphicTransparency = CInt(c(i + 1))
                        Case ("graphicBgdColor")
                            ' Val reads a leading number and gives 0 for text with none, so an
                            ' unreadable colour becomes transparent black instead of failing.
                            f.graphicBgdColor = Color.FromArgb(CInt(Val(c(i + 1))))
                        Case ("shape")
                            f.shape = CInt(c(i + 1))
                        Case ("periodHide")
                            f.periodhide.Add(CInt(c(i + 1)))

                    End Select
                Next
                If used Then
                    ' A line without Key gets the next free key. A key already in the collection
                    ' makes Add throw.
                    If f.Key = "" Then
                        f.Key = Me.GetFreeKey
                    End If
                    ' The constructor already sets 8, so this only replaces an explicit fontSize
                    ' of 0.
                    If f.fontSize = 0 Then f.fontSize = 8
                    p_Features.Add(f)
                End If
            End If
        Next

    End Sub

End Class
