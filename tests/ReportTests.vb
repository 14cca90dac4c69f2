Imports System.Net
Imports System.Text.RegularExpressions
Imports CALNETIX

''' <summary>The Word report (toolbar Create MS Word Report), saved by the Word stand-in as HTML.</summary>
Public Class ReportTests

    ''' <summary>
    ''' Runs steps on the small network with two options assessed on one link at level 1 (period 10, as
    ''' level 1 keeps) and level 2 (AM Peak, on a base case with thruput; Inter Peak with no change),
    ''' Bus lanes faring worse than Widening, with comments and project texts, saved as report.calnetix
    ''' (so the reports are report_n.docx). NFAconfig.txt has no priority rules, and a link without a
    ''' priority scores 0, so one rule per level gives the link priority 3 while the steps run. The main
    ''' window is set back to level 1 and the Modify view afterwards.
    ''' </summary>
    Private Shared Sub WithProject(ByVal steps As Action)
        App.Run(Sub()
                    StartupTests.MakeSmallNetwork()
                    With basMain.Project
                        .Options(1) = "Bus lanes"
                        .Options(2) = "Widening"
                        .MapRef = "Map 7 C2"
                        .LGA = "Riverton"
                        .ProposedWorks = "Bus lanes or a wider High St"
                        .Assumptions = "Traffic grows 2% a year"
                        .Conclusions = "Widening fits the network best"
                        .Assessor = "Ann Lee"
                        .WorkshopLocation = "Town Hall"
                    End With
                    Dim rules As New List(Of clsPriorityRule) From {New clsPriorityRule With {.Level = 1, .Priority = 3}, New clsPriorityRule With {.Level = 2, .Priority = 3}}
                    basMain.Config.PriorityRules.AddRange(rules)
                    Try
                        Dim link As String = basMain.Links.List.Item(0).Key
                        Assess(link, 1, 1, 10, 0, "Negative", "Buses slowed")
                        Assess(link, 2, 1, 10, 0, "Positive", "More room")
                        Assess(link, 2, 1, 10, 2, " ", "Bus stop stays")
                        Assess(link, 0, 2, 0, 0, " ", "")
                        Assess(link, 1, 2, 0, 0, "L-", "Queues at the lights")
                        Assess(link, 2, 2, 0, 0, "M+", "Two lanes each way")
                        Assess(link, 2, 2, 1, 0, " ", "Quiet at noon")
                        basMain.SaveFile(False, Path.Combine(App.WorkFolder, "report.calnetix"))
                        steps()
                    Finally
                        For Each rule As clsPriorityRule In rules
                            basMain.Config.PriorityRules.Remove(rule)
                        Next
                        App.Main.tlsbtnLevel1.PerformClick()
                        App.Main.tlsbtnModify.PerformClick()
                    End Try
                End Sub)
    End Sub

    ''' <summary>An assessment added and scored as the assessment grid adds one (frmMain dgvEdit).</summary>
    Private Shared Sub Assess(ByVal link As String, ByVal opt As Integer, ByVal level As Integer, ByVal period As Integer, ByVal mode As Integer, ByVal change As String, ByVal comment As String)
        Dim a As New clsAssessment
        a.LinkDirection = 0
        a.Level = level
        a.Period = period
        a.OptionNum = opt
        a.Mode = mode
        If level = 2 Then a.ThruPut = "1000"
        basMain.Links.Item(link).AddAssessment(a)
        a.LOSChange = change
        a.Confidence = "H"
        a.CommentsA = comment
        basMain.Links.UpdateAssessment(link, a.Key)
    End Sub

    ''' <summary>
    ''' Opens the report dialog from the toolbar, lets choose set its boxes, clicks Create and answers the
    ''' closing message (Mono's message box is a form with no name, its text in a private field); returns
    ''' the text of the saved report, one line a paragraph, and the message.
    ''' </summary>
    Private Shared Function MakeReport(ByVal report As String, ByVal choose As Action(Of Form), ByRef message As String) As String
        Dim shown As String = Nothing
        App.WhenDialogOpens("frmReport", Sub(dialog)
                                             choose(dialog)
                                             App.WhenDialogOpens("", Sub(box)
                                                                     shown = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                                                     box.Controls.OfType(Of Button)().First().PerformClick()
                                                                 End Sub)
                                             App.Find(Of Button)(dialog, "btnCreate").PerformClick()
                                         End Sub)
        App.Main.tlsbtnReport.PerformClick()
        message = shown
        Dim html As String = File.ReadAllText(Path.Combine(App.WorkFolder, report))
        html = html.Substring(html.IndexOf("<body"))
        Return WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(html, "</(p|div|h\d)>\n", vbLf), "<[^>]*>", "")).Trim()
    End Function

    <Fact>
    Public Sub LevelTwoReportIsSavedUnderTheNextNumberWithEverySection()
        WithProject(Sub()
                        File.WriteAllText(Path.Combine(App.WorkFolder, "report_1.docx"), "")
                        App.Main.tlsbtnLevel2.PerformClick()
                        Dim message As String = Nothing
                        Dim text As String = MakeReport("report_2.docx", Sub(dialog) App.Find(Of CheckBox)(dialog, "chbOperatingGapMap").Checked = True, message)
                        Assert.Equal("Report file " & App.WorkFolder & "\report_2.docx created", message)
                        Assert.StartsWith("Operations Level 2 Network Fit Assessment Report using SmartRoads CALNETIX v6.2.6 for report" & vbLf, text)
                        Assert.Contains("1. Proposed Works" & vbLf & "Map Reference: Map 7 C2" & vbTab & "Council: Riverton" & vbLf & "Bus lanes or a wider High St" & vbLf, text)
                        Assert.Contains("at Level 2 for All Periods, AM Peak, Inter Peak, using", text)
                        Assert.Contains("with input from: Ann Lee", text)
                        Assert.Contains("The best fit option is Option  2 - Widening. This option has a ", text)
                        Assert.Contains("3. Assumptions" & vbLf & "Traffic grows 2% a year" & vbLf & "4. Conclusions" & vbLf & "Widening fits the network best", text)
                        For Each title As String In {"APPENDIX A: Assessment Graphs", "APPENDIX B: Assessment Maps", "APPENDIX C: Operating Gap Maps", "APPENDIX D: Road Use Hierarchy Map", "APPENDIX F: CommentsA and CommentsB and CommentsC"}
                            Assert.Contains(vbLf & title & vbLf, text)
                        Next
                        Assert.Contains("CommentsA and resultant LOS changes for the assessments are given in Appendix F.", text)
                        ' Pastes: title, summary, 2 options x 3 periods of graphs, legend and 6 maps, legend and 3
                        ' operating gap maps, legend and the hierarchy map.
                        Assert.Equal(21, Regex.Matches(text, Regex.Escape("[picture pasted; the clipboard held no image]")).Count)
                        Assert.Contains("CommentsA: Queues at the lights. " & vbLf & "Change=Estimated L-(H)", text)
                        Assert.Contains("CommentsA: Two lanes each way. " & vbLf & "Change=Estimated M+(H)", text)
                        Assert.DoesNotContain("Quiet at noon", text)
                        Assert.DoesNotContain("Buses slowed", text)
                        Assert.EndsWith(vbLf & "{AUTOTEXT  ""Page X of Y"" }", text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub LevelOneCommentsGoToOneAppendixEachAndNoChangeOnesOnlyWhenAllAreAsked()
        WithProject(Sub()
                        App.Main.tlsbtnLevel1.PerformClick()
                        Dim message As String = Nothing
                        Dim n As Integer = 1
                        While File.Exists(Path.Combine(App.WorkFolder, "report_" & n & ".docx"))
                            n += 1
                        End While
                        Dim text As String = MakeReport("report_" & n & ".docx", Sub(dialog)
                                                                                  App.Find(Of RadioButton)(dialog, "radPostImplementation").Checked = True
                                                                                  App.Find(Of CheckBox)(dialog, "chbCombineComments").Checked = False
                                                                                  App.Find(Of CheckBox)(dialog, "chbCommentsC").Checked = False
                                                                                  App.Find(Of CheckBox)(dialog, "chbIncludeAllAssessmentsComments").Checked = True
                                                                              End Sub, message)
                        Assert.StartsWith("Operations Level 1 Network Fit Post-Implementation Assessment Report", text)
                        Assert.Contains("at Level 1 for All Periods, using", text)
                        Assert.Contains("The best fit option is Option  2 - Widening. This option has a High likelihood of alignment with the Road Use Hierarchy.", text)
                        Assert.Contains("Estimated Change Summary" & vbTab & vbTab & "Post-Implementation Change Summary", text)
                        Assert.Contains("APPENDIX B: Post-Implementation Assessment Maps", text)
                        Assert.DoesNotContain("APPENDIX C", text)
                        Dim commentsA As String = text.Substring(text.IndexOf("APPENDIX E: CommentsA"))
                        Assert.Contains("General Traffic-Buses slowed. Change=Estimated Negative(H)", commentsA)
                        Assert.Contains("Bus-Bus stop stays. Change=", commentsA)
                        Assert.Contains("APPENDIX F: CommentsB", commentsA)
                        Assert.DoesNotContain("APPENDIX G", commentsA)
                        Assert.DoesNotContain("Quiet at noon", commentsA)
                    End Sub)
    End Sub

End Class
