Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' The program's forms live on one UI thread for the whole test run, as they do in the program:
''' My.Forms' default instances belong to the thread that made them. Run executes a test step there.
''' </summary>
Public NotInheritable Class UI

    Private Shared ReadOnly host As Form = StartThread()

    Private Shared Function StartThread() As Form
        Dim created As Form = Nothing
        Dim ready As New Threading.ManualResetEvent(False)
        Dim thread As New Threading.Thread(Sub()
                                               created = New Form()
                                               Dim handle As IntPtr = created.Handle
                                               ready.Set()
                                               Application.Run()
                                           End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
        Return created
    End Function

    ''' <summary>
    ''' A step that has not ended within three minutes fails with the windows on the screen; the
    ''' companions the program waits on are ended and its dialogs closed, so that the thread goes on.
    ''' </summary>
    Public Shared Sub Run(ByVal testStep As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim running As IAsyncResult = host.BeginInvoke(Sub()
                                                           Try
                                                               testStep()
                                                           Catch ex As Exception
                                                               failure = ExceptionDispatchInfo.Capture(ex)
                                                           End Try
                                                       End Sub)
        If Not running.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(3)) Then
            Dim windows As New ProcessStartInfo("xdotool", "search --maxdepth 1 --onlyvisible --name . getwindowname %@") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim seen As String = Process.Start(windows).StandardOutput.ReadToEnd()
            Dim testHost As String = CStr(Process.GetCurrentProcess().Id)
            For Each child In Directory.GetDirectories("/proc").Where(Function(d) IsNumeric(Path.GetFileName(d)))
                Try
                    If File.ReadAllText(Path.Combine(child, "stat")).Split(")"c).Last().Split(" "c)(2) = testHost AndAlso
                       File.ReadAllText(Path.Combine(child, "cmdline")).Contains(Application.StartupPath) Then Process.GetProcessById(CInt(Path.GetFileName(child))).Kill()
                Catch ex As Exception
                End Try
            Next
            host.BeginInvoke(Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close()))
            running.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30))
            Throw New TimeoutException("The step did not end; on the screen:" & vbLf & seen)
        End If
        host.EndInvoke(running)
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Lets the UI thread work through what it has queued (paint, timers, events).
    ''' </summary>
    Public Shared Sub Settle(Optional ByVal milliseconds As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Starts the program's main window as the program does, with commandLine as the arguments
    ''' (the test host's own arguments are not the program's); a started window is kept.
    ''' </summary>
    Public Shared Function Start(Optional ByVal commandLine As String = "") As frmMain
        Dim main As frmMain = FlyerCreator.My.MyProject.Forms.frmMain
        If Not main.Visible Then
            main.GetType().GetField("strCommand", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, commandLine)
            main.Show()
            Settle()
        End If
        Return main
    End Function

    ''' <summary>
    ''' Opens the first shipped template of this category into step 2 (Design), as Next does on step 1.
    ''' </summary>
    Public Shared Function Design(ByVal category As String) As frmMain
        ' The pointer is kept off the page: Mono sends a removed item the moves queued for it.
        Cursor.Position = Point.Empty
        Dim main As frmMain = Start()
        main.lstTemplateCategory.SelectedItem = category
        Raise(main, "btnNext_Click")
        Assert.Equal("grpData", main.currentGroup)
        Return main
    End Function

    ''' <summary>
    ''' Back to step 1 from step 2 or 3, with the first category selected again.
    ''' </summary>
    Public Shared Sub BackToStart()
        Dim main As frmMain = Start()
        For Each stepBack In {"grpPreview", "grpData"}
            If main.currentGroup = stepBack Then Raise(main, "btnBack_Click")
        Next
        main.lstTemplateCategory.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Every control inside parent, at any depth.
    ''' </summary>
    Public Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>
    ''' Calls a form's event handler (most are Private) the way its control would.
    ''' </summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal handler As String, Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(target, {If(sender, target), If(e, EventArgs.Empty)})
    End Sub

End Class

''' <summary>
''' Answers the modal dialogs a job opens on the UI thread: each one is handed to Answer (which may fill
''' and press it) and closed if still open; what each said is kept in Seen as "Type: text".
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Public Answer As Action(Of Form)
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents watch As New Timer With {.Interval = 100, .Enabled = True}

    Private Sub watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watch.Tick
        ' Mono shows a file dialog again in the same form: a hidden form is answered anew.
        handled.RemoveWhere(Function(f) Not f.Visible)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal And Not handled.Contains(f)).ToList()
            handled.Add(dialog)
            Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Seen.Add(dialog.GetType().Name & ": " & If(text IsNot Nothing, text.GetValue(dialog), dialog.Text))
            ' Answered from the dialog's own message loop, so that a dialog the answer opens in
            ' turn is seen too (Mono fires no timer again while its handler runs).
            dialog.BeginInvoke(Sub()
                                   Try
                                       If Answer IsNot Nothing Then Answer(dialog)
                                   Catch ex As Exception
                                       Seen.Add("Answer failed: " & ex.GetBaseException().ToString())
                                   End Try
                                   If Not dialog.IsDisposed AndAlso dialog.Visible Then dialog.Close()
                               End Sub)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        watch.Dispose()
    End Sub

End Class

''' <summary>
''' An X display of its own for the program started as a process, so that keys and clicks sent with
''' xdotool reach that program only.
''' </summary>
Public Class OwnDisplay
    Implements IDisposable

    Private ReadOnly server As Process
    Public ReadOnly Name As String

    Public Sub New()
        server = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1 -screen 0 1280x1024x24") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Name = ":" & server.StandardOutput.ReadLine()
    End Sub

    ''' <summary>
    ''' Starts the built program with these arguments on this display, with the test's working folder and
    ''' settings folder.
    ''' </summary>
    Public Function StartProgram(ByVal exe As String, ByVal home As String, Optional ByVal arguments As String = "") As Process
        Dim start As New ProcessStartInfo("mono", """" & exe & """ " & arguments) With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(exe)}
        start.EnvironmentVariables("DISPLAY") = Name
        start.EnvironmentVariables("SystemDrive") = ""
        start.EnvironmentVariables("HOMEPATH") = home
        start.EnvironmentVariables("HOME") = home
        Return Process.Start(start)
    End Function

    ''' <summary>Runs xdotool on this display and returns what it printed.</summary>
    Public Function Xdotool(ByVal arguments As String) As String
        Dim start As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        start.EnvironmentVariables("DISPLAY") = Name
        Using tool As Process = Process.Start(start)
            Dim output As Task(Of String) = tool.StandardOutput.ReadToEndAsync()
            If Not tool.WaitForExit(60000) Then tool.Kill()
            Return output.Result
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub

End Class
