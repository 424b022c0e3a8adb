Imports System.Security.Cryptography
Imports System.IO


Public Class Dialog1
    ''' <summary>
    ''' Maps each lower-cased full file path to the hash text from filesign. getsign replaces it
    ''' from sign.txt at the start of every scan or trust pass, trustsign changes it in memory, and
    ''' writesign saves it.
    ''' </summary>
    Public code As New Hashtable
    ''' <summary>
    ''' HOMEPATH holds no drive letter, so HOMEDRIVE goes before it; sign.txt and the logs live there.
    ''' </summary>
    Public Path As String = System.Environment.GetEnvironmentVariable("HOMEDRIVE") & System.Environment.GetEnvironmentVariable("HOMEPATH") & "\"
    Public SysPath As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\system32"
    ''' <summary>
    ''' "\system32" is 9 characters, so cutting them off gives the Windows folder itself, e.g.
    ''' "C:\Windows\system32" becomes "C:\Windows".
    ''' </summary>
    Public WinPath As String = Microsoft.VisualBasic.Left(SysPath, Len(SysPath) - 9)

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When the user clicks OK, set the DialogResult to OK
        ' and close the form.
        ' If DialogResult isn't set to OK, the calling form
        ' will receive DialogResult.Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When the user clicks CANCEL, set the DialogResult to
        ' CANCEL and close the form.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Dialog1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs however the dialog closes, whether by OK, Cancel or the window's close box,
        ' and hands control back to Form1 by re-enabling its button.
        Form1.enable = True
        Form1.Button1.Text = "Disable"
        Form1.Button1.Enabled = True
        If Form1.executing = False Then
            ' The flag is set before processinfo is called, so processinfo starts only when Form1
            ' is not already executing.
            Form1.executing = True
            Form1.processinfo()
        End If
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Sub Displ(ByVal msg As String)
        lbl.Text = msg
        ' The scans run on the UI thread, so DoEvents lets the label repaint and the form respond
        ' between files. The 100 ms sleep is paid for every displayed path, so a pass over 1,000
        ' files takes at least 100 seconds.
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The SHA-512 hash of a file as the text that sign.txt stores, or Nothing if the file can't be
    ''' opened or read. checksign, trustsign and Form1's watch all compare through it, so a stored
    ''' entry and a new hash always have the same text form.
    ''' </summary>
    Function filesign(ByVal strProcPath As String) As String
        Dim shaM As New SHA512Managed()
        Dim HashValue() As Byte
        Try
            Using fs As New FileStream(strProcPath, FileMode.Open, FileAccess.Read)
                HashValue = shaM.ComputeHash(fs)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
        ' ASCII is also the encoding that writesign and getsign round-trip through BinaryWriter
        ' and BinaryReader strings, so this text is compared as stored.
        Return System.Text.Encoding.ASCII.GetString(HashValue)
    End Function
    Sub checksign(ByVal strProcPath As String)
        Dim x As String = filesign(strProcPath)
        ' A file that can't be opened or read is skipped, as in rec, and the pass goes on.
        If x Is Nothing Then Exit Sub
        ' Callers pass lower-cased paths, so this key matches the one trustsign stored no matter
        ' how the file name is cased on disk.
        If code.Contains(strProcPath) Then
            If x = code.Item(strProcPath).ToString Then
                Me.Displ(strProcPath & "  Ok")
            Else
                Me.Displ(strProcPath & "  Modified")
                Me.writeerr(strProcPath & "  Modified")
            End If
        ElseIf Not code.Contains(strProcPath) Then
            Me.Displ(strProcPath & "  New")
            Me.writeerr(strProcPath & "  New")
        End If

    End Sub
    Sub trustsign(ByVal strProcPath As String)
        Dim x As String = filesign(strProcPath)
        If x Is Nothing Then Exit Sub
        ' Nothing is saved here; a changed or new hash reaches sign.txt only when the caller runs
        ' writesign after the pass.
        If code.Contains(strProcPath) Then
            If x = code.Item(strProcPath).ToString Then
                Me.Displ(strProcPath & "  Ok")
            Else
                Me.Displ(strProcPath & "  Adding")
                code.Item(strProcPath) = x
            End If
        ElseIf Not code.Contains(strProcPath) Then
            Me.Displ(strProcPath & "  Adding")
            code.Add(strProcPath, x)
        End If
    End Sub

    Sub writeerr(ByVal errorString As String)
        ' File number 1 is opened and closed for each line. Append creates warning.log if it does
        ' not exist, and VB's WriteLine writes the message as a quoted string.
        FileOpen(1, Path & "warning.log", OpenMode.Append) ' Open file. 
        WriteLine(1, errorString)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' If sign.txt is missing or unreadable, code stays empty and a scan reports every file as
    ''' New; if it is cut short, the entries before the cut are kept.
    ''' </summary>
    Sub getsign()
        code.Clear()
        Try
            Dim FS As New FileStream(Path & "sign.txt", FileMode.Open, FileAccess.Read)
            Dim loaded As New Hashtable
            Try
                Dim reader As New BinaryReader(FS)
                ' The layout is a 32-bit count followed by that many key/value string pairs, as
                ' writesign writes them. A count of zero or less reads no pairs, and a repeated
                ' key keeps its last value.
                Dim count As Integer = reader.ReadInt32()
                For index As Integer = 1 To count
                    Dim key As String = reader.ReadString()
                    loaded(key) = reader.ReadString()
                Next
            Catch se As EndOfStreamException
            Finally
                ' This assignment sits in Finally so that whatever was read before an
                ' end-of-stream or other read error still becomes the signature table.
                code = loaded
                FS.Close()
            End Try
        Catch ex As Exception
        End Try
    End Sub
    Sub writesign()
        ' FileMode.Create truncates any existing sign.txt, so the whole table is rewritten.
        ' Entries come out in Hashtable order, which getsign does not depend on.
        Dim FS As New FileStream(Path & "sign.txt", FileMode.Create)
        Dim writer As New BinaryWriter(FS)
        Try
            writer.Write(code.Count)
            For Each entry As DictionaryEntry In code
                writer.Write(CStr(entry.Key))
                writer.Write(CStr(entry.Value))
            Next
            writer.Flush()
        Finally
            FS.Close()
        End Try
        Displ("Signatures updated.")
    End Sub
    Sub trustcomputer()
        ' The link is disabled for the run because Displ's DoEvents would otherwise let a second
        ' click start a nested pass.
        LinkLabel1.Enabled = False
        ' Loading first means entries for files outside this walk are kept when writesign rewrites
        ' the file.
        getsign()
        Dim drive As IO.DriveInfo
        For Each drive In IO.DriveInfo.GetDrives
            ' only searches fixed drives
            If drive.DriveType <> IO.DriveType.Fixed Then Continue For
            rec(drive.Name)
        Next drive
        writesign()
        LinkLabel1.Enabled = True
    End Sub
    Function rec(ByVal dirPath As String) As ArrayList
        Dim fi As IO.FileInfo
        Dim diSourceSubDir As DirectoryInfo
        Dim a As New ArrayList
        Dim filenames As New IO.DirectoryInfo(dirPath)
        ' With this handler, runtime errors in this method do not reach trustcomputer, so the walk
        ' is not ended by an exception raised here.
        On Error Resume Next

        For Each fi In filenames.GetFiles
            ' The extension test is case-insensitive. The returned list keeps the on-disk case,
            ' but trustsign gets the lower-cased path because that is the key form. trustcomputer
            ' does not use the list.
            If fi.FullName.ToLower.EndsWith(".exe") Or fi.FullName.ToLower.EndsWith(".dll") Or fi.FullName.ToLower.EndsWith(".ocx") Then
                a.Add(fi.FullName)
                Me.trustsign(LCase(fi.FullName))
            End If

        Next
        For Each diSourceSubDir In filenames.GetDirectories
            Dim i As String
            For Each i In rec(diSourceSubDir.FullName)
                a.Add(i)
            Next
        Next
        Return (a)
    End Function

    Sub trustsystem()
        trust.Enabled = False
        getsign()
        ' Only the top level of the Windows folder is read here, and then the top level of
        ' system32; subfolders are not visited.
        Dim di As New IO.DirectoryInfo(WinPath)
        Dim diar1 As IO.FileInfo()
        diar1 = di.GetFiles("*.*")
        For Each dra As FileInfo In diar1
            ' The last three characters of the name decide. "exe" matches only in all-lower or
            ' all-upper case, while "dll" and "ocx" match in any case.
            If Microsoft.VisualBasic.Right(dra.Name, 3) = "exe" Or Microsoft.VisualBasic.Right(dra.Name, 3) = "EXE" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "dll" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "ocx" Then
                ' This exclusion applies only to the Windows folder pass; the system32 pass below
                ' has no such check.
                If dra.Name <> "ProgramManager.exe" Then
                    trustsign(LCase(dra.FullName))
                End If
            End If
        Next
        di = New IO.DirectoryInfo(SysPath)
        diar1 = di.GetFiles("*.*")
        For Each dra As FileInfo In diar1
            If Microsoft.VisualBasic.Right(dra.Name, 3) = "exe" Or Microsoft.VisualBasic.Right(dra.Name, 3) = "EXE" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "dll" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "ocx" Then
                trustsign(LCase(dra.FullName))
            End If
        Next
        writesign()
        trust.Enabled = True
    End Sub
    Sub scansystem()
        scan.Enabled = False
        ' Scanning checks the same file selection that trustsystem signs, but it never calls
        ' writesign, so sign.txt is left as it was.
        getsign()
        Dim diar1 As IO.FileInfo()
        Dim di As New IO.DirectoryInfo(WinPath)
        diar1 = di.GetFiles("*.*")
        For Each dra As FileInfo In diar1
            If Microsoft.VisualBasic.Right(dra.Name, 3) = "exe" Or Microsoft.VisualBasic.Right(dra.Name, 3) = "EXE" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "dll" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "ocx" Then
                If dra.Name <> "ProgramManager.exe" Then
                    checksign(LCase(dra.FullName))
                End If
            End If
        Next

        di = New IO.DirectoryInfo(SysPath)
        diar1 = di.GetFiles("*.*")
        For Each dra As FileInfo In diar1
            If Microsoft.VisualBasic.Right(dra.Name, 3) = "exe" Or Microsoft.VisualBasic.Right(dra.Name, 3) = "EXE" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "dll" Or Microsoft.VisualBasic.Right(dra.Name, 3).ToLower = "ocx" Then
                checksign(LCase(dra.FullName))
            End If
        Next
        ' warning.log is appended to, so it also keeps the results of earlier scans.
        Displ("See " & Path & "warning.log for warnings.")
        scan.Enabled = True
    End Sub

    Private Sub scan_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles scan.LinkClicked

        ' The bar is shown only while the pass runs; it stays painted because Displ pumps
        ' messages.
        ProgressBar1.Visible = True
        scansystem()
        ProgressBar1.Visible = False
    End Sub

    Private Sub trust_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles trust.LinkClicked

        ProgressBar1.Visible = True
        trustsystem()
        ProgressBar1.Visible = False

    End Sub

    Private Sub Dialog1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown

    End Sub

    Private Sub lbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl.Click

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ProgressBar1.Visible = True
        trustcomputer()
        ProgressBar1.Visible = False

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The path is quoted because the home folder can contain spaces. With Wait False, Shell
        ' returns without waiting for Explorer.
        Shell("explorer.exe """ & Path & "log.txt""", AppWinStyle.MinimizedFocus, False)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Shell("explorer.exe """ & Path & "warning.log""", AppWinStyle.MinimizedFocus, False)
    End Sub
End Class
