Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program on one thread of its own, as it runs when started, answers its dialogs, and
''' points its lookups of host programs at the stand-ins in stubs/.
''' </summary>
Friend NotInheritable Class Ui
    Public Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "mvc-tests-" & Guid.NewGuid().ToString("N"))
    Public Shared ReadOnly HandedLog As String = Path.Combine(Work, "handed.log")
    Public Shared ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs"))
    Public Shared ReadOnly Answered As New List(Of String)
    Private Shared ReadOnly Invoker As Control
    Private Shared ReadOnly Answers As New List(Of Func(Of Form, Boolean))

    <DllImport("libc", EntryPoint:="signal")>
    Private Shared Function SetSignalHandler(ByVal signalNumber As Integer, ByVal handler As IntPtr) As IntPtr
    End Function

    Shared Sub New()
        ' An abort in native code (SIGABRT, such as glibc's "double free") ends the test host at
        ' once: Mono's crash reporter can hang after it, and the whole run with it.
        SetSignalHandler(6, IntPtr.Zero)
        Directory.CreateDirectory(Work)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Work, "data"))
        Environment.SetEnvironmentVariable("HOST_STANDIN_LOG", HandedLog)
        Environment.SetEnvironmentVariable("ProgramFiles", Path.Combine(Stubs, "ProgramFiles"))
        Environment.SetEnvironmentVariable("windir", Path.Combine(Stubs, "windir"))
        Dim ready As New ManualResetEvent(False)
        Dim invokerControl As Control = Nothing
        Dim uiThread As New Thread(
            Sub()
                invokerControl = New Control()
                invokerControl.CreateControl()
                Dim answerTimer As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler answerTimer.Tick, AddressOf AnswerDialogs
                answerTimer.Start()
                ready.Set()
                System.Windows.Forms.Application.Run()
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        ready.WaitOne()
        Invoker = invokerControl
        ' The program's thread ends before the test host does, as a program's does before it exits:
        ' at the exit Mono frees every object, fonts too, which that thread would still be using.
        AddHandler AppDomain.CurrentDomain.ProcessExit,
            Sub()
                Invoker.BeginInvoke(New Action(AddressOf System.Windows.Forms.Application.ExitThread))
                uiThread.Join(5000)
            End Sub
    End Sub

    Public Shared Sub Run(ByVal action As Action)
        [Get](Function()
                  action()
                  Return True
              End Function)
    End Sub

    ''' <summary>Calls the getter on the program's thread; a dialog nobody answers fails the test after a minute.</summary>
    Public Shared Function [Get](Of T)(ByVal getter As Func(Of T)) As T
        Dim pending As IAsyncResult = Invoker.BeginInvoke(getter)
        If Not pending.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The program did not answer in time.")
        Return CType(Invoker.EndInvoke(pending), T)
    End Function

    Public Shared Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 90)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until [Get](condition)
            If Date.Now > deadline Then Throw New TimeoutException("The program did not get there in time.")
            Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>The program's main window; call on the program's thread.</summary>
    Public Shared ReadOnly Property Main As MainForm
        Get
            Return App.MyProject.Forms.MainForm
        End Get
    End Property

    ''' <summary>
    ''' Starts the program as a user does: the trial screen, then Continue. Unless kept, the settings
    ''' are first set back to their defaults, with the folders in a work folder of the test; kept,
    ''' they are read again from the store, as a restart reads them.
    ''' </summary>
    Public Shared Function Start(Optional ByVal keepSettings As Boolean = False) As String
        Dim folder As String = Path.Combine(Work, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        SyncLock Answers
            Answers.Clear()
        End SyncLock
        If [Get](Function() Main.Visible) Then Quit()
        Run(Sub()
                If Not keepSettings Then
                    [Call]("SetDefaultSettings")
                    App.MySettings.Default.LastOpenFolder = folder
                    App.MySettings.Default.LastSaveFolder = folder
                    App.MySettings.Default.LastPlaybackFolder = folder
                    App.MySettings.Default.Save()
                Else
                    App.MySettings.Default.Reload()
                End If
                App.MyProject.Forms.launcher.Show()
                App.MyProject.Forms.launcher.Button2.PerformClick()
            End Sub)
        Return folder
    End Function

    ''' <summary>
    ''' Ends the program from outside, as Ctrl+C does in its terminal: No at the Quit prompt keeps
    ''' the window, and Yes cannot end it under Mono (README, Known limit). Disposing the window
    ''' raises no Quit prompt; a dialog that a failed test left open is closed first.
    ''' </summary>
    Public Shared Sub Quit()
        SyncLock Answers
            Answers.Clear()
        End SyncLock
        Run(Sub()
                For Each dialog As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                    dialog.Close()
                Next
                Log.CloseLog()
                Main.Dispose()
                App.MyProject.Forms.launcher.Dispose()
                ' The ended program's fonts are freed now, while this thread waits, not by the
                ' finalizer while the next start makes new ones (libgdiplus: "double free").
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End Sub)
    End Sub

    ''' <summary>A short clip with picture and sound, made with ffmpeg's test sources.</summary>
    Public Shared Function MakeClip(ByVal file As String, Optional ByVal seconds As Integer = 2) As String
        Dim maker As Process = Process.Start(New ProcessStartInfo("ffmpeg", String.Format(
            "-nostdin -loglevel error -y -f lavfi -i testsrc=size=160x120:rate=25 -f lavfi -i sine -t {0} ""{1}""", seconds, file)) With {.UseShellExecute = False})
        maker.WaitForExit()
        Return file
    End Function

    ''' <summary>An ffmpeg of somebody else's, running at real speed for a minute.</summary>
    Public Shared Function OtherEncoder() As Process
        Return Process.Start(New ProcessStartInfo("ffmpeg", "-nostdin -loglevel error -re -f lavfi -i nullsrc -t 60 -f null -") With {.UseShellExecute = False})
    End Function

    ''' <summary>What ffprobe reads of a file, a line a stream, e.g. "stream=width,height" or "format=duration".</summary>
    Public Shared Function Probe(ByVal file As String, ByVal entries As String) As String()
        Dim prober As Process = Process.Start(New ProcessStartInfo("ffprobe", String.Format(
            "-v error -show_entries {0} -of csv=p=0 ""{1}""", entries, file)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim result() As String = prober.StandardOutput.ReadToEnd().Trim().Split({vbLf}, StringSplitOptions.None)
        prober.WaitForExit()
        Return result
    End Function

    ''' <summary>Lines the host program stand-in of that role recorded.</summary>
    Public Shared Function HandedTo(ByVal role As String) As List(Of String)
        If Not File.Exists(HandedLog) Then Return New List(Of String)
        Return File.ReadAllLines(HandedLog).Where(Function(l) l.StartsWith(role & vbTab)).Select(Function(l) l.Substring(role.Length + 1)).ToList()
    End Function

    Public Shared Function Field(ByVal name As String) As Object
        Return GetType(MainForm).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main)
    End Function

    Public Shared Function [Call](ByVal name As String, ParamArray args() As Object) As Object
        Return GetType(MainForm).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(Main, args)
    End Function

    ''' <summary>Clicks the button of that text in the next dialog that has one; Answered gets its message.</summary>
    Public Shared Sub Answer(ByVal buttonText As String)
        SyncLock Answers
            Answers.Add(
                Function(dialog)
                    Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim text As String = If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog)))
                    If Not ClickButton(dialog, buttonText) Then Return False
                    Answered.Add(text)
                    Return True
                End Function)
        End SyncLock
    End Sub

    ''' <summary>Picks that file or folder in the next file or folder dialog.</summary>
    Public Shared Sub AnswerPath(ByVal pathToPick As String)
        SyncLock Answers
            Answers.Add(
                Function(dialog)
                    For Each child As Control In dialog.Controls
                        If child.GetType() Is GetType(ComboBox) AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
                            child.Text = pathToPick
                            Return ClickButton(dialog, "Open")
                        ElseIf child.GetType().Name = "FolderBrowserTreeView" Then
                            CType(child.GetType().GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(child), FolderBrowserDialog).SelectedPath = pathToPick
                            Return ClickButton(dialog, "OK")
                        End If
                    Next
                    Return False
                End Function)
        End SyncLock
    End Sub

    Private Shared Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        SyncLock Answers
            If Answers.Count = 0 Then Return
            For Each dialog As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                If dialog.Visible AndAlso dialog.Modal AndAlso Answers(0)(dialog) Then
                    Answers.RemoveAt(0)
                    Return
                End If
            Next
        End SyncLock
    End Sub

    Private Shared Function ClickButton(ByVal dialog As Control, ByVal buttonText As String) As Boolean
        For Each child As Control In dialog.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = buttonText Then
                CType(child, Button).PerformClick()
                Return True
            End If
            If ClickButton(child, buttonText) Then Return True
        Next
        Return False
    End Function
End Class

''' <summary>After each test, passed or failed, the program is ended as Quit ends it, so the next test starts on its own.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        If Ui.Get(Function() Ui.Main.Visible) Then Ui.Quit()
    End Sub
End Class
