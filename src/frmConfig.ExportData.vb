' Writes filtered assessment data from every link to a CSV file, and gates configuration editing
' behind a password prompt. The export walks each link's AssessmentList and keeps assessments with
' option number 0, level above 1 and positive OG. It prints one comma-separated line for each of
' them under a fixed header. The password check stores the typed value in Config.password, so once
' the expected value is entered, later calls pass without prompting.
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

#Region "Export Data"
    Private Sub ExportBaseCaseOGbyLinkkeyPeriodMode()
        Dim csvFile As String
        Dim line As String
        Dim num As Integer

        csvFile = System.IO.Directory.GetCurrentDirectory & "\export.csv"

        frmMain.Cursor = Cursors.WaitCursor

        num = FreeFile()
        FileOpen(num, csvFile, OpenMode.Output)

        PrintLine(num, "LINK_KEY,DIRECTION,PERIOD,MODE,OG,LOS,THRUPUT,REF,RPF,MSF,PWF")

        For Each link In basMain.Links.List()
            For Each ass In link.AssessmentList
                If ass.OptionNum = 0 And ass.Level > 1 And ass.OG > 0 Then
                    line = ""
                    line = link.Key & "," & ass.LinkDirection & "," & ass.Period & "," & ass.Mode & "," & ass.OG
                    line = line & "," & ass.OptionLOS & "," & ass.ThruPut & "," & ass.REF & "," & ass.RPF & "," & ass.MSF & "," & ass.PeriodWeighting
                    PrintLine(num, line)
                End If

            Next

        Next

        ' FileClose with no argument closes every file opened through FileOpen, including num.
        FileClose()

        frmMain.Cursor = Cursors.Default
        MsgBox("Export.csv created", MsgBoxStyle.Information)

    End Sub


    Private Function PasswordCheck() As Boolean
        Dim bypass As String

        bypass = "rus"

        If basMain.Config.password <> bypass Then
            basMain.Config.password = InputBox("Enter Business Area password to edit configuration", "Configuration Tools", "", -1, -1).ToLower
            If basMain.Config.password <> bypass Then
                MsgBox("Invalid password", MsgBoxStyle.Information)
                Return False
            End If
        End If

        Return True
    End Function

#End Region

End Class
