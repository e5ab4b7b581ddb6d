Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test as the program runs: on one window thread with a Windows Forms
''' synchronization context (Mono posts every such context to the thread that made the first),
''' where My.Forms gives that thread's default instances, in a new temporary working folder, where
''' the history file lands.
''' </summary>
Friend Module Helpers

    ''' <summary>
    ''' Tests write and read this path directly, so it has to name the same file that the main
    ''' window loads when it starts and rewrites on Exit.
    ''' </summary>
    Friend Const HistoryFolder As String = "C:\Program Files\SerialGrabber\"
    Friend Const HistoryFile As String = "C:\Program Files\SerialGrabber\SearchListing.txt"

    ''' <summary>
    ''' Built once, when the module is first used, so every test body runs on this one thread and
    ''' its My.Forms default instances.
    ''' </summary>
    Private ReadOnly objInvoker As Control = StartWindowThread()
    ''' <summary>
    ''' The one dialog-answering timer, kept here so that WhenDialogOpens can replace it and
    ''' RunOnUiThread can dispose it before a leftover tick answers the next test's dialog.
    ''' </summary>
    Private objDialogTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Gives a background STA thread a control to take BeginInvoke calls, signals the caller, then
    ''' pumps messages with Application.Run and no form, a loop that never ends on its own.
    ''' </summary>
    Private Function StartWindowThread() As Control
        Dim objControl As Control = Nothing
        Dim exFailure As Exception = Nothing
        Dim objReady As New ManualResetEvent(False)
        Dim objThread As New Thread(Sub()
                                        Try
                                            ' Installed before anything is created, so
                                            ' asynchronous work started on this thread, such as
                                            ' Ping.SendAsync, completes back on it.
                                            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
                                            objControl = New Control
                                            ' Forces the window handle; without it, BeginInvoke on
                                            ' objInvoker would fail, since no form exists yet.
                                            objControl.CreateControl()
                                        Catch ex As Exception
                                            exFailure = ex
                                            Exit Sub
                                        Finally
                                            objReady.Set()
                                        End Try
                                        Application.Run()
                                    End Sub)
        objThread.IsBackground = True
        objThread.SetApartmentState(ApartmentState.STA)
        objThread.Start()
        If Not objReady.WaitOne(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The window thread did not start")
        If exFailure IsNot Nothing Then Throw New Exception(exFailure.GetBaseException().Message, exFailure)
        Return objControl
    End Function

    Friend Sub RunOnUiThread(ByVal body As Action)
        Dim exFailure As Exception = Nothing
        Dim objDone As New ManualResetEvent(False)
        ' The current directory is process-wide, so relative paths in the body, such as
        ' Path.GetFullPath("phones.html"), resolve inside a fresh empty folder for each test.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        objInvoker.BeginInvoke(New Action(Sub()
                                              Try
                                                  body()
                                              Catch ex As Exception
                                                  exFailure = ex
                                              Finally
                                                  objDialogTimer?.Dispose()
                                                  ' Copied to a list first because disposing removes a
                                                  ' form from OpenForms; a disposed default instance
                                                  ' makes MainWindow create a new one in the next
                                                  ' test.
                                                  For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                      objForm.Dispose()
                                                  Next
                                                  objDone.Set()
                                              End Try
                                          End Sub))
        If Not objDone.WaitOne(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The test's window did not finish")
        If exFailure IsNot Nothing Then Throw New Exception(exFailure.Message, exFailure)
    End Sub

    Friend Function MainWindow() As IPPhonePing.frmIPPhonePing
        Return IPPhonePing.My.MyProject.Forms.frmIPPhonePing
    End Function

    ''' <summary>
    ''' The folder is created first because File.WriteAllLines does not create missing folders; the
    ''' lines are start and end addresses in pairs.
    ''' </summary>
    Friend Sub WriteHistory(ByVal ParamArray asLines As String())
        Directory.CreateDirectory(HistoryFolder)
        File.WriteAllLines(HistoryFile, asLines)
    End Sub

    Friend Sub SetRange(ByVal objForm As IPPhonePing.frmIPPhonePing, ByVal sStart As String, ByVal sEnd As String)
        Dim asOctets As String() = (sStart & "." & sEnd).Split("."c)
        Dim aoBoxes As TextBox() = {objForm.txt1st, objForm.txt2nd, objForm.txt3rd, objForm.txt4th, objForm.txt5th, objForm.txt6th, objForm.txt7th, objForm.txt8th}
        For i As Integer = 0 To 7
            aoBoxes(i).Text = asOctets(i)
        Next
    End Sub

    ''' <summary>
    ''' Answers the next modal window of this thread (a message box or the save dialog) from a
    ''' timer, the only one at a time, and returns the list that then holds that window's title.
    ''' </summary>
    Friend Function WhenDialogOpens(ByVal answer As Action(Of Form)) As List(Of String)
        Dim asOpened As New List(Of String)
        Dim objTimer As New System.Windows.Forms.Timer With {.Interval = 100}
        objDialogTimer?.Dispose()
        objDialogTimer = objTimer
        ' Ticks reach this handler while a modal window runs its own message loop, which is how a
        ' timer on the blocked thread can answer it.
        AddHandler objTimer.Tick, Sub()
                                      Dim objDialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                      If objDialog Is Nothing Then Exit Sub
                                      ' Stopped before answer runs, so a later tick cannot answer
                                      ' the same window twice while answer closes it or opens
                                      ' another.
                                      objTimer.Stop()
                                      asOpened.Add(objDialog.Text)
                                      answer(objDialog)
                                  End Sub
        objTimer.Start()
        Return asOpened
    End Function

    ''' <summary>
    ''' Answers the save dialog: the file type at iFilterIndex (1-based, as FilterIndex), the file
    ''' name sFile, then Save.
    ''' </summary>
    Friend Sub SaveAs(ByVal objDialog As Form, ByVal iFilterIndex As Integer, ByVal sFile As String)
        ' Finds the dialog's controls by shape: the combo with three items is the file type list,
        ' and the one showing SerialGrabber is the file name box.
        Dim aoCombos As List(Of ComboBox) = objDialog.Controls.OfType(Of ComboBox)().ToList()
        aoCombos.First(Function(c) c.Items.Count = 3).SelectedIndex = iFilterIndex - 1
        aoCombos.First(Function(c) c.Text = "SerialGrabber").Text = sFile
        objDialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
    End Sub
End Module

''' <summary>
''' Starts the IP phone stand-in (stubs/) for the tests that scan, and stops it after them.
''' </summary>
Public Class PhoneStandIn
    Implements IDisposable

    Private ReadOnly objProcess As Process

    Public Sub New()
        Dim sExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IPPhoneStub.exe")
        ' Started without the shell, so objProcess is the stub's own process and Dispose can kill
        ' it; the path is quoted in case it holds spaces.
        objProcess = Process.Start(New ProcessStartInfo("mono", """" & sExe & """") With {.UseShellExecute = False})
        ' Polls up to 100 times, 100 ms apart, about ten seconds, until the stub listens; if it
        ' never does, the constructor returns anyway.
        For i As Integer = 1 To 100
            Try
                Using New Net.Sockets.TcpClient("127.0.0.3", 80)
                End Using
                Exit Sub
            Catch ex As Net.Sockets.SocketException
                Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The stub loops forever, so it is killed unless it has already ended.
        If Not objProcess.HasExited Then objProcess.Kill()
    End Sub
End Class
