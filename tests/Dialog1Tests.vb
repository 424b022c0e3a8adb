<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Dialog1Tests
    ' A new lowercase folder under the temporary folder; the program keys files by LCase paths.
    Friend Shared Function NewFolder() As String
        Dim dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "pm" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Private Shared Function NewDialog(ByVal home As String, ByVal win As String) As ProgramManager.Dialog1
        Dim dlg As New ProgramManager.Dialog1
        ' Path gets a trailing slash because the program joins file names straight onto it;
        ' WinPath and SysPath are bare folders.
        dlg.Path = home & "/"
        dlg.WinPath = win
        dlg.SysPath = win & "/system32"
        Return dlg
    End Function

    <Fact>
    Public Sub TrustThenScanReportsJustTheModifiedAndTheNewFile()
        Dim home As String = NewFolder(), win As String = NewFolder()
        Directory.CreateDirectory(win & "/system32")
        ' Only a.exe, b.dll, c.ocx and e.DLL are expected to be signed: the text files and
        ' ProgramManager.exe are left out, and the upper-case extension still counts.
        For Each name As String In {"a.exe", "b.dll", "c.ocx", "notes.txt", "ProgramManager.exe", "system32/d.exe", "system32/e.DLL", "system32/f.txt"}
            File.WriteAllText(win & "/" & name, name)
        Next
        ' A file held open by another program can't be read; both passes skip it and go on.
        Dim locked As New FileStream(win & "/system32/d.exe", FileMode.Open, FileAccess.Read, FileShare.None)
        Dim dlg As ProgramManager.Dialog1 = NewDialog(home, win)
        dlg.trustsystem()
        ' The trust control is expected to be enabled once the pass returns.
        Assert.True(dlg.trust.Enabled)
        locked.Close()

        Dim check As ProgramManager.Dialog1 = NewDialog(home, win)
        check.getsign()
        Dim keys As New List(Of String)
        For Each key As String In check.code.Keys
            keys.Add(key)
        Next
        keys.Sort()
        ' e.DLL comes back as e.dll since keys are lowercased, and d.exe is missing because it was
        ' locked during the trust pass.
        Assert.Equal({win & "/a.exe", win & "/b.dll", win & "/c.ocx", win & "/system32/e.dll"}, keys.ToArray())

        ' Kept so the last assertion can show that a scan leaves sign.txt byte-for-byte unchanged.
        Dim signed() As Byte = File.ReadAllBytes(home & "/sign.txt")
        File.AppendAllText(win & "/b.dll", "changed")
        File.WriteAllText(win & "/system32/g.ocx", "added")
        locked = New FileStream(win & "/system32/d.exe", FileMode.Open, FileAccess.Read, FileShare.None)
        Dim scan As ProgramManager.Dialog1 = NewDialog(home, win)
        scan.scansystem()
        locked.Close()
        Assert.True(scan.scan.Enabled)
        ' Each expected line is wrapped in quotes with no time prefix; the locked d.exe gives
        ' neither a New nor a Modified line.
        Assert.Equal({"""" & win & "/b.dll  Modified""", """" & win & "/system32/g.ocx  New"""}, File.ReadAllLines(home & "/warning.log"))
        Assert.Equal(signed, File.ReadAllBytes(home & "/sign.txt"))
    End Sub

    <Fact>
    Public Sub TrustAllWalksEveryLevelAndSignaturesReadBack()
        Dim home As String = NewFolder(), root As String = NewFolder()
        Directory.CreateDirectory(root & "/sub/deeper")
        For Each name As String In {"a.exe", "sub/b.dll", "sub/x.txt", "sub/deeper/c.ocx"}
            File.WriteAllText(root & "/" & name, name)
        Next
        Dim dlg As ProgramManager.Dialog1 = NewDialog(home, root)
        ' Three files at three depths count, while sub/x.txt does not; rec also fills dlg.code,
        ' which writesign then saves.
        Assert.Equal(3, dlg.rec(root).Count)
        dlg.writesign()

        Dim check As ProgramManager.Dialog1 = NewDialog(home, root)
        check.getsign()
        Assert.Equal(3, check.code.Count)
        Assert.True(check.code.Contains(root & "/sub/deeper/c.ocx"))
        ' The signature read back from sign.txt equals the one computed, so it survives the round
        ' trip.
        Assert.Equal(dlg.code(root & "/sub/b.dll"), check.code(root & "/sub/b.dll"))
    End Sub

    <Fact>
    Public Sub TrustKeepsTheSignaturesThatSignTxtStillHolds()
        Dim home As String = NewFolder(), win As String = NewFolder()
        Directory.CreateDirectory(win & "/system32")
        File.WriteAllText(win & "/a.exe", "a")
        File.WriteAllText(win & "/b.exe", "b")
        NewDialog(home, win).trustsystem()
        ' With both files gone, the entries counted next can only come from sign.txt.
        File.Delete(win & "/a.exe")
        File.Delete(win & "/b.exe")
        Dim check As ProgramManager.Dialog1 = NewDialog(home, win)
        ' Another program reading sign.txt doesn't stop it being read.
        Using reader As New FileStream(home & "/sign.txt", FileMode.Open, FileAccess.Read, FileShare.Read)
            check.getsign()
        End Using
        Assert.Equal(2, check.code.Count)

        ' Cut short in the last entry: a trust pass keeps the entry before the cut.
        Dim signed() As Byte = File.ReadAllBytes(home & "/sign.txt")
        ' Cutting five bytes damages only the last entry.
        File.WriteAllBytes(home & "/sign.txt", signed.Take(signed.Length - 5).ToArray())
        NewDialog(home, win).trustsystem()
        ' The same instance held two entries before, so getsign replaces code rather than adding
        ' to it.
        check.getsign()
        Assert.Equal(1, check.code.Count)
    End Sub
End Class
