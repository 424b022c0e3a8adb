''' <summary>
''' Watches running programs: Button1 toggles the watch, saves the state in My.Settings.block, and
''' Load replays a click when that setting reads "Enable". Starting the watch loads Dialog1's
''' signatures and runs Timer1. Each tick checks each process id once and logs its lowercased
''' executable path as "New" if Dialog1.code lacks it, or "Modified" if the signature differs. This
''' goes on until enable goes False.
''' </summary>
Public Class Form1
    Public enable As Boolean
    ''' <summary>
    ''' Stays True from start until a tick stops the timer, so re-enabling before that tick skips
    ''' processinfo and the running timer simply carries on.
    ''' </summary>
    Public executing As Boolean
    ' Ids of the processes already looked at, so each is checked once.
    Dim seen As New Hashtable

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.block = "Enable" Then
            Button1_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If enable Then
            enable = False
            Button1.Text = "Enable"
            My.Settings.block = "Disable"
        Else
            enable = True
            Button1.Text = "Disable"
            My.Settings.block = "Enable"
            If executing = False Then
                executing = True
                processinfo()
            End If
        End If
    End Sub

    Private Sub advanced_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles advanced.LinkClicked
        enable = False
        ' The next tick then stops the timer, and the disabled button cannot restart it while the
        ' dialog is open.
        Button1.Enabled = False
        Dialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Loads the trusted signatures and returns; the timer then watches the running programs until
    ''' enable turns False.
    ''' </summary>
    Sub processinfo()
        Dialog1.getsign()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If enable = False Then
            Timer1.Stop()
            executing = False
            Exit Sub
        End If
        For Each proc As Process In Process.GetProcesses()
            If seen.Contains(proc.Id) Then Continue For
            ' Added before the Try, so a process whose module can't be read is not retried on
            ' later ticks.
            seen.Add(proc.Id, True)
            Try
                Dim strProcPath As String = LCase(proc.MainModule.FileName)
                ' Mono gives the bare process name when the executable can't be read.
                If Not System.IO.Path.IsPathRooted(strProcPath) Then Continue For
                If Not Dialog1.code.Contains(strProcPath) Then
                    alert(strProcPath & "  New")
                Else
                    Dim sign As String = Dialog1.filesign(strProcPath)
                    If sign IsNot Nothing AndAlso sign <> Dialog1.code.Item(strProcPath).ToString Then
                        alert(strProcPath & "  Modified")
                    End If
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    Sub alert(ByVal msg As String)
        msg = Now & "  " & msg
        Dim n As Integer = FreeFile()
        ' Path is joined directly with the file name, so it must end in a separator.
        FileOpen(n, Dialog1.Path & "log.txt", OpenMode.Append)
        WriteLine(n, msg)
        FileClose(n)
        lbl.Text = msg
    End Sub
End Class
