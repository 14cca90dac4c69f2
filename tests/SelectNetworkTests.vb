Imports System.Reflection
Imports CALNETIX

''' <summary>
''' New Network: the whole-network CSV beside the exe read into links and intersections, a region
''' chosen and imported as a new project.
''' </summary>
Public Class SelectNetworkTests

    ''' <summary>
    ''' The whole-network CSV and the .calnetix project built from it both sit in the application's
    ''' own folder. Every test in this class therefore writes and removes them there, not in the
    ''' work folder the other test classes use.
    ''' </summary>
    Private Shared ReadOnly ExeFolder As String = CALNETIX.My.MyProject.Application.Info.DirectoryPath
    ''' <summary>
    ''' The header holds the ID, road name and end-point columns, plus an LGA region column and AM
    ''' thruput and LOS columns. The first two tests build their rows under it; the others write
    ''' their own header to leave columns out or add them.
    ''' </summary>
    Private Const Header As String = "CALNETIX_ID,ROAD_NAME,START_X,START_Y,END_X,END_Y,LGA,AM_THRU,AM_LOS"

    ''' <summary>
    ''' Writes NFAnetwork.csv beside the exe, runs steps on the UI thread, then removes the CSV and
    ''' the NFAnetwork.calnetix made from it.
    ''' </summary>
    Private Shared Sub WithNetworkCsv(ByVal lines As String, ByVal steps As Action)
        ' Callers join rows with "|", and each "|" becomes a CRLF here. A trailing "|" therefore
        ' ends the last row with a line break.
        File.WriteAllText(Path.Combine(ExeFolder, "NFAnetwork.csv"), lines.Replace("|", vbCrLf))
        Try
            App.Run(steps)
        Finally
            ' The deletes sit in Finally, so a failed assertion still leaves no CSV behind for the
            ' next test. File.Delete does not throw for a missing file, which matters when no
            ' .calnetix was ever made, as in the missing-field test.
            File.Delete(Path.Combine(ExeFolder, "NFAnetwork.csv"))
            File.Delete(Path.Combine(ExeFolder, "NFAnetwork.calnetix"))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the CSV as the dialog does when it opens, after its ClearAll, with the Import keys
    ''' changed by setKeys; returns the (unshown) dialog.
    ''' </summary>
    Private Shared Function ReadCsv(ByVal setKeys As Action) As frmSelectNetwork
        ' The clear comes first and the key changes second, so the changed keys are in place when
        ' the CSV is read.
        basMain.ClearAll()
        If setKeys IsNot Nothing Then setKeys()
        Dim dialog As New frmSelectNetwork
        ' CreateWholeNetworkFile is a non-public instance method, so it is reached by reflection
        ' on a dialog that is never shown. Any exception it throws arrives wrapped in a
        ' TargetInvocationException. The caller owns the returned dialog and must dispose it.
        GetType(frmSelectNetwork).GetMethod("CreateWholeNetworkFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog, Nothing)
        Return dialog
    End Function

    <Fact>
    Public Sub NewNetworkImportsTheChosenRegionWithItsThruputAndLOS()
        ' Rows 1 and 2 are the same West segment of High St, row 2 running back from X 1200 to
        ' 1000. Row 3 lies far east, at X 9000.
        WithNetworkCsv(Header & "|1,High St,1000,1000,1200,1000,West,900,C|2,High St,1200,1000,1000,1000,West,400,E|3,Far Rd,9000,1000,9200,1000,East,700,B|",
                       Sub()
                           basMain.ClearAll()
                           Dim regions As String() = Nothing
                           ' The handler is registered before the toolbar click that opens the
                           ' dialog. It records the region list, chooses West and presses Import
                           ' from inside the dialog.
                           App.WhenDialogOpens("frmSelectNetwork", Sub(f)
                                                                       Dim dialog = DirectCast(f, frmSelectNetwork)
                                                                       regions = dialog.tlscboRegion1Zoom.Items.Cast(Of String)().ToArray()
                                                                       dialog.tlscboRegion1Zoom.SelectedItem = "West"
                                                                       dialog.Import_Button.PerformClick()
                                                                   End Sub)
                           App.Main.tlsBtnNewSelect.PerformClick()
                           ' The regions come back sorted, with East before West, although the CSV
                           ' lists West first.
                           Assert.Equal({"East", "West"}, regions)
                           ' Far Rd lies outside the view of the chosen region.
                           Assert.Equal({"1"}, basMain.Links.List.Select(Function(l) l.Key))
                           ' Rows 1 and 2 share both end points, so they make one link with two
                           ' intersections, at X 1000 and X 1200.
                           Assert.Equal(2, basMain.Intersections.List.Count)
                           ' The two keys differ only in their first field. Row 1, read from start
                           ' to end (900, C), is stored under 1; the reversed row 2 (400, E) is
                           ' stored under 0. The bare CSV number 900 comes back as "900 veh/h".
                           Dim forward = basMain.Links.Item("1").Assessment("1|0|0|0|0|2")
                           Dim back = basMain.Links.Item("1").Assessment("0|0|0|0|0|2")
                           Assert.Equal({"900 veh/h", "C", "400 veh/h", "E"}, {forward.ThruPut, forward.OptionLOS, back.ThruPut, back.OptionLOS})
                       End Sub)
    End Sub

    <Fact>
    Public Sub EndsWithinTheMinimumDistanceMergeAndOppositeCarriagewaysMakeOneLink()
        ' Minimum distance 100 and Y flipped (the defaults file). Row 2 runs back along row 1 with
        ' ends 10 m off; row 3 is shorter than the minimum distance.
        WithNetworkCsv(Header & "|1,Smith St,1000,1000,1000,1300,West,,C|2,Smith St,1010,1290,990,1010,West,,E|3,Stub,1300,1300,1320,1310,West,,A|",
                       Sub()
                           ' Default keys are used. The dialog is disposed at once because only
                           ' basMain's links and intersections are checked.
                           ReadCsv(Nothing).Dispose()
                           Assert.Equal({"1"}, basMain.Links.List.Select(Function(l) l.Key))
                           ' The flipped Y turns CSV Y 1000 and 1300 into -1000 and -1300. Row 2's
                           ' ends (1010,1290) and (990,1010) are each about 14 from row 1's ends,
                           ' well within 100. The stub runs (20,10), about 22, so it adds neither
                           ' a link nor an intersection.
                           Assert.Equal({New Point(1000, -1000), New Point(1000, -1300)}, basMain.Intersections.List.Select(Function(i) i.Location))
                           ' Row 1 arrives at Intersection2 (direction 1), row 2 at Intersection1.
                           Dim lnk As clsLink = basMain.Links.Item("1")
                           ' Row 1's LOS "C" lands on the forward key and row 2's "E" on the
                           ' reverse key of the one link.
                           Assert.Equal({"C", "E"}, {lnk.Assessment("1|0|0|0|0|2").OptionLOS, lnk.Assessment("0|0|0|0|0|2").OptionLOS})
                       End Sub)
    End Sub

    <Fact>
    Public Sub AttributesAreSetWhereTheirFieldHoldsTheMatchText()
        ' This header has no LGA or AM columns, yet both rows are still read. Row 1 holds "yes" in
        ' lower case, while the match text is "Yes".
        WithNetworkCsv("CALNETIX_ID,ROAD_NAME,START_X,START_Y,END_X,END_Y,PFN,HIER,CENTRE,SKIP|1,A Rd,0,0,200,0,yes,Traffic,SSC,|2,B Rd,0,0,0,200,No,Local,,Y|",
                       Sub()
                           ReadCsv(Sub()
                                       ' Each attribute array is indexed here, and that index is
                                       ' what the link receives: PN index 1, RT index 2 and Place
                                       ' index 3 give a's lists {1}, {2} and {3}. "yes" matching
                                       ' "Yes" shows the match ignores case.
                                       basMain.Config.ImportPNFieldNames(1) = "PFN"
                                       basMain.Config.ImportPNMatchText(1) = "Yes"
                                       basMain.Config.ImportRTFieldNames(2) = "HIER"
                                       basMain.Config.ImportRTMatchText(2) = "Traffic"
                                       basMain.Config.ImportPlaceFieldNames(3) = "CENTRE"
                                       basMain.Config.ImportPlaceMatchText(3) = "SSC"
                                       ' SKIP is blank on row 1 and "Y" on row 2. Only b's second
                                       ' NoAssess entry ends up True.
                                       basMain.Config.ImportNoAssessFieldName = "SKIP"
                                   End Sub).Dispose()
                           Dim a As clsLink = basMain.Links.Item("1")
                           Dim b As clsLink = basMain.Links.Item("2")
                           Assert.Equal({1, 2, 3}, {a.PrincipalNetworks.Single(), a.PriorityRoutes.Single(), a.Places.Single()})
                           ' Row 2's "No", "Local" and blank CENTRE match none of the texts, so it
                           ' gets no attributes at all.
                           Assert.Equal(0, b.PrincipalNetworks.Count + b.PriorityRoutes.Count + b.Places.Count)
                           Assert.Equal({False, False, False, True}, {a.NoAssess(0), a.NoAssess(1), b.NoAssess(0), b.NoAssess(1)})
                       End Sub)
    End Sub

    <Fact>
    Public Sub RegionsListTheirCutNamesAndZoomToAllTheirLinks()
        WithNetworkCsv("CALNETIX_ID,ROAD_NAME,START_X,START_Y,END_X,END_Y,LGA,WARD|1,A Rd,0,0,200,0,Yarra Ranges,North|2,B Rd,5000,0,5200,0,Melbourne,North|3,C Rd,200,0,400,0,Yarra Ranges,South|",
                       Sub()
                           Dim dialog = ReadCsv(Sub()
                                                    ' A field length of 5 cuts each region name to five
                                                    ' characters, so "Yarra Ranges" becomes "Yarra" and
                                                    ' "Melbourne" becomes "Melbo". The list is then
                                                    ' sorted.
                                                    basMain.Config.ImportRegion1FieldLength = 5
                                                    basMain.Config.ImportRegion2FieldName = "WARD"
                                                End Sub)
                           Assert.Equal({"Melbo", "Yarra"}, dialog.tlscboRegion1Zoom.Items.Cast(Of String)())
                           Assert.Equal({"North", "South"}, dialog.tlscboRegion2Zoom.Items.Cast(Of String)())
                           dialog.tlscboRegion1Zoom.SelectedItem = "Yarra"
                           ' LinkOnScreen with equal start and end tests a single point. With
                           ' Yarra chosen, the view spans links 1 and 3 (X 0 to 400): X 300 is on
                           ' screen and X 5100 is not.
                           Assert.Equal({True, False}, {dialog.LinkOnScreen(300, 0, 300, 0), dialog.LinkOnScreen(5100, 0, 5100, 0)})
                           ' After North is chosen in the second list, the view follows North's
                           ' links 1 and 2, which span X 0 to 5200. Both ends of that span are
                           ' then on screen.
                           dialog.tlscboRegion2Zoom.SelectedItem = "North"
                           Assert.Equal({True, True}, {dialog.LinkOnScreen(0, 0, 0, 0), dialog.LinkOnScreen(5200, 0, 5200, 0)})
                           dialog.Dispose()
                       End Sub)
    End Sub

    <Fact>
    Public Sub CsvWithoutARequiredFieldIsReportedAndNothingIsRead()
        ' The header stops at END_X, so END_Y is absent.
        WithNetworkCsv("CALNETIX_ID,ROAD_NAME,START_X,START_Y,END_X|1,A Rd,0,0,200|",
                       Sub()
                           basMain.ClearAll()
                           Dim message As String = Nothing
                           ' The message text is read by reflection from the box's non-public
                           ' msgbox_text field. Its first button is then pressed to close it.
                           App.WhenDialogOpens("", Sub(box)
                                                       message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                                       box.Controls.OfType(Of Button)().First().PerformClick()
                                                   End Sub)
                           App.Main.tlsBtnNewSelect.PerformClick()
                           Assert.Equal("Field name: END_Y not found in NFAnetwork.csv", message)
                           ' No link is read, and the check below shows that no .calnetix project
                           ' was written either.
                           Assert.Equal(0, basMain.Links.List.Count)
                           Assert.False(File.Exists(Path.Combine(ExeFolder, "NFAnetwork.calnetix")))
                       End Sub)
    End Sub
End Class
