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
    Private Shared dialogFailure As Exception

    ''' <summary>The default instance of the UI thread (default instances are kept per thread).</summary>
    Public Shared Main As CALNETIX.frmMain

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
        If failure Is Nothing Then failure = dialogFailure
        dialogFailure = Nothing
        If failure IsNot Nothing Then Throw New Exception("Failed on the UI thread: " & failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Answers the window named formName (a dialog the program opens) once it is shown, as a user
    ''' would, by running answer on it on the UI thread; a failure there fails the test.
    ''' </summary>
    Public Shared Sub WhenDialogOpens(ByVal formName As String, ByVal answer As Action(Of Form))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = formName AndAlso f.Visible)
                               If dialog Is Nothing Then Return
                               t.Stop()
                               t.Dispose()
                               Try
                                   answer(dialog)
                               Catch ex As Exception
                                   dialogFailure = ex
                                   dialog.Close()
                               End Try
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A control on an open form, found by name.</summary>
    Public Shared Function Find(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        Return DirectCast(owner.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A mouse click or move on a control, raised through its own event as Windows Forms does.</summary>
    Public Shared Sub Mouse(ByVal target As Control, ByVal what As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Dim raise = GetType(Control).GetMethod("On" & what, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        raise.Invoke(target, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    Private Shared Sub Start()
        SyncLock shown
            If uiThread IsNot Nothing Then Return
            Directory.CreateDirectory(WorkFolder)
            Directory.SetCurrentDirectory(WorkFolder)
            uiThread = New Thread(Sub()
                                      Try
                                          Main = CALNETIX.My.MyProject.Forms.frmMain
                                          AddHandler Main.Shown, Sub() shown.Set()
                                          Application.Run(Main)
                                      Catch ex As Exception
                                          startError = ex
                                          shown.Set()
                                      End Try
                                  End Sub)
            ' The windows are disposed on their own thread before the process ends, so that no
            ' finalizer is left to free their GDI+ resources after the runner has finished.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                 If Main Is Nothing OrElse Main.IsDisposed Then Return
                                                                 Main.Invoke(New MethodInvoker(Sub()
                                                                                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                                                                       f.Dispose()
                                                                                                   Next
                                                                                                   Application.ExitThread()
                                                                                               End Sub))
                                                                 uiThread.Join(TimeSpan.FromSeconds(10))
                                                                 Directory.SetCurrentDirectory(Path.GetTempPath())
                                                                 Directory.Delete(WorkFolder, True)
                                                             End Sub
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End SyncLock
        If Not shown.WaitOne(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The main window did not open.")
        If startError IsNot Nothing Then Throw New Exception("Start-up failed: " & startError.Message, startError)
    End Sub
End Class
