''' <summary>
''' Keeps the collection of links between intersections and carries out the drawing, editing, file
''' and scoring work on them, each link holding two end intersections, three drawn points and a list
''' of assessments split by direction. A new link is made by AddTemp and is then either confirmed by
''' AddConfirm or deleted by RemoveTemp. Both act on p_CurrentKey, so AddTemp must run first. The
''' CurrentKey setter also copies the selected link into the frmMain controls. For scoring,
''' UpdateAssessment and GetChangeRange build on GetLinkRP, GetREF, GetLOSxRPF and the LOS and
''' change conversions to fill each assessment's OG and best and worst scores, which GetTotalScore
''' and GetPersonThruput then sum. Many loops go through Links or basMain.Links rather than p_Links,
''' and Load keeps only links whose two intersections are already present in basMain.Intersections.
''' </summary>
Public Class clsLinks

    Private p_Links As clsLinkCollection
    ''' <summary>
    ''' Key of the selected link. CurrentKey, AddConfirm, RemoveTemp and AddTemp all read or set it,
    ''' and a blank value means no link is selected.
    ''' </summary>
    Private p_CurrentKey As String
    ''' <summary>
    ''' End chosen by SetCurrent in approach mode: 0 for the half of the link towards Intersection1,
    ''' 1 for the half towards Intersection2.
    ''' </summary>
    Private p_Direction As Integer

    Public Sub New()
        p_Links = New clsLinkCollection()
    End Sub

    'Getting the List of links
    Public Function List() As clsLinkCollection
        Return p_Links
    End Function

    'Getting the Parameters of the link
    Public Function Item(ByVal key As String) As clsLink
        Return p_Links.Item(key)
    End Function

    Public Function Count() As Integer
        Return p_Links.Count()
    End Function

    ''' <summary>
    ''' Setting a non-blank key with updateform True copies that link's ID, label settings, flags
    ''' and ticked lists into frmMain. Setting a blank key, or passing False, only stores the key.
    ''' Every line of the form update looks the key up again, so the key must already exist in
    ''' p_Links when the form is updated.
    ''' </summary>
    Public Property CurrentKey(Optional ByVal updateform As Boolean = True) As String
        Get
            Return p_CurrentKey
        End Get
        Set(ByVal value As String)
            p_CurrentKey = value
            If p_CurrentKey <> "" And updateform = True Then
                frmMain.txtLinkID.Text = p_Links.Item(p_CurrentKey).ID
                frmMain.numIDDisplayOffsetY.Value = p_Links(p_CurrentKey).IDDisplayOffsetY
                frmMain.numIDDisplayOffsetX.Value = p_Links(p_CurrentKey).IDDisplayOffsetX
                frmMain.chbIDVerticalLink.Checked = p_Links.Item(p_CurrentKey).IDVertical
                frmMain.chbLinkFontBold.Checked = p_Links.Item(p_CurrentKey).fontBold
                frmMain.chbLinkUnderlineText.Checked = p_Links.Item(p_CurrentKey).underlineText
                frmMain.cboLinkFontSize.SelectedItem = p_Links.Item(p_CurrentKey).fontSize.ToString()
                frmMain.chbShowIcons.Checked = p_Links.Item(p_CurrentKey).ShowIcons
                frmMain.chbIgnoreThruLinkRPF.Checked = p_Links.Item(p_CurrentKey).IgnoreThruLinkRPF

                frmMain.chbLinkNoAssess0.Checked = p_Links.Item(p_CurrentKey).NoAssess(0)
                frmMain.chbLinkNoAssess1.Checked = p_Links.Item(p_CurrentKey).NoAssess(1)

                ' Every tick is cleared first so that ticks left over from the previously selected
                ' link do not stay on the form.
                For i As Integer = 0 To frmMain.clbPriorityRoutesA.Items.Count - 1
                    frmMain.clbPriorityRoutesA.SetItemChecked(i, False)
                Next
                For i As Integer = 0 To frmMain.clbPriorityRoutesB.Items.Count - 1
                    frmMain.clbPriorityRoutesB.SetItemChecked(i, False)
                Next
                ' Route values 0 to 6 index list A directly. Values from 7 up go to list B at
                ' value minus 7, so route 7 ticks B's first item and route 9 ticks its third.
                For Each i In p_Links(p_CurrentKey).PriorityRoutes
                    If i <= 6 Then
                        frmMain.clbPriorityRoutesA.SetItemChecked(i, True)
                    Else
                        frmMain.clbPriorityRoutesB.SetItemChecked(i - 6 - 1, True)
                    End If
                Next
                ' A link with no route in list A gets A's first item ticked (route 0), so list A
                ' never shows empty.
                If frmMain.clbPriorityRoutesA.CheckedItems.Count = 0 Then frmMain.clbPriorityRoutesA.SetItemChecked(0, True)

                For i As Integer = 0 To frmMain.clbPrincipalNetwork.Items.Count - 1
                    frmMain.clbPrincipalNetwork.SetItemChecked(i, False)
                Next
                ' Principal networks and places are stored as item indexes into their checked
                ' lists, so each stored value must be below that list's item count.
                For Each i In p_Links(p_CurrentKey).PrincipalNetworks
                    frmMain.clbPrincipalNetwork.SetItemChecked(i, True)
                Next
                For i As Integer = 0 To frmMain.clbPlace.Items.Count - 1
                    frmMain.clbPlace.SetItemChecked(i, False)
                Next
                For Each i In p_Links(p_CurrentKey).Places
                    frmMain.clbPlace.SetItemChecked(i, True)
                Next

            End If
        End Set
    End Property

    Public Property Direction() As Integer
        Get
            Return p_Direction
        End Get
        Set(ByVal value As Integer)
            p_Direction = value
        End Set
    End Property

    ''' <summary>
    ''' Hit-tests each link's Location, the point between its ends, and returns the key of the first
    ''' link within 5 units on both axes, a square 11 units wide. It returns "" when nothing is hit.
    ''' Example: a link at (100,50) matches a click at (105,45) but not one at (106,50).
    ''' </summary>
    Public Function GetKey(ByVal x As Integer, ByVal y As Integer) As String
        ' Returns the key based on the x and y coordinates
        For Each l As clsLink In Links.List
            Dim link As clsLink = l
            If x >= link.Location.X - 5 And x <= link.Location.X + 5 Then
                If y >= link.Location.Y - 5 And y <= link.Location.Y + 5 Then
                    Return l.Key
                End If
            End If
            link = Nothing
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Normal mode selects by Location. Approach mode selects by the half-way points towards the
    ''' ends and also records which end was hit. A miss gives a blank key, and in approach mode dir
    ''' keeps its default 0, so p_Direction becomes 0.
    ''' </summary>
    Public Function SetCurrent(ByVal x As Integer, ByVal y As Integer, Optional ByVal approachmode As Boolean = False) As String
        ' Sets the Current link and approach direction based on the x and y coordinates
        Dim currentlink As String
        If approachmode = False Then
            ' Set the currentlink at x,y
            currentlink = GetKey(x, y)
            ' The key is assigned through the property rather than the field, so a hit also
            ' refreshes frmMain.
            CurrentKey() = currentlink
            Return currentlink
        Else
            ' Set the currentlink and direction at x,y
            Dim dir As Integer
            currentlink = ""
            GetApproach(x, y, currentlink, dir)
            CurrentKey() = currentlink
            p_Direction = dir
            Return currentlink
        End If
    End Function

    ''' <summary>
    ''' Tests two targets per link: the points half-way between Location and each end. Example:
    ''' Location1 (0,0), Location (100,0) and Location2 (200,0) give (50,0) for direction 0 and
    ''' (150,0) for direction 1, each matched within 5 units. The first hit ends the search. On a
    ''' miss, linkKey and dir keep the values the caller passed in.
    ''' </summary>
    Public Sub GetApproach(ByVal x As Integer, ByVal y As Integer, ByRef linkKey As String, ByRef dir As Integer)
        ' Set the currentlink and direction at x,y
        For Each l As clsLink In Links.List
            Dim link As clsLink = l
            ' Get the x and y coordinates of the midpoints between the link location and its ends
            Dim mx1 As Integer = (link.Location1.X + link.Location.X) / 2
            Dim my1 As Integer = (link.Location1.Y + link.Location.Y) / 2
            Dim mx2 As Integer = (link.Location2.X + link.Location.X) / 2
            Dim my2 As Integer = (link.Location2.Y + link.Location.Y) / 2
            If x >= mx1 - 5 And x <= mx1 + 5 Then
                If y >= my1 - 5 And y <= my1 + 5 Then
                    ' Set the selected linkkey and direction at x,y
                    linkKey = link.Key
                    dir = 0
                    Exit Sub
                End If
            End If
            If x >= mx2 - 5 And x <= mx2 + 5 Then
                If y >= my2 - 5 And y <= my2 + 5 Then
                    ' Set the selected linkkey and direction at x,y
                    linkKey = link.Key
                    dir = 1
                    Exit Sub
                End If
            End If
            link = Nothing
        Next
    End Sub

    'Adding a link to the database/list of all links
    Public Function Add(ByVal link As clsLink) As String
        ' The link is stored under whatever Key the caller set, and that key is returned so the
        ' caller can refer to the link later.
        p_Links.Add(link)
        Return link.Key
    End Function

    ''' <summary>
    ''' Each key is converted to Integer and compared as a number, so every key must be numeric
    ''' text. Example: keys "3", "10" and "7" give 11, because 10 counts as larger than 7. An empty
    ''' collection gives 1.
    ''' </summary>
    Private Function GetFreeKey() As String
        Dim key As Integer = 0
        'Get the maximum key of all links in the database
        For Each l As clsLink In Links.List
            Dim link As clsLink = l
            Dim k As Integer = link.Key
            If k > key Then key = k
            link = Nothing
        Next
        'Add the maximum key by one and then assign it to a new link
        Return key + 1
    End Function

    'Used to draw link when the second point is not selected
    Public Function AddTemp(ByVal interKey As String, ByVal location As Point) As String
        'This code instantiates a clsLink object and assigns some values and 
        ' then adds it to the link collection under its clsLink.Key property value.
        Dim link As New clsLink()
        ' Temp marks the link as unconfirmed. RemoveTemp deletes a link only while this flag is
        ' set, and AddConfirm clears it.
        link.Temp = True
        ' The key is derived from the largest existing key, and the ID starts out equal to the
        ' key, so a fresh link shows its number until it is renamed.
        link.Key = GetFreeKey()
        link.ID = link.Key
        ' Only the first end is set here. Intersection2 and Location2 stay unset until AddConfirm
        ' accepts the second point, or until SetLocation2 moves the drawn end.
        link.Intersection1 = interKey
        link.Location1 = location
        link.IDVertical = False
        link.fontBold = False
        link.underlineText = False
        link.fontSize = 8
        p_Links.Add(link)
        ' Making the new link current lets AddConfirm and RemoveTemp find it without being given
        ' its key. The assignment also refreshes frmMain.
        CurrentKey() = link.Key
        Return link.Key
    End Function

    Public Sub AddConfirm(ByVal interKey As String, ByVal location As Point)
        'Used to draw link when second point is selected
        'This is confirmation of the location of the second 
        ' point for the link, and it is only the final link that needs to be tested
        ' for the uniqueness of the keys. We have a loop now that goes through every
        ' link in the collection and checks for duplicates in either the from->to
        ' or the to->from direction. We just want to know that there isn't another 
        ' link with the same intersection key entry, and in either order.
        Dim unique As Boolean = True
        ' The current link must be the temporary one made by AddTemp, because its first
        ' intersection is the start of the pair being checked.
        Dim s As String = p_Links(p_CurrentKey).Intersection1
        Dim t As String = interKey
        For Each l As clsLink In Links.List
            Dim link As clsLink = l
            If link.Intersection1 = s And link.Intersection2 = t Then
                unique = False
            End If
            If link.Intersection1 = t And link.Intersection2 = s Then
                unique = False
            End If
            link = Nothing
        Next
        ' A link that would start and end at the same intersection is rejected as well.
        If p_Links.Item(p_CurrentKey).Intersection1 = interKey Then unique = False
        ' A rejected link is deleted and the current key is cleared by RemoveTemp. An accepted
        ' link keeps its key and becomes part of the data.
        If unique = False Then
            Me.RemoveTemp()
        Else
            ' Finally, we set the current link's Temp property to false; it is now a part of the data set.
            p_Links.Item(p_CurrentKey).Temp = False
            ' The second intersection and its location are written only when the link is accepted.
            p_Links.Item(p_CurrentKey).Intersection2 = interKey
            p_Links.Item(p_CurrentKey).Location2 = location
        End If
    End Sub

    'Used to remove the link when a link is drawn with just a single point
    Public Sub RemoveTemp()
        ' Nothing happens if the current link is no longer temporary, so calling this after an
        ' accepted AddConfirm keeps the link. The key is cleared through the field, so frmMain is
        ' not refreshed.
        If p_Links.Item(p_CurrentKey).Temp = True Then
            Remove(p_CurrentKey)
            p_CurrentKey = ""
        End If
    End Sub

    'Remove a link from the database
    Public Sub Remove(ByVal key As String)
        ' p_CurrentKey is not changed here, so removing the current link leaves its key still set.
        p_Links.Remove(key)
    End Sub

    ' Uses criteria to remove assessments
    Public Sub RemoveAssessments(ByVal linkKey As String, ByVal dir As Integer, Optional ByVal Mode As Integer = 6)
        ' Keys are collected first and removed in a second loop, so the assessment list is never
        ' changed while it is being enumerated. A Mode of 6 removes every mode for the direction;
        ' any other value removes only assessments with that Mode.
        Dim removeList As ArrayList = New ArrayList()
        ' Get the list of assessment keys that need to be removed
        For Each assess In basMain.Links.Item(linkKey).AssessmentList
            Dim a As clsAssessment = assess
            If a.LinkDirection = dir Then
                If Mode = 6 Or a.Mode = Mode Then
                    removeList.Add(a.Key)
                End If
            End If
            a = Nothing
        Next
        For Each key As String In removeList
            basMain.Links.Item(linkKey).RemoveAssessment(key)
        Next
    End Sub

    'Split the link into 2 separate links
    Public Sub Split(ByVal key As String)
        ' Splits the link at its Location by placing a new intersection there. The original link
        ' keeps its Intersection1 end and now ends at the new intersection. A new link runs from
        ' the new intersection to the old Intersection2 and copies the ID, label settings, the
        ' no-assessment tick of that far end, priority routes above 0, networks and places.
        Dim startinter As String = p_Links(key).Intersection1

        'Update information is derived from the original link
        'Split the link to 2 links
        Dim newkey As String = Me.AddTemp(Intersections.Item(startinter).Key, Intersections.Item(startinter).Location)
        ' AddTemp has already given the new link a fresh key, set the start intersection as its
        ' first end and made it current, which also refreshes frmMain. Temp is cleared at once
        ' because the link is final; its first end is replaced further down.
        p_Links(newkey).Temp = False
        p_Links(newkey).ID = p_Links(key).ID
        p_Links(newkey).IDDisplayOffsetY = p_Links(key).IDDisplayOffsetY
        p_Links(newkey).IDDisplayOffsetX = p_Links(key).IDDisplayOffsetX
        p_Links(newkey).IDVertical = p_Links(key).IDVertical
        p_Links(newkey).fontBold = p_Links(key).fontBold
        p_Links(newkey).underlineText = p_Links(key).underlineText
        p_Links(newkey).fontSize = p_Links(key).fontSize
        p_Links(newkey).ShowIcons = p_Links(key).ShowIcons
        p_Links(newkey).Intersection2 = p_Links(key).Intersection2
        p_Links(newkey).Location2 = p_Links(key).Location2
        p_Links(newkey).NoAssess(1) = p_Links(key).NoAssess(1)
        ' Only routes above 0 are copied, so a route 0 on the original does not pass to the new
        ' link.
        For Each rp In p_Links(key).PriorityRoutes
            If rp > 0 Then p_Links(newkey).PriorityRoutes.Add(rp)
        Next
        For Each pn In p_Links(key).PrincipalNetworks
            p_Links(newkey).PrincipalNetworks.Add(pn)
        Next
        For Each pl In p_Links(key).Places
            p_Links(newkey).Places.Add(pl)
        Next

        ' Add a new intersection at the link location and join both links to it
        Dim interKey As String = Intersections.Add(p_Links(key).Location, Intersections.Item(startinter).Diameter, "")
        ' The original link now ends at the new intersection. Its far-end no-assessment tick has
        ' moved to the new link, so it is cleared here, and the new link's near-end tick is
        ' cleared below.
        p_Links(key).Intersection2 = interKey
        p_Links(key).Location2 = Intersections.Item(interKey).Location
        p_Links(key).NoAssess(1) = False
        p_Links(newkey).Intersection1 = interKey
        p_Links(newkey).Location1 = Intersections.Item(interKey).Location
        p_Links(newkey).NoAssess(0) = False

        ' Add Assessments
        For Each assesskey In basMain.Links.Item(key).AssessmentList
            Dim a As clsAssessment = assesskey
            If a.LinkDirection = 1 Then
                ' Create the duplicate assessment
                Dim aa As clsAssessment = a.CloneAssessment
                basMain.Links.Item(newkey).AddAssessment(aa)
            End If
        Next

        RemoveAssessments(key, 1, 6)

    End Sub

    'Reverses the direction of the link
    Public Sub Reverse(ByVal key As String)
        ' Swaps the two ends and flips every assessment's direction and the no-assessment ticks, so
        ' each stays with the same intersection end.
        Dim inter1 As String = p_Links(key).Intersection1
        ' The old ends, locations and ticks are read into locals before anything is written,
        ' because the assignments below overwrite them.
        Dim inter2 As String = p_Links(key).Intersection2
        Dim startloc As Point = p_Links(key).Location1
        Dim endloc As Point = p_Links(key).Location2
        Dim startNoAssess As Boolean = p_Links(key).NoAssess(0)
        p_Links(key).NoAssess(0) = p_Links(key).NoAssess(1)
        p_Links(key).NoAssess(1) = startNoAssess

        'Switch the origination and destination intersections for linkKey     
        p_Links(key).Intersection1 = inter2
        p_Links(key).Intersection2 = inter1
        p_Links(key).Location1 = endloc
        p_Links(key).Location2 = startloc

        ' Create a list of reversed assessments
        Dim rList As New List(Of clsAssessment)
        ' The flipped clones are built first, then all originals in both directions are removed,
        ' and only then are the clones added. If the clones were added before the removal,
        ' RemoveAssessments would delete them too, because they carry the same directions.
        For Each assesskey In basMain.Links.Item(key).AssessmentList
            ' Get a copy of the assessment
            Dim a As clsAssessment = assesskey
            Dim ra As clsAssessment = a.CloneAssessment
            If ra.LinkDirection = 0 Then ra.LinkDirection = 1 Else ra.LinkDirection = 0
            rList.Add(ra)
        Next
        RemoveAssessments(key, 0, 6)
        RemoveAssessments(key, 1, 6)
        For Each a In rList
            basMain.Links.Item(key).AddAssessment(a)
        Next

    End Sub

    ''' <summary>
    ''' Changes only the drawn second point. Intersection2 is left as it is.
    ''' </summary>
    Public Sub SetLocation2(ByVal key As String, ByVal location As Point)
        'Update location2 for redrawing purposes
        p_Links(key).Location2 = location
    End Sub

    'Update intersections when an intersection is being moved
    Public Sub Update(ByVal interKey As String, ByVal location As Point)
        ' Every end attached to the moved intersection takes the new location, so a link joined to
        ' it at both ends has both points moved. The middle point, Location, is not changed.
        For Each i In Links.List
            Dim link As clsLink = i
            If link.Intersection1 = interKey Then link.Location1 = location
            If link.Intersection2 = interKey Then link.Location2 = location
            link = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Collects the IDs of all links touching the intersection at the chosen end, this link
    ''' included, skipping blank and repeated IDs; SortedList orders them by ID. Example: an
    ''' intersection with ID X touched by links B, A and B gives "X (A / B)". When no link has an
    ''' ID, the result is "X ()".
    ''' </summary>
    Public Function GetIntersectionDescription(ByVal key As String, ByVal dirn As Integer) As String
        ' Get a "sortedlist" of short descriptions for the adjoining links
        ' formatted as "Intersection (Link1 / Link2)"
        Dim list As New SortedList(Of String, String)
        Dim description As String
        Dim interKey As String = GetIntersection(key, dirn)
        For Each l In basMain.Links.List
            Dim OtherLink As clsLink = l
            If OtherLink.Intersection1 = interKey Or OtherLink.Intersection2 = interKey Then
                ' Get a short description
                If Not list.ContainsValue(OtherLink.ID) And OtherLink.ID.Trim() <> "" Then
                    list.Add(OtherLink.ID, OtherLink.ID)
                End If
            End If
            OtherLink = Nothing
        Next
        description = Intersections.Item(interKey).ID + " ("
        Dim count As Integer = list.Count
        Dim i As Integer = 0
        For Each desc In list
            description += desc.Value
            i += 1
            If i < count Then description += " / "
        Next
        description += ")"
        Return description
    End Function

    ''' <summary>
    ''' Any dirn other than 0 is treated as the Intersection2 end.
    ''' </summary>
    Public Function GetIntersection(ByVal key As String, ByVal dirn As Integer) As String
        'Get Origination and destination intersections
        If dirn = 0 Then
            Return p_Links(key).Intersection1
        Else
            Return p_Links(key).Intersection2
        End If
    End Function

    ''' <summary>
    ''' Each part appears only if ShowIncluded allows it. Example: ID L1 with attributes a/b gives
    ''' "L1 (a/b)". If only attributes are shown, the result starts with a space before the bracket.
    ''' Route types are left out of the attributes here.
    ''' </summary>
    Public Function GetLinkDescription(ByVal key As String) As String
        ' Get a short description of a link that may have just an ID and link attributes
        Dim linkDescription As String = ""
        If CurrentOptions.ShowIncluded(ShowFeature.Link_Description, True) Then linkDescription = p_Links(key).ID
        Dim attributeDescription As String = ""
        If CurrentOptions.ShowIncluded(ShowFeature.Link_Attributes, True) Then
            attributeDescription = GetLinkAttributeDescription(key, False, True, True)
            If attributeDescription <> "" Then linkDescription += " (" + attributeDescription + ")"
        End If
        Return linkDescription
    End Function

    ''' <summary>
    ''' Looks up short names by index in the Config lists, adds a "/" after each and then drops the
    ''' final one. Example: networks whose short names are a and b, plus a place named c, give
    ''' "a/b/c". If nothing is included, the result is blank.
    ''' </summary>
    Public Function GetLinkAttributeDescription(ByVal key As String, ByVal includeRouteTypes As Boolean, ByVal includePrincipal As Boolean, ByVal includeActivityCentres As Boolean) As String
        Dim s As String = ""
        If includeRouteTypes Then
            For Each i In p_Links(key).PriorityRoutes
                s += basMain.Config.RTList(i) + "/"
            Next
            If p_Links(key).IgnoreThruLinkRPF Then
                s += "(Ignore thru-link RPF)/"
            End If
        End If
        If includePrincipal Then
            For Each i In p_Links(key).PrincipalNetworks
                s += basMain.Config.PNShortList(i) + "/"
            Next
        End If
        If includeActivityCentres Then
            For Each i In p_Links(key).Places
                s += basMain.Config.PLACEShortList(i) + "/"
            Next
        End If
        If s <> "" Then s = Left(s, s.Length - 1)
        Return s
    End Function

    ' Get a short description of an approach at a link
    ' formatted as "E approach".  Include the link ID if requested
    Public Function GetApproachDescription(ByVal key As String, ByVal dir As Integer, Optional ByVal includeID As Boolean = True) As String
        If key = "" Then Return ""
        Dim v(1) As Single
        ' Get the bearing
        Dim p1x As Integer
        Dim p1y As Integer
        Dim p2x As Integer
        Dim p2y As Integer
        ' For dir 0 the vector runs from Location2 towards Location1, that is, travel into the
        ' Intersection1 end. For dir 1 it runs the other way. Screen y grows downward.
        If dir = 0 Then
            p1x = p_Links(key).Location2.X
            p1y = p_Links(key).Location2.Y
            p2x = p_Links(key).Location1.X
            p2y = p_Links(key).Location1.Y
        Else
            p1x = p_Links(key).Location1.X
            p1y = p_Links(key).Location1.Y
            p2x = p_Links(key).Location2.X
            p2y = p_Links(key).Location2.Y
        End If
        v(0) = p2x - p1x
        v(1) = p2y - p1y
        ' Avoid division by zero
        If v(0) = 0 Then v(0) = 0.00000001
        If v(1) = 0 Then v(1) = 0.00000001
        ' 22/7 is used as pi. Adding half of it puts the angle in 0..pi when dy is positive, and a
        ' negative dy adds another pi, so the result covers 0..2pi. Example: vector (0,1), moving
        ' down the screen, gives about pi/2, which is 90 degrees or N. Vector (1,0) gives pi,
        ' which is 180 degrees or W.
        Dim bearing As Single = Math.Atan(v(0) / v(1)) + 22 / 7 / 2
        If v(1) < 0 Then bearing = bearing + 22 / 7

        ' Get the intersection directions for the link (to/from)
        Dim linkapproach As String = ""
        Dim m As Double = 180 * bearing / (22 / 7)
        ' Select Case True takes the first case that is true, so a boundary such as 67.5 falls
        ' into the earlier sector, NE. Anything below 22.5 or above 337.5 falls through to E; for
        ' example, vector (-1,0) gives 0 degrees.
        Select Case True
            Case m >= 22.5 And m <= 67.5
                linkapproach = "NE"
            Case m >= 67.5 And m <= 112.5
                linkapproach = "N"
            Case m >= 112.5 And m <= 157.5
                linkapproach = "NW"
            Case m >= 157.5 And m <= 202.5
                linkapproach = "W"
            Case m >= 202.5 And m <= 247.5
                linkapproach = "SW"
            Case m >= 247.5 And m <= 292.5
                linkapproach = "S"
            Case m >= 292.5 And m <= 337.5
                linkapproach = "SE"
            Case Else
                linkapproach = "E"
        End Select

        ' Example: link ID L1 heading into its end with a 90 degree bearing gives "L1 (N
        ' approach)". Without the ID it gives "N approach".
        If includeID Then
            Return p_Links(key).ID + " (" + linkapproach + " approach)"
        Else
            Return linkapproach + " approach"
        End If
    End Function

    ''' <summary>
    ''' Writes to the file number ff, which must already be open. Each link gets one LINK line, then
    ''' each assessment that holds data gets one ASSESS line. Every field is a name,value pair
    ''' followed by a comma, which is the layout Load scans. Load reads links and assessments in
    ''' separate passes, so the order of the lines is not needed when loading.
    ''' </summary>
    Public Sub Save(ByVal ff As Integer)
        For Each lnk In Links.List
            Dim link As clsLink = lnk
            Dim s As String = "LINK,"
            s += "Key," + link.Key + ","
            ' Only the ID and the comment texts go through SubstituteToCSV, which Load reverses
            ' with SubstituteFromCSV. Numbers and Booleans are joined with &, so they are written
            ' in their text form, for example True.
            s += "ID," + SubstituteToCSV(link.ID) + ","
            s += "IDDisplayOffsetY," & link.IDDisplayOffsetY & ","
            s += "IDDisplayOffsetX," & link.IDDisplayOffsetX & ","
            s += "IDVertical," & link.IDVertical & ","
            s += "fontBold," & link.fontBold & ","
            s += "underlineText," & link.underlineText & ","
            s += "fontSize," & link.fontSize & ","
            s += "Show Icons," & link.ShowIcons & ","
            s += "Ignore thru-link RPF," & link.IgnoreThruLinkRPF & ","
            s += "Inter1," + link.Intersection1 + ","
            s += "Inter2," + link.Intersection2 + ","
            s += "X," & link.Location.X & ","
            s += "Y," & link.Location.Y & ","
            s += "X1," & link.Location1.X & ","
            s += "Y1," & link.Location1.Y & ","
            s += "X2," & link.Location2.X & ","
            s += "Y2," & link.Location2.Y & ","
            ' Routes, networks and places are written as one repeated name,value pair per entry.
            ' Load adds each occurrence back to its list.
            For Each rp In link.PriorityRoutes
                s += "Priority Route," & rp & ","
            Next
            For Each pn In link.PrincipalNetworks
                s += "Principal Network," & pn & ","
            Next
            For Each pl In link.Places
                s += "Place," & pl & ","
            Next
            For i = 0 To 1
                ' Each tick takes two values, such as "No Assessment,0,True", so Load reads the
                ' end index and then the Boolean.
                s += "No Assessment," & i & "," & link.NoAssess(i) & ","
            Next

            PrintLine(ff, s)
        Next

        ' Print the assessments
        For Each lnk In Links.List
            Dim link As clsLink = lnk
            Dim assesCount As Integer = 0
            For Each a In link.AssessmentList
                Dim assess As clsAssessment = a
                ' Only add the clsAssessment object if there is something in it other than level and direction
                ' and link key
                If assess.BaseThruPut <> " " Or assess.ThruPut <> " " Or assess.LOSChange <> " " Or assess.Confidence <> " " Or assess.BaseLOS <> " " Or assess.OptionLOS <> " " Or assess.CommentsExist() Then
                    assesCount += 1
                    Dim s As String = "ASSESS,Link," + link.Key + ","
                    s += "Direction," & assess.LinkDirection & ","
                    s += "Level," & assess.Level & ","
                    s += "Period," & assess.Period & ","
                    s += "Option," & assess.OptionNum & ","
                    s += "Type," & assess.AssessmentType & ","
                    s += "Mode," & assess.Mode & ","
                    s += "ThruPut," + assess.ThruPut + ","
                    s += "BaseThruPut," + assess.BaseThruPut + ","
                    s += "LOSChange," + assess.LOSChange + ","
                    s += "Confidence," + assess.Confidence + ","
                    s += "BaseLOS," + assess.BaseLOS + ","
                    s += "OptionLOS," + assess.OptionLOS + ","
                    s += "LOSChangePost," + assess.LOSChange_post + ","
                    s += "ConfidencePost," + assess.Confidence_post + ","
                    s += "LOSPost," + assess.LOS_post & ","
                    s += "CommentsA," + SubstituteToCSV(assess.CommentsA) & ","
                    s += "CommentsB," + SubstituteToCSV(assess.CommentsB) & ","
                    s += "CommentsC," + SubstituteToCSV(assess.CommentsC) & ","

                    PrintLine(ff, s)
                End If
                assess = Nothing
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads the whole file, splits it on CRLF and makes two passes: links first, then assessments,
    ''' so an ASSESS line still attaches even if it comes before its LINK line. Each line is split
    ''' on commas and scanned for known names, and the value is the next element. Several older
    ''' names map to the same property, for example Index or UniqueID for Key, and LOS for BaseLOS.
    ''' Text values are converted implicitly to the Integer, Boolean or Point field types.
    ''' </summary>
    Public Sub Load(ByVal FileName As String, Optional ByVal checkSelectNetwork As Boolean = False)
        Dim textline As String
        Dim file As String = My.Computer.FileSystem.ReadAllText(FileName)
        Dim lines As String() = Strings.Split(file, vbCrLf)
        Dim s As String()
        Dim link As clsLink
        For Each textline In lines
            s = textline.Split(",")
            Select Case s(0)
                Case "LINK"
                    link = New clsLink()
                    Dim includelink As Boolean = True
                    For i As Integer = 1 To s.Length - 1
                        Select Case s(i)
                            Case "UniqueID", "Index", "Key"
                                link.Key = s(i + 1)
                            Case "ID"
                                link.ID = SubstituteFromCSV(s(i + 1))
                            Case "Used"
                                ' A Used field with a false value drops the whole link, and with
                                ' it its assessments in the second pass.
                                includelink = s(i + 1)
                            Case "IDDisplayOffsetY", "IDDisplayOffset"
                                link.IDDisplayOffsetY = s(i + 1)
                            Case "IDDisplayOffsetX"
                                link.IDDisplayOffsetX = s(i + 1)
                            Case "IDVertical"
                                link.IDVertical = s(i + 1)
                            Case "fontBold"
                                link.fontBold = s(i + 1)
                            Case "underlineText"
                                link.underlineText = s(i + 1)
                            Case "fontSize"
                                link.fontSize = s(i + 1)
                            Case "Show Icons"
                                link.ShowIcons = s(i + 1)
                            Case "Ignore thru-link RPF"
                                link.IgnoreThruLinkRPF = s(i + 1)
                            Case "Inter1"
                                link.Intersection1 = s(i + 1)
                            Case "Inter2"
                                link.Intersection2 = s(i + 1)
                            Case "X"
                                ' X and Y arrive as separate fields, so each one rebuilds the
                                ' Point and keeps the other coordinate already read.
                                link.Location = New Point(s(i + 1), link.Location.Y)
                            Case "Y"
                                link.Location = New Point(link.Location.X, s(i + 1))
                            Case "X1"
                                link.Location1 = New Point(s(i + 1), link.Location1.Y)
                            Case "Y1"
                                link.Location1 = New Point(link.Location1.X, s(i + 1))
                            Case "X2"
                                link.Location2 = New Point(s(i + 1), link.Location2.Y)
                            Case "Y2"
                                link.Location2 = New Point(link.Location2.X, s(i + 1))
                            ' Older files store each route as a Boolean column. Only a true value
                            ' adds the fixed route number from 1 to 8. The newer "Priority Route"
                            ' field holds the number itself.
                            Case "Preferred Traffic Route"
                                If s(i + 1) Then link.PriorityRoutes.Add(1)
                            Case "Traffic Route"
                                If s(i + 1) Then link.PriorityRoutes.Add(2)
                            Case "Local Primary Access Route"
                                If s(i + 1) Then link.PriorityRoutes.Add(3)
                            Case "Local Secondary Access Route"
                                If s(i + 1) Then link.PriorityRoutes.Add(4)
                            Case "Tram Priority Route"
                                If s(i + 1) Then link.PriorityRoutes.Add(5)
                            Case "Bus Priority Route"
                                If s(i + 1) Then link.PriorityRoutes.Add(6)
                            Case "Bicycle Priority Route"
                                If s(i + 1) Then link.PriorityRoutes.Add(7)
                            Case "Pedestrian Priority Area"
                                If s(i + 1) Then link.PriorityRoutes.Add(8)
                            Case "Priority Route"
                                link.PriorityRoutes.Add(s(i + 1))
                            ' Older network columns map to indexes 0 to 5, and the older place
                            ' columns below map to indexes 0 to 3, again only when true.
                            Case "PPTN"
                                If s(i + 1) Then link.PrincipalNetworks.Add(0)
                            Case "PFN"
                                If s(i + 1) Then link.PrincipalNetworks.Add(1)
                            Case "PBN"
                                If s(i + 1) Then link.PrincipalNetworks.Add(2)
                            Case "PPN"
                                If s(i + 1) Then link.PrincipalNetworks.Add(3)
                            Case "PTN"
                                If s(i + 1) Then link.PrincipalNetworks.Add(4)
                            Case "MBR"
                                If s(i + 1) Then link.PrincipalNetworks.Add(5)
                            Case "Principal Network"
                                link.PrincipalNetworks.Add(s(i + 1))
                            Case "CAD"
                                If s(i + 1) Then link.Places.Add(0)
                            Case "PAC"
                                If s(i + 1) Then link.Places.Add(1)
                            Case "MAC"
                                If s(i + 1) Then link.Places.Add(2)
                            Case "SSC"
                                If s(i + 1) Then link.Places.Add(3)
                            Case "Place"
                                link.Places.Add(s(i + 1))
                            Case "No Assessment"
                                ' s(i+1) is the end index, 0 or 1, and s(i+2) is its Boolean
                                ' value, in the order Save writes them.
                                link.NoAssess(s(i + 1)) = s(i + 2)
                        End Select
                    Next
                    ' A link is kept only if both of its intersection keys are already in
                    ' basMain.Intersections, so intersections must be loaded before links.
                    If includelink = True Then
                        ' Make sure the intersections exist
                        If basMain.Intersections.List.Contains(link.Intersection1) Then
                            If basMain.Intersections.List.Contains(link.Intersection2) Then
                                ' Default font size
                                If link.fontSize = 0 Then link.fontSize = 8
                                p_Links.Add(link)
                            End If
                        End If
                    End If
                Case Else
            End Select
        Next
        Dim assessment As clsAssessment
        For Each textline In lines
            s = textline.Split(",")
            Select Case s(0)
                Case "ASSESS"
                    assessment = New clsAssessment()
                    Dim linkkey As String = ""
                    For i As Integer = 1 To s.Length - 1
                        Select Case s(i)
                            Case "Link"
                                linkkey = s(i + 1)
                            Case "Direction"
                                assessment.LinkDirection = s(i + 1)
                            Case "Level"
                                assessment.Level = s(i + 1)
                            Case "Period"
                                assessment.Period = s(i + 1)
                            Case "Option"
                                assessment.OptionNum = s(i + 1)
                            Case "Type"
                                assessment.AssessmentType = s(i + 1)
                            Case "Mode"
                                assessment.Mode = s(i + 1)
                            Case "ThruPut"
                                assessment.ThruPut = s(i + 1)
                            Case "BaseThruPut"
                                assessment.BaseThruPut = s(i + 1)         ' Base thruput
                            Case "LOSChange"
                                assessment.LOSChange = s(i + 1)
                            Case "Confidence"
                                assessment.Confidence = s(i + 1)
                            Case "LOS", "BaseLOS"
                                assessment.BaseLOS = s(i + 1)
                            Case "LOS1", "OptionLOS"
                                assessment.OptionLOS = s(i + 1)
                            Case "LOS2"
                                assessment.LOS2 = s(i + 1)
                            Case "LOSChangePost"
                                assessment.LOSChange_post = s(i + 1)
                            Case "ConfidencePost"
                                assessment.Confidence_post = s(i + 1)
                            Case "LOS1Post", "LOSPost"
                                assessment.LOS_post = s(i + 1)
                            Case "Details", "CommentsA"
                                assessment.CommentsA = SubstituteFromCSV(s(i + 1))
                            Case "Comments", "CommentsB"
                                assessment.CommentsB = SubstituteFromCSV(s(i + 1))
                            Case "CommentsC"
                                assessment.CommentsC = SubstituteFromCSV(s(i + 1))
                        End Select
                    Next
                    Dim includeAssess As Boolean = True
                    ' Check if certain fields needs to be checked
                    If checkSelectNetwork Then
                        includeAssess = False
                        ' Blank out the thruput if not needed
                        If frmSelectNetwork.chbImportThruput.Checked = False Then assessment.ThruPut = " "
                        If frmSelectNetwork.chbImportLOS.Checked = False Then assessment.OptionLOS = " "
                        ' Check if values exist after blanking the fields
                        If frmSelectNetwork.chbImportThruput.Checked = True And assessment.ThruPut.Trim() <> "" Then includeAssess = True
                        If frmSelectNetwork.chbImportLOS.Checked = True And assessment.OptionLOS.Trim() <> "" Then includeAssess = True
                    End If
                    ' Assessments whose link key was not loaded are discarded.
                    If Exists(linkkey) And includeAssess Then p_Links(linkkey).AddAssessment(assessment)
            End Select
        Next
    End Sub

    ' Determine if the link exists in the link collection
    Public Function Exists(ByVal Key As String) As Boolean
        ' A linear scan over basMain.Links comparing keys as strings, so each call costs one pass
        ' over all links.
        For Each lnk As clsLink In basMain.Links.List
            If lnk.Key = Key Then Return True
        Next
        Return False
    End Function

    ' Get the assessment key from the options
    Public Function GetAssessmentKey(ByVal options As clsOptions) As String
        ' Joins direction, option, type, mode, period and level with "|", as clsAssessment.SetKey
        ' does. For example, direction 1, option 2, type 0, mode 3, period 4 and level 2 give
        ' "1|2|0|3|4|2".
        Return "" + options.CALNETIX_Direction.ToString() + "|" + options.CALNETIX_Option.ToString() + "|" + options.CALNETIX_Type.ToString() + "|" + options.CALNETIX_Mode.ToString() + "|" + options.CALNETIX_Period.ToString() + "|" + options.CALNETIX_Level.ToString()
    End Function

    ' Get the assessment key from the options
    Public Function GetAssessmentKey(ByVal linkKey As String, ByVal options As clsOptions) As String
        Dim k As String = GetAssessmentKey(options)
        ' Returns the stored assessment's own Key when the link holds one under the key built from
        ' the options, and "" otherwise.
        If basMain.Links.Item(linkKey).AssessmentList.Contains(k) Then Return basMain.Links.Item(linkKey).AssessmentList(k).Key Else Return ""
    End Function

    ' Update the Assessment
    Public Sub UpdateAssessment(ByVal linkKey As String, ByVal assessKey As String)
        ' Recomputes the derived fields of one assessment in place: base values for an option,
        ' RelLOS, the LOS change, REF, MSF, period weighting, RPF, OG and the best and worst
        ' scores for both the current and the post fields.
        Dim a As clsAssessment = basMain.Links.Item(linkKey).AssessmentList(assessKey)
        With a
            ' For an option above 0 in the type 0 view, BaseThruPut and BaseLOS are refreshed from
            ' the option 0 assessment with the same type, direction, level, mode and period. When
            ' that assessment does not exist, Assessment returns a new unstored object, and its
            ' field values are copied instead.
            If .OptionNum > 0 And basMain.CurrentOptions.CALNETIX_Type = 0 Then
                ' Update the BaseThruPut and Base LOS for the current assessment
                Dim o As New clsOptions()
                o.CALNETIX_Option = 0
                o.CALNETIX_Type = .AssessmentType
                o.CALNETIX_Direction = .LinkDirection
                o.CALNETIX_Level = .Level
                o.CALNETIX_Mode = .Mode
                o.CALNETIX_Period = .Period
                Dim BaseAssessment As clsAssessment = Assessment(linkKey, o)
                .BaseThruPut = BaseAssessment.ThruPut
                .BaseLOS = BaseAssessment.OptionLOS
            End If
            ' RP includes the thru-link adjustment, because the last argument is True.
            Dim RP As Integer = GetLinkRP(linkKey, .Level, .Period, .Mode, .LinkDirection, basMain.CurrentOptions, True)
            Dim thisLOS As String = .OptionLOS
            .RelLOS = CurrentOptions.RelLOS(RP, True)
            Dim worstChange As Single
            Dim bestChange As Single
            GetChangeRange(linkKey, a, basMain.CurrentOptions, bestChange, worstChange, False)
            ' If only BaseLOS is filled, the LOS used for OG is derived but not stored, as the
            ' base value minus the change value. Example: BaseLOS C (2) with a change value of 1
            ' gives 1, which GetLOSDesc maps to B.
            If .BaseLOS.Trim() <> "" And .OptionLOS.Trim() = "" Then
                ' Calculate the option LOS
                thisLOS = GetLOSDesc(GetLOSValue(.BaseLOS) - GetChangeValue(a.Level, .LOSChange))
            End If
            ' If both LOS values are filled but no change is entered, the change is derived and
            ' stored. Example: base D (3) and option C (2) give 1, which GetChangeString turns
            ' into the nearest change text.
            If .BaseLOS.Trim() <> "" And .OptionLOS.Trim() <> "" And .LOSChange.Trim() = "" Then
                ' Calculate the change in LOS
                Dim changeValue As Single = Links.GetLOSValue(.BaseLOS) - Links.GetLOSValue(.OptionLOS)
                Dim changeStr As String = Links.GetChangeString(a.Level, changeValue)
                .LOSChange = changeStr
            End If
            ' Only type 0 uses REF, MSF and period weighting. Other types set all three to 1, so
            ' OG is just the LOS factor. REF is computed only above level 1, from BaseThruPut when
            ' ThruPut is blank; at level 1 REF keeps whatever value it already had.
            If .AssessmentType = 0 Then
                If .Level > 1 Then
                    If .ThruPut.Trim() = "" Then
                        .REF = GetREF(.BaseThruPut, .Mode, .Period, basMain.CurrentOptions)
                    Else
                        .REF = GetREF(.ThruPut, .Mode, .Period, basMain.CurrentOptions)
                    End If
                End If
                .MSF = CurrentOptions.MSF(.Mode, True)
                .PeriodWeighting = basMain.Config.PeriodWeighting(.Period)
            Else
                .REF = 1
                .MSF = 1
                .PeriodWeighting = 1
            End If
            .RPF = CurrentOptions.RPF(RP)
            ' Example: a LOS factor of 1.5, REF 2, MSF 1 and weighting 0.5 give an OG of 1.5.
            Dim OG As Single = GetLOSxRPF(thisLOS, RP) * .REF * .MSF * .PeriodWeighting
            Dim worstChange_post As Single
            Dim bestChange_post As Single
            GetChangeRange(linkKey, a, basMain.CurrentOptions, bestChange_post, worstChange_post, True)
            .WorstScore = worstChange
            .BestScore = bestChange
            .OG = OG
            .WorstScore_post = worstChange_post
            .BestScore_post = bestChange_post
        End With
        a = Nothing
    End Sub

    ' Update all assessments
    Public Sub UpdateAllAssessments(Optional ByVal assessType As Integer = -1)
        ' With no argument, both type 0 and type 1 assessments are updated; a value restricts the
        ' update to that type. The RPFs are refreshed first because every UpdateAssessment reads
        ' them.
        Dim updateTypeMin As Integer = 0
        Dim updateTypeMax As Integer = 1
        Cursor.Current = Cursors.WaitCursor
        If assessType <> -1 Then
            updateTypeMin = assessType
            updateTypeMax = assessType
        End If
        ' Update the RPF's first
        CurrentOptions.UpdateRPFs()
        For Each lnk In Links.List
            Dim link As clsLink = lnk
            For Each assesskey In basMain.Links.Item(link.Key).AssessmentList
                Dim a As clsAssessment = assesskey
                For i As Integer = updateTypeMin To updateTypeMax
                    If a.AssessmentType = i Then UpdateAssessment(link.Key, a.Key)
                Next
            Next
            ' After the update, every assessment on an end marked NoAssess is deleted, whatever
            ' its mode.
            For dir As Integer = 0 To 1
                If link.NoAssess(dir) Then
                    RemoveAssessments(link.Key, dir, 6)
                End If
            Next
        Next
        Cursor.Current = Cursors.Default
    End Sub

    ' Update the assessments of a link
    Public Sub UpdateLinkAssessments(ByVal linkKey As String)
        ' Only assessments whose type matches the current view's type are updated.
        For Each assesskey In basMain.Links.Item(linkKey).AssessmentList
            Dim a As clsAssessment = assesskey
            If a.AssessmentType = basMain.CurrentOptions.CALNETIX_Type Then UpdateAssessment(linkKey, a.Key)
        Next
    End Sub

    ' Retrieves an Assessment without cloning, only retrieving
    Public Function Assessment(ByVal linkKey As String, ByVal options As clsOptions) As clsAssessment
        ' Looks up the assessment under the key built from the options. On a miss it returns a
        ' new, unstored object, and for an option above 0 it copies BaseThruPut and BaseLOS from
        ' the option 0 lookup. The recursion goes only one level deep because the clone asks for
        ' option 0. The options are cloned, so the caller's options stay unchanged.
        Dim k As String = GetAssessmentKey(options)
        ' Check if the assessment already exists in the link
        If basMain.Links.Item(linkKey).AssessmentList.Contains(k) Then
            Dim a As clsAssessment = basMain.Links.Item(linkKey).AssessmentList(k)
            Return a
        Else
            ' Create a new assessment object
            Dim a As New clsAssessment()
            If options.CALNETIX_Option > 0 Then
                Dim o As clsOptions = options.Clone()
                o.CALNETIX_Option = 0
                Dim BaseAssessment As clsAssessment = Assessment(linkKey, o)
                a.BaseThruPut = BaseAssessment.ThruPut
                a.BaseLOS = BaseAssessment.OptionLOS
            End If
            Return a
        End If
    End Function

    Public Function GetLinkRP(ByVal LinkKey As String, ByVal level As Integer, ByVal period As Integer, ByVal mode As Integer, ByVal direction As Integer, ByVal options As clsOptions, ByVal checkThruLink As Boolean) As Integer
        ' Outside the listed tools the level is forced to 2, so rules are matched as level 2.
        Select Case options.CurrentTool(True)
            Case Tool.Gaps, Tool.Assessment, Tool.PostAssessment, Tool.TableView, Tool.ThruputView
            Case Else
                level = 2
        End Select
        ' Goes through Config.PriorityRules in order and takes the Priority of the first rule that
        ' matches type, level, mode, route, network, places and period. No match leaves RP at 0. A
        ' value of -1 for route or network, or an empty Places or Periods list, matches anything.
        Dim RP As Integer = 0
        With p_Links(LinkKey)
            For Each rule As clsPriorityRule In basMain.Config.PriorityRules
                If rule.Type = options.CALNETIX_Type Then
                    If rule.Level = level Then
                        If rule.Mode = mode Then 'Note: Mode is Integer value here
                            If rule.PriorityRoute = -1 Or .PriorityRoutes.Contains(rule.PriorityRoute) Then 'Note, k.RouteType is an integer value
                                If rule.PrincipalNetwork = -1 Or .PrincipalNetworks.Contains(rule.PrincipalNetwork) Then
                                    Dim placecondition As Boolean = False
                                    ' A rule's place list matches when it is empty or when it
                                    ' shares at least one place with the link.
                                    If rule.Places.Count = 0 Then placecondition = True
                                    If placecondition = False Then
                                        ' check if matches one of the places on the list of valid places to match
                                        For Each i In rule.Places
                                            If .Places.Contains(i) Then
                                                placecondition = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    If placecondition Then
                                        If rule.Periods.Count = 0 Or rule.Periods.Contains(period) Then
                                            RP = rule.Priority
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' Do we need to look at the linkkey of the current link because both directions,
            ' theoretically can have different RPs
            ' We need to match direction as well
            If checkThruLink And options.CALNETIX_Type = 0 Then
                If Not .IgnoreThruLinkRPF And level > 1 Then
                    If basMain.Config.MODEUseThruLinkRPF(mode) Then   ' For peds, we do not need
                        Dim newRP As Integer
                        Dim newlinkkey As String = GetNextThruLink(LinkKey, level, period, mode, direction, options, newRP)
                        If newlinkkey <> "" Then
                            If newRP < RP And Not newRP = 3 Then
                                'RPF is the lower of the local and thrulink
                                Select Case RP
                                    Case 5 ' Strongly Encourage
                                        RP = 4
                                    Case 4 ' Encourage
                                        RP = 3
                                    Case 3 ' No specific encouragement
                                        RP = 2
                                    Case 2 ' Encourage local access only
                                        ' No change
                                    Case 1 ' Local access only
                                        ' No change
                                    Case 0
                                        ' No change
                                End Select
                            End If
                        End If
                    End If
                End If
            End If
        End With
        Return RP
    End Function

    ' Returns the thruput volume as an integer (the number before the units)
    Public ReadOnly Property ThruPutVolume(ByVal ThruPut As String) As Integer
        Get
            ' Takes the text before the first space and converts it with Val, which reads the
            ' leading number and gives 0 when there is none. Examples: "120 units" gives 120, and
            ' " " gives 0.
            Dim s() As String = ThruPut.Split(" ")
            Return Val(s(0))
        End Get
    End Property

    ''' <summary>
    ''' The centre is the intersection at the chosen end, approachPoint is this link's far end and
    ''' fromPoint is its centre end. For every other link touching the centre, its far end is passed
    ''' with those two points to AngleBetweenLines. Among links with an angle of 45 or less, the
    ''' highest RP, computed without the thru-link check, wins, and the first one wins on ties. If
    ''' no link has an RP above 0, the method returns "" and 0.
    ''' </summary>
    Public Function GetNextThruLink(ByVal thisLinkKey As String, ByVal level As Integer, ByVal period As Integer, ByVal mode As Integer, ByVal direction As Integer, ByVal options As clsOptions, ByRef returnRP As Integer) As String
        ' Get the next thru link
        Dim centreIntersectionKey As String
        Dim approachPoint As Point
        Dim fromPoint As Point
        If direction = 0 Then
            centreIntersectionKey = p_Links(thisLinkKey).Intersection1
            approachPoint = p_Links(thisLinkKey).Location2
            fromPoint = p_Links(thisLinkKey).Location1
        Else
            centreIntersectionKey = p_Links(thisLinkKey).Intersection2
            approachPoint = p_Links(thisLinkKey).Location1
            fromPoint = p_Links(thisLinkKey).Location2
        End If
        Dim maxpriority As Integer = 0
        Dim closestlinkkey As String = ""
        Dim oppositePoint As Point
        For Each l As clsLink In basMain.Links.List
            ' Get the angle formed by the links touching the intersection
            If l.Key <> thisLinkKey Then
                oppositePoint = New Point(0, 0)
                If p_Links(l.Key).Intersection1 = centreIntersectionKey Then oppositePoint = p_Links(l.Key).Location2
                ' A link joined to the centre at both ends takes Location1, because this test runs
                ' last.
                If p_Links(l.Key).Intersection2 = centreIntersectionKey Then oppositePoint = p_Links(l.Key).Location1
                ' The point stays (0,0) when the link does not touch the centre, and the test
                ' requires both coordinates to be non-zero.
                If oppositePoint.X <> 0 And oppositePoint.Y <> 0 Then
                    Dim angleDegree As Integer = Draw.basDraw.AngleBetweenLines(approachPoint, fromPoint, oppositePoint)
                    If angleDegree <= 45 Then
                        ' Get the priority
                        Dim rp As Integer = GetLinkRP(l.Key, level, period, mode, direction, options, False)
                        If rp > maxpriority Then
                            maxpriority = rp
                            closestlinkkey = l.Key
                        End If
                    End If
                End If
            End If
        Next
        returnRP = maxpriority
        Return closestlinkkey
    End Function

    ' Convert the change code to a string description
    Public ReadOnly Property AssessmentDescription(ByVal Level As Integer, ByVal opt As Integer, ByVal worst(,) As Single, ByVal best(,) As Single) As String
        Get
            'Assessment description . . 
            If Level = 1 Then
                ' Level 1 classifies scores 0 to 5 in row opt of the arrays. The first test rounds
                ' with CInt, so a worst score of -0.4 counts as 0 and moves on to the later tests.
                ' Example: worst -2 with best 1 counts as Ny, because 1 is less than 2.
                Dim Py As Integer
                Dim Ny As Integer
                Dim Eq As Integer
                Dim What As Integer
                Dim Ig As Integer

                For i As Integer = 0 To 5

                    If CInt(worst(opt, i)) < 0 And CInt(best(opt, i)) <= 0 Then
                        'Negative
                        What = What + 1
                    ElseIf worst(opt, i) < 0 And best(opt, i) > 0 And best(opt, i) < Math.Abs(worst(opt, i)) Then
                        'negative fit
                        Ny = Ny + 1
                    ElseIf worst(opt, i) <= 0 And best(opt, i) >= 0 And best(opt, i) = Math.Abs(worst(opt, i)) Then
                        'neutral
                        Eq = Eq + 1
                    ElseIf worst(opt, i) <= 0 And best(opt, i) >= 0 And best(opt, i) > Math.Abs(worst(opt, i)) Then
                        'positivefit
                        Py = Py + 1

                    ElseIf worst(opt, i) > 0 And best(opt, i) - worst(opt, i) >= worst(opt, i) Then
                        Ig = Ig + 1
                    Else
                        Ig = Ig + 1
                        'Good fit

                    End If

                Next i
                ' The result is High when nothing counted as negative and at least one score
                ' counted as Ig, and Moderate when Py plus Ig outnumber Ny plus What; otherwise it
                ' is Low. Eq never affects the result.
                If Ny = 0 And What = 0 And Ig > 0 Then
                    Return "High"
                ElseIf Py + Ig > Ny + What Then
                    Return "Moderate"
                Else
                    Return "Low"
                End If
            Else
                ' . . level 2
                If CInt(worst(opt, 6)) < 0 And CInt(best(opt, 6)) <= 0 Then
                    Return "Negative Fit"
                ElseIf CInt(worst(opt, 6)) < 0 And CInt(best(opt, 6)) > 0 And CInt(best(opt, 6)) < Math.Abs(CInt(worst(opt, 6))) Then
                    Return "Negative Fit"
                ElseIf CInt(worst(opt, 6)) <= 0 And CInt(best(opt, 6)) >= 0 And CInt(best(opt, 6)) >= Math.Abs(CInt(worst(opt, 6))) Then
                    Return "Neutral Fit"
                ElseIf CInt(worst(opt, 6)) > 0 And CInt(best(opt, 6)) - CInt(worst(opt, 6)) >= CInt(worst(opt, 6)) Then
                    Return "Positive Fit"
                Else
                    Return "Good Fit"
                End If
            End If
        End Get

    End Property

    ''' <summary>
    ''' Finds the assessment on srcLinkkey that matches all six target values; a level 1 target is
    ''' always period 10, where level 1 keeps its one assessment (CleanUpData). If none exists, it
    ''' clones srcAssessmentKey from the same link, sets the target values, blanks the inputs and
    ''' stores the clone. Inputs are cleared to "" rather than " ". BaseThruPut and the post fields
    ''' are carried over from the source.
    ''' </summary>
    Public Function GetMatchingAssessment(ByVal srcLinkkey As String, ByVal srcAssessmentKey As String, ByVal target_option As Integer, ByVal target_type As Integer, ByVal target_level As Integer, ByVal target_period As Integer, ByVal target_direction As Integer, ByVal target_mode As Integer, ByRef matchingAssessmentKey As String) As clsAssessment
        ' Get a matching assessment between links.  If one does not exist, create a new one.
        If target_level = 1 Then target_period = 10
        For Each el In basMain.Links.Item(srcLinkkey).AssessmentList
            Dim a As clsAssessment = el
            Dim match As Boolean = True
            If a.OptionNum <> target_option Then match = False
            If a.AssessmentType <> target_type Then match = False
            If a.Level <> target_level Then match = False
            If a.Period <> target_period Then match = False
            If a.LinkDirection <> target_direction Then match = False
            If a.Mode <> target_mode Then match = False
            If match Then
                ' Assessment exists that is consistent between links
                matchingAssessmentKey = a.Key
                Return a
            End If
        Next el
        ' The assessment was not found, so we create one
        Dim na As clsAssessment = basMain.Links.Item(srcLinkkey).Assessment(srcAssessmentKey).CloneAssessment()
        ' Set all the options to be consistent
        na.OptionNum = target_option
        na.AssessmentType = target_type
        na.Level = target_level
        na.LinkDirection = target_direction
        na.Mode = target_mode
        na.Period = target_period
        ' Ensure any criteria data relevent to acceptance is wiped out prior to transfer
        na.ThruPut = ""
        na.BaseLOS = ""
        na.OptionLOS = ""
        na.LOS2 = ""
        na.LOSChange = ""
        na.Confidence = ""
        na.CommentsA = ""
        na.CommentsB = ""
        na.CommentsC = ""

        basMain.Links.Item(srcLinkkey).AddAssessment(na)
        matchingAssessmentKey = na.Key
        Return na
    End Function

    ' Get a sorted list of assessments by modechange, nodes, confidence etc.
    ReadOnly Property SortedAssessmentList() As SortedList(Of String, clsAssessment)
        Get
            ' Builds a sort key for each assessment from its level, option description,
            ' intersection position, intersection description, period name, approach and mode,
            ' joined with "|". Comparison is by text, so each part sorts alphabetically within the
            ' parts before it.
            Dim list As New SortedList(Of String, clsAssessment)
            For Each l In basMain.Links.List
                Dim link As clsLink = l
                For Each a In link.AssessmentList
                    Dim assessment As clsAssessment = a
                    ' Add the key
                    Dim thisKey As String = "Level " + assessment.Level.ToString()
                    thisKey += "|" + GetOptionDesc(assessment.OptionNum)
                    Dim interKey As String = basMain.Links.GetIntersection(link.Key, assessment.LinkDirection)
                    ' The position is Y*10000+X padded to 10 digits, so for X below 10000
                    ' intersections sort top to bottom, then left to right. Example: X 250 and Y
                    ' 30 give 300250, written as 0000300250.
                    thisKey += "|" + Right("0000000000" & (Intersections.Item(interKey).Location.Y * 10000 + Intersections.Item(interKey).Location.X).ToString(), 10)
                    thisKey += "|" + basMain.Links.GetIntersectionDescription(link.Key, assessment.LinkDirection)
                    thisKey += "|" + basMain.Config.PeriodList(assessment.Period)
                    thisKey += "|" + basMain.Links.GetApproachDescription(link.Key, assessment.LinkDirection, False)
                    thisKey += "|" + assessment.Mode.ToString()
                    ' A repeated key gets "a" added until it is unique, so two assessments that
                    ' describe the same place and mode are both kept.
                    While list.ContainsKey(thisKey)
                        thisKey += "a"
                    End While
                    list.Add(thisKey, assessment)
                Next
            Next
            Return list
        End Get
    End Property

    ' Get a list of options that are being used
    ReadOnly Property UsedOptions(ByVal level As Integer) As SortedList(Of Integer, Integer)
        Get
            ' Returns each distinct option number above 0 found at the level, used as both key and
            ' value, in ascending order.
            Dim list As New SortedList(Of Integer, Integer)
            For Each l In basMain.Links.List
                Dim link As clsLink = l
                For Each a In link.AssessmentList
                    Dim assessment As clsAssessment = a
                    If assessment.Level = level And assessment.OptionNum > 0 Then
                        Dim optionNum As Integer
                        optionNum = assessment.OptionNum
                        If Not list.ContainsKey(optionNum) Then list.Add(optionNum, assessment.OptionNum)
                    End If
                Next
            Next
            Return list
        End Get
    End Property

    Public Function IsPriorityRouteForMode(ByVal linkKey As String, ByVal mode As Integer) As Boolean
        ' True when any route value on the link maps to the mode through Config.RTMode.
        For Each rp In basMain.Links.Item(linkKey).PriorityRoutes
            ' Check if the rp route type is equal to the current mode    
            If basMain.Config.RTMode(rp) = mode Then Return True
        Next
        Return False
    End Function

    Public Function IsPrincipalNetworkForMode(ByVal linkKey As String, ByVal mode As Integer) As Boolean
        ' Modes that Config.MODEIsPed marks return True without any network being checked.
        If basMain.Config.MODEIsPed(mode) Then Return True
        For Each pn In basMain.Links.Item(linkKey).PrincipalNetworks
            If basMain.Config.PNMode(pn) = mode Then Return True
        Next
        Return False
    End Function

    Public Function GetConfidenceList() As List(Of String)
        ' The single space comes first and stands for no entry. GetClosestConfidence falls back to
        ' it.
        Dim list As New List(Of String)
        list.Add(" ")
        list.Add("H")
        list.Add("M")
        list.Add("L")
        Return list
    End Function

    ' Get the closest confidence description
    Public Function GetClosestConfidence(ByVal confidence As String) As String
        ' An exact match is returned as given. Otherwise the first letter of the upper-cased input
        ' is matched, so "high" gives H and "medium" gives M. Nothing, an empty string, or no
        ' match gives a space.
        Dim list As List(Of String) = GetConfidenceList()
        If list.Contains(confidence) Then Return confidence
        If confidence IsNot Nothing Then
            For Each option1 In list
                If Left(option1, 1) = Left(confidence.ToUpper, 1) Then Return option1
            Next
        End If
        Return " "
    End Function

    Public Function GetChangeList(ByVal level As Integer) As List(Of String)
        ' Both levels start with a blank entry, followed by the level's change texts from Config
        ' in their stored order.
        Dim list As New List(Of String)
        If level = 1 Then
            list.Add(" ")
            For Each c In basMain.Config.ChangeListLevel1
                list.Add(c)
            Next
        Else
            list.Add(" ")
            For Each c In basMain.Config.ChangeListLevel2
                list.Add(c)
            Next
        End If
        Return list
    End Function

    ' Get the closest change description
    Public Function GetClosestChange(ByVal level As Integer, ByVal change As String) As String
        ' An exact match is returned as given. At level 1, the first three letters are compared
        ' without regard to case, so an input shorter than three characters can only match
        ' exactly. At level 2, the input and the list entry must have the same length of 1 to 3,
        ' and the entry is compared as stored with the upper-cased input. With no match the result
        ' is a space.
        Dim list As List(Of String) = Me.GetChangeList(level)
        If list.Contains(change) Then Return change
        If change IsNot Nothing Then
            For Each option1 In list
                If level = 1 Then
                    ' Level 1 criteria checks first 3 letters
                    If change.Length >= 3 And option1.Length >= 3 Then
                        If Left(option1.ToUpper, 3) = Left(change.ToUpper, 3) Then Return option1
                    End If
                Else
                    ' Level 2 criteria checks first letter
                    If change.Length = 1 And option1.Length = 1 Then
                        If Left(option1, 1) = Left(change.ToUpper, 1) Then Return option1
                    End If
                    If change.Length = 2 And option1.Length = 2 Then
                        If Left(option1, 2) = Left(change.ToUpper, 2) Then Return option1
                    End If
                    If change.Length = 3 And option1.Length = 3 Then
                        If Left(option1, 3) = Left(change.ToUpper, 3) Then Return option1
                    End If
                End If
            Next
        End If
        Return " "
    End Function

    Public Function GetThruPutList(ByVal Mode As Integer) As List(Of String)
        ' Below mode 6, the entries step from 0 with the mode's interval while under 25% of the
        ' maximum, at twice the interval under 50%, and at four times the interval after that. The
        ' last entry can pass the maximum. Example: maximum 100 and interval 10 give 0, 10, 20,
        ' 30, 50, 90, 130. Each entry ends with a space and the units, which ThruPutVolume reads
        ' back. Mode 6 and above get only the blank entry.
        Dim list As New List(Of String)
        Dim i As Integer = 0
        list.Add(" ")
        If Mode < 6 Then
            Do
                list.Add(i.ToString() + " " + basMain.Config.ThruPutUnits(Mode))
                If i >= basMain.Config.ThruPutMax(Mode) Then Exit Do
                Dim r As Double = CDbl(i) / CDbl(basMain.Config.ThruPutMax(Mode))
                If r < 0.25 Then
                    i += basMain.Config.ThruPutInterval(Mode)
                ElseIf r < 0.5 Then
                    i += 2 * basMain.Config.ThruPutInterval(Mode)
                Else
                    i += 4 * basMain.Config.ThruPutInterval(Mode)
                End If
            Loop
        End If
        Return list
    End Function

    Public Function GetLOSList(Optional ByVal includeBlank As Boolean = True) As List(Of String)
        ' The grades are listed in the same order as the increasing values of GetLOSValue. The
        ' optional blank entry comes first.
        Dim list As New List(Of String)
        If includeBlank Then list.Add(" ")
        list.Add("A")
        list.Add("A-")
        list.Add("B+")
        list.Add("B")
        list.Add("B-")
        list.Add("C+")
        list.Add("C")
        list.Add("C-")
        list.Add("D+")
        list.Add("D")
        list.Add("D-")
        list.Add("E+")
        list.Add("E")
        list.Add("E-")
        list.Add("F+")
        list.Add("F")
        list.Add("F-")
        Return list
    End Function

    ' Get the numeric value for the los
    Public Function GetLOSValue(ByVal LOS As String) As Single
        ' Grades are spaced a third apart, from A at 0 to F- at 5.33. Any other text, a blank
        ' included, returns 0, the same value as A.
        Select Case LOS
            Case "A"
                Return 0
            Case "A-"
                Return 0.33
            Case "B+"
                Return 0.67
            Case "B"
                Return 1
            Case "B-"
                Return 1.33
            Case "C+"
                Return 1.67
            Case "C"
                Return 2
            Case "C-"
                Return 2.33
            Case "D+"
                Return 2.67
            Case "D"
                Return 3
            Case "D-"
                Return 3.33
            Case "E+"
                Return 3.67
            Case "E"
                Return 4
            Case "E-"
                Return 4.33
            Case "F+"
                Return 4.67
            Case "F"
                Return 5
            Case "F-"
                Return 5.33
            Case Else
                Return 0
        End Select
    End Function

    ' Get a description for the LOS value
    Public Function GetLOSDesc(ByVal LOS As Single) As String
        ' Rounds a value to the nearest grade, with cut-offs between the grade values. Each value
        ' that GetLOSValue returns maps back to the same grade, for example 1.67 to C+. Values of
        ' 0 or below give A, and 5.2 and above give F-. Example: 1.9 gives C+ and 2.1 gives C.
        Select Case LOS
            Case Is <= 0
                Return "A"
            Case Is < 0.5F
                Return "A-"
            Case Is < 0.8F
                Return "B+"
            Case Is < 1.2F
                Return "B"
            Case Is < 1.5F
                Return "B-"
            Case Is < 1.8F
                Return "C+"
            Case Is < 2.2F
                Return "C"
            Case Is < 2.5F
                Return "C-"
            Case Is < 2.8F
                Return "D+"
            Case Is < 3.2F
                Return "D"
            Case Is < 3.5F
                Return "D-"
            Case Is < 3.8F
                Return "E+"
            Case Is < 4.2F
                Return "E"
            Case Is < 4.5F
                Return "E-"
            Case Is < 4.8F
                Return "F+"
            Case Is < 5.2F
                Return "F"
            Case Is < 5.5F
                Return "F-"
            Case Else
                Return "F-"
        End Select
    End Function

    ' Get the closest LOS , for legacy conversion
    Public Function GetClosestLOS(ByVal LOS As String) As String
        ' An exact match is returned as given. A one-letter input matches the one-letter grade, so
        ' "c" gives C. A longer input is compared by its first two upper-cased characters, so "d-"
        ' gives D-. Nothing, or no match, gives a space.
        Dim list As List(Of String) = GetLOSList(True)
        If list.Contains(LOS) Then Return LOS
        If LOS IsNot Nothing Then
            For Each opt As String In list
                If LOS.Length = 1 And opt.Length = 1 Then
                    If Left(opt, 1) = Left(LOS.ToUpper, 1) Then Return opt
                Else
                    If Left(opt, 2) = Left(LOS.ToUpper, 2) Then Return opt
                End If
            Next
        End If
        Return " "
    End Function

    Public Function GetChangeValue(ByVal level As Integer, ByVal change As String) As Single
        ' Level 1 needs an exact text match in the Config list. Level 2 matches on the first
        ' character, and a trailing "-" makes the value negative. Example: if the level 2 entry
        ' starting with M has value 1, then M- gives -1 and M+ gives 1. Other levels and no match
        ' give 0.
        Select Case level
            Case 1
                For i As Integer = 0 To basMain.Config.ChangeListLevel1.Count() - 1
                    If basMain.Config.ChangeListLevel1(i) = change Then
                        Return basMain.Config.ChangeValueLevel1(i)
                    End If
                Next
            Case 2
                For i As Integer = 0 To basMain.Config.ChangeListLevel2.Count() - 1
                    If Left(basMain.Config.ChangeListLevel2(i), 1) = Left(change, 1) Then
                        ' First character converts to relevant change
                        Dim changeValue As Single = basMain.Config.ChangeValueLevel2(i)
                        ' If last character is negative, change is negative
                        If Right(change, 1) = "-" Then changeValue = -changeValue
                        Return changeValue
                    End If
                Next
        End Select
        Return 0
    End Function

    Public Function AssessmentTypeDescription(ByVal type As Integer) As String
        ' Type 1 is Liveability. Every other value reads as Operations, which AssessmentTypeValue
        ' turns back into 0.
        Select Case type
            Case 0
                Return "Operations"
            Case 1
                Return "Liveability"
            Case Else
                Return "Operations"
        End Select
    End Function

    Public Function AssessmentTypeValue(ByVal desc As String) As Integer
        Select Case desc
            Case "Operations"
                Return 0
            Case "Liveability"
                Return 1
            Case Else
                Return 0
        End Select
    End Function

    Public Function PriorityDescription(ByVal rp As Integer) As String
        ' These labels match the RP steps used in GetLinkRP, and PriorityValue reverses them.
        ' Unknown values map to No priority, which is 0.
        Select Case rp
            Case 5
                Return "Strongly Encourage"
            Case 4
                Return "Encourage"
            Case 3
                Return "No specific encouragement"
            Case 2
                Return "Encourage local access only"
            Case 1
                Return "Local access only"
            Case 0
                Return "No priority"
            Case Else
                Return "No priority"
        End Select
    End Function

    Public Function PriorityValue(ByVal desc As String) As Integer
        Select Case desc
            Case "Strongly Encourage"
                Return 5
            Case "Encourage"
                Return 4
            Case "No specific encouragement"
                Return 3
            Case "Encourage local access only"
                Return 2
            Case "Local access only"
                Return 1
            Case "No priority"
                Return 0
            Case Else
                Return 0
        End Select
    End Function

    Public Function GetChangeToolTip(ByVal change As String) As String
        ' Unknown codes are returned unchanged, so the tooltip shows the code itself.
        Select Case change
            Case "H+"
                Return "2 levels of improvement in LOS"
            Case "M+"
                Return "1 level improvement in LOS"
            Case "L+"
                Return "2/3 level improvement in LOS"
            Case "VL+"
                Return "1/3 level improvement in LOS"
            Case "0"
                Return "No change in LOS"
            Case "VL-"
                Return "1/3 level worsening in LOS"
            Case "L-"
                Return "2/3 level worsening in LOS"
            Case "M-"
                Return "1 level worsening in LOS"
            Case "H-"
                Return "2 levels of worsening in LOS"
            Case Else
                Return change
        End Select
    End Function

    Public Function GetConfidenceToolTip(ByVal confidence As String) As String
        ' Unknown codes are returned unchanged.
        Select Case confidence
            Case "H"
                Return "High"
            Case "M"
                Return "Medium"
            Case "L"
                Return "Low"
            Case Else
                Return confidence
        End Select
    End Function

    ' Get the change description
    Public Function GetChangeString(ByVal Level As Integer, ByVal ChangeValue As Single) As String
        ' Rounds to one decimal, then returns the first entry whose half-way point with the next
        ' entry is at or below the value; if none is, the loop leaves i on the last entry.
        ' Example: with values 2, 1, 0, -1, -2, a change of 0.6 passes the half-way point 0.5 and
        ' gives the entry with value 1. At level 2 the negative side uses a strict test, so -0.5
        ' gives the entry with value -1.
        Dim i As Integer = 0
        ChangeValue = Math.Round(ChangeValue, 1)
        Select Case Level
            Case 1
                For i = 0 To basMain.Config.ChangeListLevel1.Count() - 2
                    If ChangeValue >= (basMain.Config.ChangeValueLevel1(i) + basMain.Config.ChangeValueLevel1(i + 1)) / 2 Then Exit For
                Next
                Return basMain.Config.ChangeListLevel1(i)
            Case Else
                For i = 0 To basMain.Config.ChangeListLevel2.Count() - 2
                    If ChangeValue >= 0 Then
                        If ChangeValue >= (basMain.Config.ChangeValueLevel2(i) + basMain.Config.ChangeValueLevel2(i + 1)) / 2 Then Exit For
                    Else
                        If ChangeValue > (basMain.Config.ChangeValueLevel2(i) + basMain.Config.ChangeValueLevel2(i + 1)) / 2 Then Exit For
                    End If
                Next
                Return basMain.Config.ChangeListLevel2(i)
        End Select
    End Function

    ''' <summary>
    ''' Computes the best and worst score of an assessment from its change and confidence.
    ''' forcePostScores reads the post-implementation change, confidence and LOS instead of the
    ''' current ones. The view does not choose them: UpdateAssessment asks for both, and in the
    ''' Post-implementation view the estimate would otherwise be stored as the post scores.
    ''' </summary>
    Public Sub GetChangeRange(ByVal linkkey As String, ByVal assess As clsAssessment, ByVal options As clsOptions, ByRef BestScore As Single, ByRef WorstScore As Single, Optional ByVal forcePostScores As Boolean = False)
        ' Get the change range
        Dim basLOS As String = ""
        Dim thisLOS1 As Single = 1
        Dim thisLOS2 As Single = 1
        Dim thisMSF As Single = 1
        Dim thisThruPutRep As Single = 1
        Dim change As String
        Dim confidence As String
        Dim losPost As String
        ' The post pass reads the post-implementation fields, while the current pass uses
        ' OptionLOS as the option LOS.
        If forcePostScores Then
            change = assess.LOSChange_post
            confidence = assess.Confidence_post
            losPost = assess.LOS_post
        Else
            change = assess.LOSChange
            confidence = assess.Confidence
            losPost = assess.OptionLOS
        End If
        Dim RP As Integer = basMain.Links.GetLinkRP(linkkey, assess.Level, assess.Period, assess.Mode, assess.LinkDirection, options, True)
        Dim RelLOS As String = CurrentOptions.RelLOS(RP, True)

        ' At level 2, type 0 uses MSF, the period weighting held in thisLOS2, the base REF in
        ' thisLOS1, and the REF of the option thruput, which falls back to the base REF when
        ' ThruPut is blank. Other types keep 1 for all of these.
        If assess.Level = 2 Then
            basLOS = assess.BaseLOS
            If assess.AssessmentType = 0 Then
                thisMSF = options.MSF(assess.Mode, True)
                thisLOS2 = basMain.Config.PeriodWeighting(assess.Period)
                thisLOS1 = GetREF(assess.BaseThruPut, assess.Mode, assess.Period, options)
                If assess.ThruPut.Trim() = "" Then
                    thisThruPutRep = thisLOS1
                Else
                    thisThruPutRep = GetREF(assess.ThruPut, assess.Mode, assess.Period, options)
                End If
            End If
            ' When a change is entered, a missing LOS on one side is derived from the other. If
            ' both are missing, the base becomes C and the option is C minus the change. Example:
            ' a blank base with option D (3) and a change value of 1 gives a base of
            ' GetLOSDesc(4), which is E.
            If change.Trim() <> "" Then
                If basLOS.Trim() = "" And losPost.Trim() <> "" Then basLOS = basMain.Links.GetLOSDesc(basMain.Links.GetLOSValue(losPost) + GetChangeValue(assess.Level, change))
                If basLOS.Trim() <> "" And losPost.Trim() = "" Then losPost = basMain.Links.GetLOSDesc(basMain.Links.GetLOSValue(basLOS) - GetChangeValue(assess.Level, change))
                If basLOS.Trim() = "" And losPost.Trim() = "" Then
                    basLOS = "C"
                    losPost = basMain.Links.GetLOSDesc(basMain.Links.GetLOSValue(basLOS) - GetChangeValue(assess.Level, change))
                End If
            End If
        End If

        WorstScore = 0
        BestScore = 0
        ' Level 1: the confidence value is subtracted for the worst change and added for the best,
        ' the range is limited, and both are scaled by the RPF. Example: change 2, confidence
        ' value 1 and RPF 0.5 give a worst of 0.5 and a best of 1.5. A confidence not in the list
        ' gives a worst equal to the best.
        If assess.Level = 1 Then
            Dim thischange As Single = GetChangeValue(assess.Level, change)
            Dim worstChange As Single = thischange
            Dim bestChange As Single = thischange
            For j As Integer = 0 To basMain.Config.ConfidenceList.Count - 1
                If basMain.Config.ConfidenceList(j) = confidence Then
                    worstChange = thischange - basMain.Config.ConfidenceValueLevel1(j)
                    bestChange = thischange + basMain.Config.ConfidenceValueLevel1(j)
                End If
            Next j
            ' Limit the change range
            LimitChangeRange(worstChange, bestChange)
            Dim thisRPF As Single = CurrentOptions.RPF(RP)
            WorstScore += worstChange * thisRPF
            BestScore += bestChange * thisRPF
        Else
            ' If the is no held or observed LOS, we cannot calculate change
            If losPost.Trim() <> "" Then
                Dim h As Single
                Dim g As Single
                g = GetLOSValue(losPost)
                h = GetLOSValue(basLOS)

                Dim oChange As Single
                Dim oChange_post As Single
                Dim oG As Single
                Dim oG_post As Single
                Dim bG As Single

                ' Initalize with worst and best change values
                oChange = GetLOSValue(losPost)
                oChange_post = GetLOSValue(losPost)
                Dim bts As String = basMain.Links.GetLOSDesc(oChange_post)
                Dim wts As String = basMain.Links.GetLOSDesc(oChange)
                For j As Integer = 0 To basMain.Config.ConfidenceList.Count - 1
                    If basMain.Config.ConfidenceList(j) = confidence Then
                        oChange = GetLOSValue(losPost) + basMain.Config.ConfidenceValueLevel2(j)
                        oChange_post = GetLOSValue(losPost) - basMain.Config.ConfidenceValueLevel2(j)

                        ' Example: base C (2), option D (3) and a confidence value of 1 give a
                        ' worse value of 4 (E) and a better value of 2 (C), which stays because it
                        ' equals the base.
                        If GetLOSValue(losPost) > h Then
                            ' Set the worse possible change to 0 if the losScore change is less than no change (0)
                            If oChange_post - h < 0 Then oChange_post = h
                        ElseIf h > GetLOSValue(losPost) Then
                            If oChange - h > 0 Then oChange = h
                        End If
                        bts = basMain.Links.GetLOSDesc(oChange_post)
                        wts = basMain.Links.GetLOSDesc(oChange)
                        Exit For
                    End If
                Next j

                ' Each score is the base factor minus an option factor, so an option LOS lower
                ' than the base gives a positive score. With no matching confidence, both option
                ' factors use the option LOS grade.
                bG = GetLOSxRPF(basLOS, RP) * thisThruPutRep * thisMSF * thisLOS2
                oG_post = GetLOSxRPF(bts, RP) * thisThruPutRep * thisMSF * thisLOS2
                oG = GetLOSxRPF(wts, RP) * thisThruPutRep * thisMSF * thisLOS2
                BestScore += (bG - oG_post)
                WorstScore += (bG - oG)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Example: worst -0.5 with best 2 sets the worst to 0. Worst -1 with best 1 is left alone,
    ''' because the sizes are equal after rounding to five places.
    ''' </summary>
    Public Sub LimitChangeRange(ByRef Worst As Single, ByRef Best As Single)
        ' Fix problems where the change range spans zero:
        ' if the worst and best values differ in size and sign, the smaller one is set to zero
        If Math.Abs(Math.Round(Worst, 5)) <> Math.Round(Best, 5) And Worst * Best < 0 Then
            If Math.Abs(Worst) < Math.Abs(Best) Then
                Worst = 0
            Else
                Best = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Divides the mode's volume times its occupancy and cost for the period by the configured base
    ''' volume times occupancy and cost. Example: 200 with occupancy 1.5 and cost 2 gives 600;
    ''' against a base of 100 × 1 × 2 = 200 the result is 3. A blank ThruPut gives 0, and the result
    ''' is 1 when REF is switched off.
    ''' </summary>
    Public Function GetREF(ByVal ThruPut As String, ByVal mode As Integer, ByVal period As Integer, ByVal options As clsOptions) As Single
        ' Checks for no REF, and exit if not needed
        If Not options.CALNETIX_IncludeREF(True) Then Return 1
        Dim volume As Integer
        Dim modeCost As Single
        Dim modeOccupancy As Single
        Dim baseThruput As Single
        Dim thruMode As Single
        volume = basMain.Links.ThruPutVolume(ThruPut)
        modeCost = basMain.Config.ModeCost(period)(mode)
        modeOccupancy = basMain.Config.ModeOccupancy(period)(mode)
        baseThruput = basMain.Config.BaseVolume * basMain.Config.BaseOccupancy * basMain.Config.BaseCost
        thruMode = volume * modeOccupancy * modeCost
        Return thruMode / baseThruput
    End Function

    ''' <summary>
    ''' Compares the LOS with the relevant LOS of the rp. A LOS above it gives 1 plus the excess
    ''' times the RPF; for example, relevant C (2), E (4) and RPF 0.5 give 2. Grade A gives 0.
    ''' Otherwise the result is LOS divided by the relevant value, so B against C gives 0.5, or 0
    ''' when the RPF is 0. The division is reached only when the LOS is above 0 and at or below the
    ''' relevant value, so the divisor is never 0. An empty string returns the RPF alone.
    ''' </summary>
    Public Function GetLOSxRPF(ByVal los As String, ByVal rp As Integer) As Single
        If los = "" Then
            ' Use the default RPF for the rp 
            Return CurrentOptions.RPF(rp)
        Else
            Dim sLOS As Single
            sLOS = Links.GetLOSValue(CurrentOptions.RelLOS(rp, False))
            Dim thisLOS As Single
            thisLOS = Links.GetLOSValue(los)
            If thisLOS > sLOS Then
                'If the LOS is worse than the relevant LOS (LOSr), the difference is scaled by the RPF
                Return 1 + (thisLOS - sLOS) * CurrentOptions.RPF(rp)
            ElseIf thisLOS = 0 Then
                Return 0
            Else
                If CurrentOptions.RPF(rp) = 0 Then Return 0
                Return thisLOS / sLOS
            End If
        End If
    End Function

    ''' <summary>
    ''' Sums GetTotalScore over every link with an end at the intersection. It uses direction 0
    ''' where the intersection is the link's Intersection1 and 1 where it is Intersection2,
    ''' overwriting options.CALNETIX_Direction for each link. Returns True when any link had a matching
    ''' assessment.
    ''' </summary>
    Public Function GetTotalScoreSummedAtIntersection(ByVal interKey As String, ByVal options As clsOptions, ByRef WorstScore As Single, ByRef BestScore As Single, ByRef OG As Single) As Boolean
        ' Obtains the total score for an intersection by summing all the links
        Dim success As Boolean = False
        Dim wScore As Single = 0
        Dim bScore As Single = 0
        Dim oG1 As Single = 0
        WorstScore = 0
        BestScore = 0
        OG = 0
        For Each l In basMain.Links.List
            Dim lnk As clsLink = l
            Dim dir As Integer = -1
            If lnk.Intersection1 = interKey Then dir = 0
            If lnk.Intersection2 = interKey Then dir = 1
            ' options.CALNETIX_Direction is written for every link, so afterwards it holds
            ' whatever the last link in the list set: -1 if that link did not touch the
            ' intersection.
            options.CALNETIX_Direction = dir
            If dir <> -1 Then
                options.CALNETIX_Direction = dir
                Dim result As Boolean = GetTotalScore(lnk.Key, options, wScore, bScore, oG1)
                If result Then success = True
                ' Scores are added only for links touching the intersection, and success stays
                ' False when none of them has a matching assessment.
                WorstScore += wScore
                BestScore += bScore
                OG += oG1
            End If
        Next
        Return success
    End Function

    ''' <summary>
    ''' A blank linkKey means every link in both directions. When scanning all links, or when the
    ''' period is 10 or the mode is 6 (both act as "any"), every assessment is filtered; otherwise a
    ''' single key lookup is used. For each match, the mode and period (and, for all links, the
    ''' direction) in options are set to the assessment's so that Assessment finds it, then its
    ''' scores are added. The period is restored after each assessment and the mode at the end, but
    ''' a direction changed during an all-links scan is not restored.
    ''' </summary>
    Public Function GetTotalScore(ByVal linkKey As String, ByVal options As clsOptions, ByRef WorstScore As Single, ByRef BestScore As Single, ByRef OG As Single) As Boolean
        Dim success As Boolean = False
        WorstScore = 0
        BestScore = 0
        OG = 0
        Dim lstLinks As New ArrayList
        If linkKey = "" Then
            For Each l In basMain.Links.List
                Dim lnk As clsLink = l
                lstLinks.Add(lnk.Key)
            Next
        Else
            lstLinks.Add(linkKey)
        End If
        Dim currentMode As Integer = options.CALNETIX_Mode
        Dim currentPeriod As Integer = options.CALNETIX_Period
        Dim periodCondition As Boolean = False
        If linkKey = "" Or options.CALNETIX_Period = 10 Or currentMode = 6 Then periodCondition = True
        For Each s In lstLinks
            Dim s1 As String = s
            ' Get the key
            Dim lstAssess As New ArrayList
            If periodCondition = True Then
                ' Search through all assessments
                For Each a In basMain.Links.Item(s1).AssessmentList
                    ' Match the assessment to the options
                    Dim assess As clsAssessment = a
                    If assess.AssessmentType = options.CALNETIX_Type Then
                        If (assess.LinkDirection = options.CALNETIX_Direction Or linkKey = "") And assess.Level = options.CALNETIX_Level And (assess.Period = options.CALNETIX_Period Or options.CALNETIX_Period = 10) And assess.OptionNum = options.CALNETIX_Option Then
                            If assess.Mode = currentMode Or currentMode = 6 Then lstAssess.Add(a)
                        End If
                    End If
                    assess = Nothing
                Next
            Else
                ' Add a specific mode and period
                Dim s2 As String = basMain.Links.GetAssessmentKey(s1, options)
                If s2 <> "" Then lstAssess.Add(basMain.Links.Item(s1).AssessmentList(s2))
            End If
            For Each a1 As clsAssessment In lstAssess
                Dim a As clsAssessment = a1
                success = True
                If linkKey = "" Then options.CALNETIX_Direction = a.LinkDirection
                options.CALNETIX_Mode = a.Mode
                options.CALNETIX_Period = a.Period
                Dim m As clsAssessment = basMain.Links.Assessment(s1, options)
                ' The post-assessment tool adds the post scores and no OG. Every other tool adds
                ' the current scores and OG.
                If options.CurrentTool(True) = Tool.PostAssessment Then
                    BestScore += m.BestScore_post
                    WorstScore += m.WorstScore_post
                Else
                    BestScore += m.BestScore
                    WorstScore += m.WorstScore
                    OG += m.OG
                End If
                a = Nothing
                options.CALNETIX_Period = currentPeriod
            Next a1
        Next s
        ' Restore the mode
        options.CALNETIX_Mode = currentMode

        Return success
    End Function

    ''' <summary>
    ''' Adds ThruPut volume times the occupancy for each matching assessment. For an option above 0
    ''' it adds the difference from BaseThruPut instead. Example: 100 against a base of 80, with
    ''' occupancy 1.2, gives 120 - 96 = 24. Each product is rounded to Integer before it is added. A
    ''' blank linkKey covers all links and both directions; period 10 and mode 6 match any period or
    ''' mode.
    ''' </summary>
    Public Function GetPersonThruput(ByVal linkKey As String, ByVal options As clsOptions) As Integer
        Dim thisPersonThroughput As Integer = 0
        Dim lstLinks As New ArrayList
        If linkKey = "" Then
            For Each l In basMain.Links.List
                Dim lnk As clsLink = l
                lstLinks.Add(lnk.Key)
            Next
        Else
            lstLinks.Add(linkKey)
        End If
        Dim currentPeriod As Integer = options.CALNETIX_Period
        Dim currentMode As Integer = options.CALNETIX_Mode
        For Each s In lstLinks
            Dim s1 As String = s
            ' Get the key
            Dim lstAssess As New ArrayList()
            ' Search through all assessments
            For Each a In basMain.Links.Item(s1).AssessmentList
                ' Match the assessment to the options
                Dim assess As clsAssessment = a
                Dim includeAssess As Boolean = True
                If assess.LinkDirection <> options.CALNETIX_Direction And linkKey <> "" Then includeAssess = False
                If assess.Level <> options.CALNETIX_Level Then includeAssess = False
                If assess.Period <> options.CALNETIX_Period And options.CALNETIX_Period <> 10 Then includeAssess = False
                If assess.Mode <> options.CALNETIX_Mode And options.CALNETIX_Mode <> 6 Then includeAssess = False
                If assess.OptionNum <> options.CALNETIX_Option Then includeAssess = False
                If assess.AssessmentType <> options.CALNETIX_Type Then includeAssess = False
                If includeAssess Then lstAssess.Add(a)
                assess = Nothing
            Next
            For Each a In lstAssess
                Dim assess As clsAssessment = a
                ' Based on the volume
                If linkKey = "" Then options.CALNETIX_Direction = assess.LinkDirection
                options.CALNETIX_Mode = assess.Mode
                options.CALNETIX_Period = assess.Period
                Dim modeOccupancy As Single = basMain.Config.ModeOccupancy(assess.Period)(assess.Mode)
                Dim thisAssessment As clsAssessment = Links.Assessment(s1, options)
                Dim thruputthiscase As Integer = Links.ThruPutVolume(thisAssessment.ThruPut) * modeOccupancy
                Dim thruputbasecase As Integer = Links.ThruPutVolume(thisAssessment.BaseThruPut) * modeOccupancy
                If options.CALNETIX_Option = 0 Then
                    thisPersonThroughput += thruputthiscase
                Else
                    thisPersonThroughput += (thruputthiscase - thruputbasecase)
                End If
                assess = Nothing
                ' Restore the period and the mode, which the next link's filter reads
                options.CALNETIX_Period = currentPeriod
                options.CALNETIX_Mode = currentMode
            Next
        Next
        Return thisPersonThroughput
    End Function

End Class
