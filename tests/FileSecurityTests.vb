Imports FileSecurity

''' <summary>
''' xUnit builds a new instance for each test and calls Dispose after it, so each test gets a fresh
''' temp folder and the two registry trees are put back.
''' </summary>
Public Class FileSecurityTests
    Implements IDisposable

    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' The key trees are saved when the instance is built, before any test can write them, and the
    ''' returned actions run in Dispose.
    ''' </summary>
    Private ReadOnly restoreKeys As Action() = {SaveKeyTree(Registry.ClassesRoot, ".lock"), SaveKeyTree(Registry.ClassesRoot, "LockFile")}

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        For Each restore As Action In restoreKeys
            restore()
        Next
    End Sub

    ''' <summary>
    ''' Writes length random bytes; seeding Random with the length gives the same content on every
    ''' run for a given size.
    ''' </summary>
    Private Function NewFile(ByVal name As String, ByVal length As Integer) As String
        Dim path As String = IO.Path.Combine(folder, name)
        ' Creating the parent folder lets names such as "sub/a" or "x/y/c" make nested folders.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        Dim bytes(length - 1) As Byte
        Call New Random(length).NextBytes(bytes)
        IO.File.WriteAllBytes(path, bytes)
        Return path
    End Function

    Private Sub HardLink(ByVal file As String, ByVal link As String)
        ' Runs ln and waits, so the hard link exists before the test goes on; the link keeps the
        ' data after the original name is deleted.
        Process.Start("ln", String.Format("""{0}"" ""{1}""", file, link)).WaitForExit()
    End Sub

    ''' <summary>
    ''' Opens frmEncrypt on the given paths, as Main does for a command line, and runs one button
    ''' with the given password.
    ''' </summary>
    Private Sub RunEncryptForm(ByVal paths As String(), ByVal password As String, ByVal encrypt As Boolean)
        ' Both are set before the form is built and shown, so the form takes these paths as its
        ' selection.
        Module2.haveComArg = True
        Module2.SelectedFileOrDir = paths
        Using form As New frmEncrypt
            form.chkAutoClose.Checked = False
            form.Show()
            ' The answer is arranged before the button is pressed, because the password dialog
            ' opens inside the click.
            AnswerNextDialog(password)
            If encrypt Then form.btnEncryptData.PerformClick() Else form.btnDecryptData.PerformClick()
        End Using
    End Sub

    <Fact>
    Sub EncryptThenDecryptGivesBackTheFiles()
        ' Two sizes make encryption and decryption run over files of different lengths.
        Dim a As String = NewFile("a.txt", 250), b As String = NewFile("b.bin", 1000)
        Dim bytesA As Byte() = IO.File.ReadAllBytes(a), bytesB As Byte() = IO.File.ReadAllBytes(b)
        RunEncryptForm({a, b}, "secret", True)
        ' Encrypting removes the originals and leaves only the name.lock files.
        Assert.False(IO.File.Exists(a) OrElse IO.File.Exists(b))
        ' Decrypting the .lock names must restore the original bytes and remove the .lock files.
        RunEncryptForm({a & ".lock", b & ".lock"}, "secret", False)
        Assert.Equal(bytesA, IO.File.ReadAllBytes(a))
        Assert.Equal(bytesB, IO.File.ReadAllBytes(b))
        Assert.False(IO.File.Exists(a & ".lock") OrElse IO.File.Exists(b & ".lock"))
    End Sub

    <Fact>
    Sub AnEmptyPasswordDoesNothing()
        Dim a As String = NewFile("a.txt", 10)
        ' An empty password is what frmPWD's Cancel leaves, so the file must stay as it is and no
        ' .lock file may appear.
        RunEncryptForm({a}, "", True)
        Assert.True(IO.File.Exists(a))
        Assert.False(IO.File.Exists(a & ".lock"))
    End Sub

    <Fact>
    Sub OnlyLockFilesReadAsEncryptedAndAWrongPasswordKeepsThem()
        Dim a As String = NewFile("a.txt", 300)
        Dim objFE As New MyClsEncryptFile, bar As New ProgressBar
        ' Only the .lock file reads as encrypted, and the plain file does not.
        Assert.False(objFE.IsEncrypted(a))
        Assert.True(objFE.EncryptFiles(a, "secret", bar))
        Assert.True(objFE.IsEncrypted(a & ".lock"))
        ' A wrong password gives False, keeps the .lock file and writes no plain file.
        Assert.False(objFE.DecryptFiles(a & ".lock", "other", bar))
        Assert.True(IO.File.Exists(a & ".lock"))
        Assert.False(IO.File.Exists(a))
        ' A file that already holds the plain name, or that a name without the dot points at, is
        ' left as it is.
        Dim other As Byte() = IO.File.ReadAllBytes(NewFile("a.txt", 20))
        Assert.False(objFE.DecryptFiles(a & ".lock", "other", bar))
        IO.File.Copy(a & ".lock", a & "block")
        objFE.DecryptFiles(a & "block", "other", bar)
        ' a.txt still holds the 20 bytes written before both attempts.
        Assert.Equal(other, IO.File.ReadAllBytes(a))
    End Sub

    <Fact>
    Sub PasswordsLongerThanSixteenCharactersWork()
        Dim objFE As New MyClsEncryptFile, bar As New ProgressBar
        ' Passwords of twenty and forty characters check that lengths past sixteen still
        ' round-trip.
        For Each password As String In {"twenty characters ok", "a password of forty characters in length"}
            ' Each pass rewrites a.txt with the same length and seed, so both passes start from
            ' the same content.
            Dim a As String = NewFile("a.txt", 300), bytes As Byte() = IO.File.ReadAllBytes(a)
            Assert.True(objFE.EncryptFiles(a, password, bar))
            Assert.True(objFE.DecryptFiles(a & ".lock", password, bar))
            Assert.Equal(bytes, IO.File.ReadAllBytes(a))
        Next
    End Sub

    ''' <summary>
    ''' A hard link to each file keeps what the shredder wrote after the file is deleted.
    ''' </summary>
    <Fact>
    Sub OneShredderOverwritesEveryFileBeforeDeletingIt()
        ' The assertion below expects 300 zero bytes for the 250-byte file and 200 for the
        ' 120-byte one, so the overwrite is longer than the file.
        Dim files As String() = {NewFile("long", 250), NewFile("short", 120)}
        Dim shredder As New MyClsShredFiles, bar As New ProgressBar
        For Each file As String In files
            HardLink(file, file & ".link")
        Next
        For Each file As String In files
            Assert.True(shredder.shredFiles(file, bar))
            Assert.False(IO.File.Exists(file))
            ' The link still holds what the shredder wrote before the delete, because deleting
            ' removes only the name.
            Dim written As Byte() = IO.File.ReadAllBytes(file & ".link")
            Assert.Equal(If(file.EndsWith("long"), 300, 200), written.Length)
            Assert.All(written, Sub(b) Assert.Equal(0, b))
        Next
    End Sub

    <Fact>
    Sub ShredderRemovesAFolderWithItsFiles()
        ' The links go in a sibling folder so that they survive the removal of the shredded
        ' folder.
        Dim links As String = folder & ".links"
        IO.Directory.CreateDirectory(links)
        For Each file As String In {NewFile(IO.Path.Combine("sub", "a"), 10), NewFile("b", 10)}
            HardLink(file, IO.Path.Combine(links, IO.Path.GetFileName(file)))
        Next
        Module2.haveComArg = True
        Module2.SelectedFileOrDir = {folder}
        Using form As New frmShred
            form.chkDoneClose.Checked = False
            form.Show()
            ' The form lists the nested file as well as the top-level one.
            Assert.Equal(2, form.livSelFile.Items.Count)
            ' The confirmation is answered Yes before Shred is clicked.
            AnswerNextDialog(Nothing, "Yes")
            form.btnShred.PerformClick()
        End Using
        Assert.False(IO.Directory.Exists(folder))
        ' Both links remain, and each holds only zeros.
        Assert.Equal(2, IO.Directory.GetFiles(links).Length)
        For Each link As String In IO.Directory.GetFiles(links)
            Assert.All(IO.File.ReadAllBytes(link), Sub(b) Assert.Equal(0, b))
        Next
        IO.Directory.Delete(links, True)
    End Sub

    <Fact>
    Sub AFolderWithAFileThatFailsToShredIsKept()
        Dim a As String = NewFile(IO.Path.Combine("sub", "a"), 10), b As String = NewFile("b", 10)
        Dim bytes As Byte() = IO.File.ReadAllBytes(b)
        Module2.haveComArg = True
        Module2.SelectedFileOrDir = {folder}
        ' Held open, b cannot be opened for writing, so it fails to shred.
        Using open As New IO.FileStream(b, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None), form As New frmShred
            form.chkDoneClose.Checked = False
            form.Show()
            AnswerNextDialog(Nothing, "Yes")
            form.btnShred.PerformClick()
            ' After the run the list holds just these two rows, b and then the folder, each marked
            ' Aborted.
            Assert.Equal({b & " Aborted", folder & " Aborted"}, form.livSelFile.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text))
        End Using
        ' a is shredded even though b fails, and b keeps its bytes.
        Assert.False(IO.File.Exists(a))
        Assert.Equal(bytes, IO.File.ReadAllBytes(b))
    End Sub

    <Fact>
    Sub ShadeFillsTheWholeBackgroundOfAPlacedControl()
        ' The label is placed at 50,30, away from the origin, so the test sees whether the shade
        ' covers the label's own area starting from its top-left corner.
        Dim label As New Label With {.Location = New Point(50, 30), .Size = New Size(100, 40)}
        DrawShadeColor(label, Color.Red, Color.Blue)
        Dim shade As Bitmap = CType(label.BackgroundImage, Bitmap)
        ' Pixels near opposite corners must not be black, which shows that the shade reaches both
        ' ends.
        Assert.NotEqual(Color.Black.ToArgb(), shade.GetPixel(1, 1).ToArgb())
        Assert.NotEqual(Color.Black.ToArgb(), shade.GetPixel(98, 38).ToArgb())
    End Sub

    <Fact>
    Sub GetFolderFilesCollectsNestedFolders()
        ' The files lie one, two and three levels deep, and the collector must find all of them.
        Dim files As String() = {NewFile("a", 1), NewFile("x/b", 1), NewFile("x/y/c", 1)}
        Dim collector As New Module2.getFolderFiles
        collector.getFiles(folder)
        ' Both sides are sorted because the order of collection is not checked.
        Assert.Equal(files.OrderBy(Function(f) f), collector.fileName.OrderBy(Function(f) f))
    End Sub

    <Fact>
    Sub FileAssociationWritesTheTypeAsWindowsReadsIt()
        Dim objFile As New FileAssociation
        With objFile
            .Extension = "lock"
            .ContentType = "application/fileSecurity"
            .FullName = "Encrypted file"
            .ProperName = "LockFile"
            .IconPath = "/opt/app.exe"
            .IconIndex = 2
            .AddCommand("open", "/opt/app.exe")
            ' Create writes under HKEY_CLASSES_ROOT, and Dispose restores the saved keys
            ' afterwards.
            .Create()
        End With
        Dim read = Function(path As String, name As String)
                       Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(path)
                           Return key.GetValue(name)
                       End Using
                   End Function
        Assert.Equal("LockFile", read(".lock", ""))
        Assert.Equal("application/fileSecurity", read(".lock", "Content Type"))
        Assert.Equal("Encrypted file", read("LockFile", ""))
        ' DefaultIcon holds the path and the index joined by a comma.
        Assert.Equal("/opt/app.exe,2", read("LockFile\DefaultIcon", ""))
        ' Each command is stored as the default value of shell\caption\command.
        Assert.Equal("/opt/app.exe", read("LockFile\shell\open\command", ""))
    End Sub
End Class
