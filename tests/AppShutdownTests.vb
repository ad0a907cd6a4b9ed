Imports AppShutdown

Public Class AppShutdownTests
    <Fact>
    Sub ListsAStartedProcessButNoSystemProcess()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        IO.File.Copy("/bin/sleep", IO.Path.Combine(folder, "mytool"))
        IO.File.Copy("/bin/sleep", IO.Path.Combine(folder, "explorer.exe"))
        Dim tool As Process = Process.Start(IO.Path.Combine(folder, "mytool"), "30")
        Dim system As Process = Process.Start(IO.Path.Combine(folder, "explorer.exe"), "30")
        Try
            Using form As New frmMain
                form.Show()
                Dim ids As List(Of String) = form.livPrograms.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
                Assert.Contains(CStr(tool.Id), ids)
                Assert.DoesNotContain(CStr(system.Id), ids)
            End Using
        Finally
            tool.Kill()
            system.Kill()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Sub GetFilePathStartsAtTheDriveLetterOrGivesNothing()
        Assert.Equal("C:\Tools\a.exe", Module1.GetFilePath("\??\C:\Tools\a.exe"))
        Assert.Null(Module1.GetFilePath("/usr/bin/a"))
    End Sub
End Class
