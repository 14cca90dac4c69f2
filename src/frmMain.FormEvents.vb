' Sets up and tears down the main window and handles its global keys and resizing. On load it
' creates the shared model objects, clears project fields, checks an online page for the current
' release, applies default tools and checkboxes, and opens any project passed on the command line.
' CurrentOptions, Project and picMain are shared by these handlers, and Draw.Main redraws picMain
' from CurrentOptions. On closing it offers to save unsaved changes before deleting temporary
' files.
Imports CALNETIX.Draw
Imports System.IO
Imports System.Net

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Int32

        Intersections = New clsIntersections()
        Links = New clsLinks()
        Features = New clsFeatures()
        Project = New clsProject()
        CurrentOptions = New clsOptions()
        frmConfig.LoadControls()
        Config = New clsConfig()
        Config.SetInterfaceDescriptors()
        Undos = New clsUndo()

        CurrentOptions.Reset(False, False)
        LoadUserControls()

        ' The loop bound is inclusive, so 51 option slots (0 through 50) are cleared.
        For i = 0 To 50
            Project.Options(i) = ""
        Next i

        ' A 1×1 bitmap gives picGraphic a non-null Image before any drawing happens.
        picGraphic.Image = New Bitmap(1, 1)
        Project.Assessor = ""
        Project.Assessor_post = ""
        Project.CALNETIX_Facilitator = ""
        Project.CALNETIX_Facilitator_post = ""
        Project.CALNETIX_Operator = ""
        Project.CALNETIX_Operator_post = ""
        Project.WorkshopLocation = ""
        Project.WorkshopLocation_post = ""
        Project.AssessmentDate = Today()
        Project.AssessmentDate_post = Today()

        picMain.Visible = True
        UpdateLayout(True, True)

        'check for local version of CALNETIX to see if latest version is being used
        Dim request As New WebClient
        ' Uses the system proxy with the logged-on user's network credentials, so the check can
        ' pass through an authenticated proxy.
        request.Proxy = System.Net.WebRequest.GetSystemWebProxy()
        request.Proxy.Credentials = CredentialCache.DefaultNetworkCredentials
        request.UseDefaultCredentials = True

        Dim webAddress As String = "https://updates.example/latest"
        Dim webString As String
        ' VersionStatus becomes 1 when the page contains the expected marker. It becomes 2 when
        ' the page loads without the marker, and the user is told. It becomes 0 when the download
        ' throws, so a failed check never stops startup.
        Try
            webString = request.DownloadString(webAddress)
            If webString.Contains("NFAv6.2.6") Then
                CurrentOptions.VersionStatus = 1
            Else
                CurrentOptions.VersionStatus = 2
                MsgBox("You are not using the latest released version of the CALNETIX Tool. Please contact support@helpdesk.example to update to the latest version.", MsgBoxStyle.Information)
            End If
        Catch
            CurrentOptions.VersionStatus = 0
        End Try

        ' The index is assigned only when it differs from the stored option, so the combo changes
        ' only when the stored value actually differs.
        If tlscboOption.SelectedIndex <> CurrentOptions.CALNETIX_Option Then tlscboOption.SelectedIndex = CurrentOptions.CALNETIX_Option

        CurrentOptions.CurrentTool = Tool.Modify
        SetType(0)
        CurrentOptions.CALNETIX_Type = 0
        CurrentOptions.CALNETIX_IncludeREF(True) = True

        chbUndo.Checked = True
        chbDropDownLists.Checked = True
        chbHideBlankAssessments.Checked = True

        ' The first argument is opened as a project, as when a project file launches the program.
        ' After opening, the view returns to Modify, which redraws it (as Open does).
        If My.Application.CommandLineArgs.Count > 0 Then
            OpenFile(My.Application.CommandLineArgs.Item(0), False, False)
            CurrentOptions.CurrentTool = Tool.Modify
        End If
        formLoading = False
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim returncode As Int32, filename As String
        ' If the save prompt returns vbCancel, setting e.Cancel keeps the form open and skips the
        ' temp-file cleanup and Dispose below.
        If dataHasChanged Then
            returncode = SaveFile(True, "", True, "")
            If returncode = vbCancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Removes every temp*.calnetix in the current working directory, not only those from this
        ' session.
        For Each filename In Directory.GetFiles(Directory.GetCurrentDirectory, "temp*.calnetix")
            File.Delete(filename)
        Next
        Me.Dispose()
    End Sub


    Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F3 toggles between WithoutLineMarking and None. Any other marking value also goes to
        ' WithoutLineMarking. Each change is redrawn at once.
        Select Case e.KeyValue
            Case Keys.F3
                If CurrentOptions.Linemarking = basConstants.LineMarkingType.WithoutLineMarking Then
                    CurrentOptions.Linemarking = basConstants.LineMarkingType.None
                Else
                    CurrentOptions.Linemarking = basConstants.LineMarkingType.WithoutLineMarking
                End If
                Draw.Main(picMain, CurrentOptions)
            Case Keys.F4
                ' F4 flips checklist item 5 and copies its new state into ShowIncluded(5, False),
                ' so the list and the options agree before the redraw.
                clbShow.SetItemChecked(5, Not (clbShow.GetItemChecked(5)))
                CurrentOptions.ShowIncluded(5, False) = clbShow.GetItemChecked(5)
                Draw.Main(picMain, CurrentOptions)
        End Select
    End Sub

    Private Sub frmMain_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        ' Static, so it keeps the previous WindowState as an integer across events. Minimized is
        ' 1, so the first event after leaving the minimized state only records the new state and
        ' skips the relayout. For example, minimize stores 1, then restore stores 0 and exits.
        Static ChangedSize As Int32 = 0

        If Visible Then
            If ChangedSize = 1 Then
                ChangedSize = CInt(WindowState)
                Exit Sub
            Else
                ChangedSize = CInt(WindowState)
            End If

            Select Case WindowState
                ' Only Normal and Maximized relay out the window. Minimized does nothing.
                Case FormWindowState.Normal, FormWindowState.Maximized
                    'to allow the spliters to resize properly back to normal
                    UpdateLayout(True, True)
                Case Else
            End Select
        End If
    End Sub


End Class
