Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its start-up does (Application.Run of the frmMain default instance, whose
''' Load creates every global) on one UI thread, and runs each test's steps on that thread.
''' </summary>
Public NotInheritable Class App
    Private Shared uiThread As Thread
    Private Shared ReadOnly shown As New ManualResetEvent(False)
    Private Shared startError As Exception

    Public Shared ReadOnly Property Main As CALNETIX.frmMain
        Get
            Return CALNETIX.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>The working folder of the run: undo files, reports and exports are written here.</summary>
    Public Shared ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "calnetix-tests-" & Process.GetCurrentProcess().Id)

    Public Shared Sub Run(ByVal steps As Action)
        Start()
        Dim failure As Exception = Nothing
        Main.Invoke(New MethodInvoker(Sub()
                                          Try
                                              steps()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then Throw New Exception("Failed on the UI thread: " & failure.Message, failure)
    End Sub

    Private Shared Sub Start()
        SyncLock shown
            If uiThread IsNot Nothing Then Return
            Directory.CreateDirectory(WorkFolder)
            Directory.SetCurrentDirectory(WorkFolder)
            uiThread = New Thread(Sub()
                                      Try
                                          AddHandler Main.Shown, Sub() shown.Set()
                                          Application.Run(Main)
                                      Catch ex As Exception
                                          startError = ex
                                          shown.Set()
                                      End Try
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End SyncLock
        If Not shown.WaitOne(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The main window did not open.")
        If startError IsNot Nothing Then Throw New Exception("Start-up failed: " & startError.Message, startError)
    End Sub
End Class
