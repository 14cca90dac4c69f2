' Keeps the drawing's intersections in a keyed collection and handles adding, removing, hit
' testing, selecting, moving, merging, ordering, saving and loading them. Keys are integer strings
' issued by GetFreeKey unless the caller supplies one. Several methods read items through the
' global Intersections object rather than p_Intersections, so their results come from that
' object's collection. The selected intersection is tracked in p_CurrentKey; assigning CurrentKey
' copies its settings into frmMain, and SetCurrent uses GetKey's hit test to choose it. Save and
' Load share one comma separated line format that begins with INTER.
Imports CALNETIX.Draw

Public Class clsIntersections
    Private p_Intersections As New clsIntersectionCollection
    ''' <summary>
    ''' Key of the selected intersection; an empty string means nothing is selected.
    ''' </summary>
    Private p_CurrentKey As String = ""
    Public Function List() As clsIntersectionCollection
        Return p_Intersections
    End Function
    ''' <summary>
    ''' Returns one more than the largest existing key, so with keys 1, 4 and 2 the result is "5",
    ''' and an empty collection gives "1". Every key must convert with CInt, otherwise this throws.
    ''' </summary>
    Private Function GetFreeKey() As String
        Dim Result As Integer = 0
        For Each aIntersection In Intersections.List
            Dim s As Integer = CInt(aIntersection.Key)
            If s > Result Then
                Result = s
            End If
        Next
        Return CStr(Result + 1)
    End Function
    ''' <summary>
    ''' Creates an intersection with default label settings at the given point and returns its key.
    ''' The key is generated when none is passed.
    ''' </summary>
    Public Function Add(location As Point, Diameter As Integer, Optional ByVal Key As String = "") As String
        Dim aIntersection As New clsIntersection
        If Key = "" Then
            Key = GetFreeKey()
        End If
        aIntersection.Key = Key
        aIntersection.ID = Key
        aIntersection.Dummy = False
        aIntersection.Location = location
        aIntersection.singleX = location.X
        aIntersection.singleY = location.Y
        aIntersection.Diameter = Diameter
        aIntersection.IDDisplayOffsetY = 0
        aIntersection.IDDisplayOffsetX = 0
        aIntersection.IDVertical = False
        aIntersection.fontBold = False
        aIntersection.underlineText = False
        aIntersection.fontSize = 8
        ' A duplicate key makes the collection's Add throw; with this handler that error is
        ' skipped, the existing entry stays, and the key is still returned.
        On Error Resume Next
        p_Intersections.Add(aIntersection)
        Return Key
    End Function
    Public Sub Remove(ByVal Key As String)
        ' The lookup throws if the key is absent. The selection is cleared because it may have
        ' pointed at the removed item.
        p_Intersections.Remove(p_Intersections(Key))
        p_CurrentKey = ""
    End Sub
    Public Function Item(ByVal Key As String) As clsIntersection
        Return p_Intersections(Key)
    End Function
    ''' <summary>
    ''' Returns the intersections ordered top to bottom, then left to right, by building a zero
    ''' padded text key Y*10000+X. For example X=25, Y=3 gives 30025, which becomes "0000030025".
    ''' The order holds only while X stays below 10000 and the value fits in ten digits.
    ''' </summary>
    Public ReadOnly Property SortedList() As List(Of clsIntersection)
        Get
            Dim sorted As New SortedList(Of String, clsIntersection)
            Dim Key As String
            For Each Intersection As clsIntersection In p_Intersections
                With Intersection
                    Key = CStr(Right("0000000000" & Intersections.Item(.Key).Location.Y * 10000 + Intersections.Item(.Key).Location.X, 10))
                    ' Intersections at the same point get "a" appended until the key is unique.
                    ' "0000030025a" sorts after "0000030025" and before "0000030026", so both are
                    ' kept next to each other.
                    Do While sorted.ContainsKey(Key)
                        Key = Key & "a"
                    Loop
                    sorted.Add(Key, Intersection)
                End With
            Next

            Dim Result As New List(Of clsIntersection)
            For Each Intersection As KeyValuePair(Of String, clsIntersection) In sorted
                Result.Add(Intersection.Value)
            Next

            Return Result
        End Get
    End Property
    Public Property CurrentKey As String
        Get
            Return p_CurrentKey
        End Get
        Set(ByVal value As String)
            p_CurrentKey = value
            If p_CurrentKey <> "" Then
                With frmMain
                    .txtIntersectionID.Text = CStr(p_Intersections.Item(p_CurrentKey).ID)
                    .numIDDisplayOffsetYInter.Value = CInt(p_Intersections.Item(p_CurrentKey).IDDisplayOffsetY)
                    .numIDDisplayOffsetXInter.Value = CInt(p_Intersections.Item(p_CurrentKey).IDDisplayOffsetX)
                    .chbIDVerticalInter.Checked = CBool(p_Intersections.Item(p_CurrentKey).IDVertical)
                    .chbInterFontBold.Checked = CBool(p_Intersections.Item(p_CurrentKey).fontBold)
                    .chbInterUnderlineText.Checked = CBool(p_Intersections.Item(p_CurrentKey).underlineText)
                    .cboInterFontSize.SelectedItem = CStr(p_Intersections.Item(p_CurrentKey).fontSize)
                    .numDiameter.Value = CInt(p_Intersections.Item(p_CurrentKey).Diameter)
                End With
            End If
        End Set
    End Property
    ''' <summary>
    ''' Hit tests the point, stores the result as the selection (empty if nothing was hit) and
    ''' returns it.
    ''' </summary>
    Public Function SetCurrent(ByVal x As Integer, ByVal y As Integer) As String
        Dim Result As String = GetKey(x, y)
        CurrentKey = Result
        Return Result
    End Function
    ''' <summary>
    ''' Returns the key of the first intersection whose square of side Diameter, centred on
    ''' Location, contains the point, or "" if none does. For example, Location (100,50) with
    ''' Diameter 10 accepts x from 95 to 105 and y from 45 to 55. Because "/" divides as floating
    ''' point, an odd diameter gives half-unit bounds.
    ''' </summary>
    Public Function GetKey(ByVal x As Integer, ByVal y As Integer, Optional ByVal checkCurrentFirst As Boolean = False) As String
        ' When intersections overlap, this lets the one already selected win over whichever comes
        ' first in the collection.
        If checkCurrentFirst = True And CurrentKey <> "" Then
            Dim aIntersection As clsIntersection = p_Intersections.Item(CurrentKey)
            With aIntersection
                If x >= .Location.X - .Diameter / 2 And x <= .Location.X + .Diameter / 2 Then
                    If y >= .Location.Y - .Diameter / 2 And y <= .Location.Y + .Diameter / 2 Then
                        Return .Key
                    End If
                End If
            End With
        End If

        For Each aIntersection In Intersections.List
            With aIntersection
                If x >= .Location.X - .Diameter / 2 And x <= .Location.X + .Diameter / 2 Then
                    If y >= .Location.Y - .Diameter / 2 And y <= .Location.Y + .Diameter / 2 Then
                        Return .Key
                    End If
                End If
            End With
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Moves the intersection only if InBounds accepts the point, then looks for another
    ''' intersection within 5 units on both axes to offer a merge.
    ''' </summary>
    Public Sub SetLocation(ByVal key As String, ByVal location As Point)
        If InBounds(location) Then
            p_Intersections.Item(key).Location = location
            p_Intersections.Item(key).singleX = location.X
            p_Intersections.Item(key).singleY = location.Y

            For Each x In Intersections.List
                With x
                    Dim threshold As Integer = 5
                    If location.X >= .Location.X - threshold And location.X <= .Location.X + threshold Then
                        If location.Y >= .Location.Y - threshold And location.Y <= .Location.Y + threshold Then
                            Dim Intersection As String = x.Key
                            ' The intersection being moved is also found by this scan and is
                            ' passed over here, so only the first other nearby intersection
                            ' triggers the prompt.
                            If Intersection <> key Then

                                ' Whether the user answers yes or no, the Exit For below ends the
                                ' scan, so the question is asked at most once per move.
                                If MsgBox("Do you want to merge these two intersections?", MsgBoxStyle.YesNo) = vbYes Then
                                    'replace any links to this intersection (old key) with new intersection (new key)
                                    For Each Link In Links.List
                                        If Link.Intersection1 = key Then
                                            Link.Intersection1 = Intersection
                                            Link.Location1 = Intersections.Item(Intersection).Location
                                        End If
                                        If Link.Intersection2 = key Then
                                            Link.Intersection2 = Intersection
                                            Link.Location2 = Intersections.Item(Intersection).Location
                                        End If
                                    Next
                                    ' The moved intersection is deleted only after every link is
                                    ' redirected, so no link keeps its key. The loop exits right
                                    ' after this, so it never continues over the changed
                                    ' collection.
                                    Remove(key)
                                    ' Assigning the field directly makes the surviving
                                    ' intersection the selection without refreshing the frmMain
                                    ' controls.
                                    p_CurrentKey = Intersection
                                End If
                                Exit For
                            End If
                        End If
                    End If
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' ff is a file number the caller has already opened for output. Each intersection becomes one
    ''' line of name,value pairs, each followed by a comma, so lines end with a trailing comma.
    ''' </summary>
    Public Sub Save(ByVal ff As Integer)
        For Each Intersection As clsIntersection In Intersections.List
            Dim LineOut As String = "INTER,"
            LineOut = LineOut & "Key," & Intersection.Key & ","
            LineOut = LineOut & "Diameter," & CStr(Intersection.Diameter) & ","
            ' The ID goes through SubstituteToCSV so its text does not break the comma split; Load
            ' reverses this with SubstituteFromCSV.
            LineOut = LineOut & "ID," & SubstituteToCSV(Intersection.ID) & ","
            LineOut = LineOut & "IDDisplayOffsetY," & CStr(Intersection.IDDisplayOffsetY) & ","
            LineOut = LineOut & "IDDisplayOffsetX," & CStr(Intersection.IDDisplayOffsetX) & ","
            LineOut = LineOut & "IDVertical," & CStr(Intersection.IDVertical) & ","
            LineOut = LineOut & "fontBold," & CStr(Intersection.fontBold) & ","
            LineOut = LineOut & "underlineText," & CStr(Intersection.underlineText) & ","
            LineOut = LineOut & "fontSize," & CStr(Intersection.fontSize) & ","
            LineOut = LineOut & "X," & CStr(Intersection.Location.X) & ","
            LineOut = LineOut & "Y," & CStr(Intersection.Location.Y) & ","
            LineOut = LineOut & "sX," & CStr(Intersection.singleX) & ","
            LineOut = LineOut & "sY," & CStr(Intersection.singleY) & ","
            PrintLine(ff, LineOut)
        Next
    End Sub
    ''' <summary>
    ''' Reads the whole file, splits it on CRLF and builds an intersection from each line whose
    ''' first field is INTER. Lines of any other kind are ignored.
    ''' </summary>
    Public Sub Load(ByVal FileName As String, Optional ByVal checkSelectNetwork As Boolean = False)
        Dim FileText As String = My.Computer.FileSystem.ReadAllText(FileName)
        Dim FileLine As String() = Split(FileText, vbCrLf)
        For Each dataLine As String In FileLine
            Dim Line() As String = dataLine.Split(CChar(","))
            If Line(0) = "INTER" Then
                Dim aIntersection As New clsIntersection
                Dim ok As Boolean = True
                ' Each token is compared against known field names and the token after it is taken
                ' as the value. "UniqueID", "Index" and "IDDisplayOffset" are read as aliases for
                ' Key and IDDisplayOffsetY.
                For i As Integer = 1 To Line.Length - 1
                    Select Case Line(i)
                        Case "UniqueID", "Index", "Key"
                            aIntersection.Key = Line(i + 1)
                        Case "Used"
                            ' A record marked Used=False is parsed but not added.
                            ok = CBool(Line(i + 1))
                        Case "Diameter"
                            aIntersection.Diameter = CInt(Line(i + 1))
                        Case "Dummy"
                            aIntersection.Dummy = CBool(Line(i + 1))
                        Case "ID"
                            aIntersection.ID = SubstituteFromCSV(Line(i + 1))
                        Case "IDDisplayOffsetY", "IDDisplayOffset"
                            aIntersection.IDDisplayOffsetY = CInt(Line(i + 1))
                        Case "IDDisplayOffsetX"
                            aIntersection.IDDisplayOffsetX = CInt(Line(i + 1))
                        Case "IDVertical"
                            aIntersection.IDVertical = CBool(Line(i + 1))
                        Case "fontBold"
                            aIntersection.fontBold = CBool(Line(i + 1))
                        Case "underlineText"
                            aIntersection.underlineText = CBool(Line(i + 1))
                        Case "fontSize"
                            aIntersection.fontSize = CInt(Line(i + 1))
                        Case "X"
                            aIntersection.Location.X = CInt(Line(i + 1))
                        Case "Y"
                            aIntersection.Location.Y = CInt(Line(i + 1))
                        Case "sX"
                            aIntersection.singleX = CSng(Line(i + 1))
                        Case "sY"
                            aIntersection.singleY = CSng(Line(i + 1))
                    End Select
                Next
                If checkSelectNetwork Then
                    ' The point is passed as both ends of a zero length link, so the record is
                    ' kept only if that point is on screen.
                    If Not frmSelectNetwork.LinkOnScreen(aIntersection.Location.X, aIntersection.Location.Y, aIntersection.Location.X, aIntersection.Location.Y) Then
                        ok = False
                    End If
                End If
                ' A missing or zero sX/sY falls back to the integer location, and a fontSize of 0
                ' becomes the default of 8 that Add uses.
                If aIntersection.singleX = 0 Then aIntersection.singleX = aIntersection.Location.X
                If aIntersection.singleY = 0 Then aIntersection.singleY = aIntersection.Location.Y
                If aIntersection.fontSize = 0 Then aIntersection.fontSize = 8
                ' No error handler is set here, so a duplicate key makes the collection's Add
                ' throw.
                If ok Then p_Intersections.Add(aIntersection)
            End If
        Next
    End Sub
End Class
