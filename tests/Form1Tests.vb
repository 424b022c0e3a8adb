''' <summary>
''' Drives the real Form1 through its My.Forms default instance. The shared home folder is set as
''' HOMEPATH, which is where the tests expect log.txt. StartMain rebuilds the window with the
''' setting on, so Load starts the watch. WaitFor pumps messages so Timer1 ticks while a test waits.
''' </summary>
Public Class Form1Tests
    Shared ReadOnly home As String = SetHome()

    Private Shared Function SetHome() As String
        Dim dir As String = Dialog1Tests.NewFolder()
        Environment.SetEnvironmentVariable("HOMEPATH", dir)
        Return dir
    End Function

    ' Shows a new main window as the program starts it, with the watch switched on.
    Private Shared Function StartMain() As ProgramManager.Form1
        ProgramManager.My.Settings.block = "Enable"
        ' Clearing the default instance makes the next read build a fresh Form1.
        ProgramManager.My.Forms.Form1 = Nothing
        Dim main As ProgramManager.Form1 = ProgramManager.My.Forms.Form1
        main.Show()
        Return main
    End Function

    Private Shared Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        ' DoEvents lets the timer ticks run; after ten seconds the loop stops and the final check
        ' decides.
        Do Until done() OrElse DateTime.Now > until
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        Loop
        Return done()
    End Function

    <Fact>
    Public Sub WatchAlertsOnUntrustedAndModifiedProgramsOnly()
        Dim dir As String = Dialog1Tests.NewFolder()
        For Each name As String In {"trusted.exe", "changed.exe", "untrusted.exe"}
            ' Copies of /bin/sleep give three distinct executable paths, and the argument 30 keeps
            ' each one alive long enough to be seen.
            File.Copy("/bin/sleep", dir & "/" & name)
        Next
        Dim dlg As ProgramManager.Dialog1 = ProgramManager.My.Forms.Dialog1
        ' Only the two signed copies go to sign.txt, which the watch reads through getsign when it
        ' starts.
        dlg.code.Clear()
        dlg.trustsign(dir & "/trusted.exe")
        dlg.trustsign(dir & "/changed.exe")
        dlg.writesign()
        File.AppendAllText(dir & "/changed.exe", "changed")
        Dim running As New List(Of Process)
        For Each name As String In {"trusted.exe", "changed.exe", "untrusted.exe"}
            running.Add(Process.Start(dir & "/" & name, "30"))
        Next
        Try
            StartMain()
            Dim log As String = home & "/log.txt"
            ' All three were started before the watch, so the tick that logs Modified has already
            ' looked at the other two.
            Assert.True(WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).Contains(dir & "/changed.exe  Modified")))
            Dim text As String = File.ReadAllText(log)
            Assert.Contains(dir & "/untrusted.exe  New", text)
            Assert.DoesNotContain(dir & "/trusted.exe", text)
        Finally
            For Each proc As Process In running
                proc.Kill()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Button1StopsAndStartsTheWatchAndKeepsItsState()
        Dim main As ProgramManager.Form1 = StartMain()
        Assert.True(main.executing)
        ' executing stays True until the next tick notices that enable is False, hence the wait.
        main.Button1.PerformClick()
        Assert.Equal("Enable", main.Button1.Text)
        Assert.Equal("Disable", ProgramManager.My.Settings.block)
        Assert.True(WaitFor(Function() Not main.executing))
        main.Button1.PerformClick()
        Assert.Equal("Disable", main.Button1.Text)
        Assert.Equal("Enable", ProgramManager.My.Settings.block)
        ' With executing False, the click sets it True and calls processinfo at once.
        Assert.True(main.executing)
    End Sub

    <Fact>
    Public Sub AdvancedControlsPausesTheWatchUntilTheDialogCloses()
        Dim main As ProgramManager.Form1 = StartMain()
        Dim dlg As ProgramManager.Dialog1 = ProgramManager.My.Forms.Dialog1
        Dim pausedButton As Boolean = True, stopped As Boolean = False
        ' Runs once ShowDialog has shown the dialog, while the link click is still blocked inside
        ' it.
        Dim closer As EventHandler = Sub()
                                         pausedButton = main.Button1.Enabled
                                         stopped = WaitFor(Function() Not main.executing)
                                         dlg.Close()
                                     End Sub
        AddHandler dlg.Shown, closer
        Try
            ' OnLinkClicked is protected, so reflection raises the LinkClicked event that a user's
            ' click would.
            Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            click.Invoke(main.advanced, {New LinkLabelLinkClickedEventArgs(main.advanced.Links(0))})
        Finally
            RemoveHandler dlg.Shown, closer
        End Try
        Assert.False(pausedButton)
        Assert.True(stopped)
        Assert.True(main.enable)
        Assert.True(main.Button1.Enabled)
        Assert.True(main.executing)
    End Sub
End Class
