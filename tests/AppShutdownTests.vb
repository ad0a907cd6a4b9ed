Imports AppShutdown

Public Class AppShutdownTests
    <Fact>
    Sub ListsAStartedProcessButNoSystemProcess()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        ' Copies of /bin/sleep under two names give the test processes whose names it controls;
        ' the one named explorer.exe must be left out of the list.
        IO.File.Copy("/bin/sleep", IO.Path.Combine(folder, "mytool"))
        IO.File.Copy("/bin/sleep", IO.Path.Combine(folder, "explorer.exe"))
        ' Each copy sleeps for 30 seconds, which is long enough to outlive the form's first
        ' listing.
        Dim tool As Process = Process.Start(IO.Path.Combine(folder, "mytool"), "30")
        Dim system As Process = Process.Start(IO.Path.Combine(folder, "explorer.exe"), "30")
        Try
            Using form As New frmMain
                form.Show()
                ' The second column of each row holds the process id as text.
                Dim ids As List(Of String) = form.livPrograms.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
                Assert.Contains(CStr(tool.Id), ids)
                Assert.DoesNotContain(CStr(system.Id), ids)
            End Using
        Finally
            ' Killing in Finally stops the sleepers even when an assertion fails, and the folder
            ' is deleted last.
            tool.Kill()
            system.Kill()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Sub WatchingReadsTheProcessorUseOfTheSelectedProcess()
        ' One shell spins in an endless loop and keeps a processor busy, while the other sleeps
        ' and uses next to none.
        Dim busy As Process = Process.Start("bash", "-c ""while :; do :; done""")
        Dim idle As Process = Process.Start("bash", "-c ""sleep 30; :""")
        Try
            Using form As New frmMain
                form.Show()
                ' The idle process must read 0% and the busy one must read anything but 0%.
                Assert.EndsWith(": 0%", ReadUsage(form, idle))
                Assert.DoesNotMatch(": 0%$", ReadUsage(form, busy))
            End Using
        Finally
            busy.Kill()
            idle.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Selects the row of the given process and gives the timer three ticks to read its use.
    ''' </summary>
    Private Function ReadUsage(ByVal form As frmMain, ByVal watched As Process) As String
        form.livPrograms.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = CStr(watched.Id)).Selected = True
        ' Pumping messages for 3.5 seconds lets the form's timer tick while the test waits; Sleep
        ' keeps the loop from spinning.
        Dim readUntil As Date = Now.AddSeconds(3.5)
        While Now < readUntil
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return form.lblCpuTip.Text
    End Function

    <Fact>
    Sub EndKeyOntoAnEndedApplicationBuildsTheListAgain()
        Using form As New frmMain
            form.Show()
            ' Adds a row for an application that has already ended, so selecting it and pressing
            ' End finds no process.
            form.livPrograms.Items.Add(New ListViewItem({"ended", "99999999"}))
            form.livPrograms.Items(0).Selected = True
            Dim endKey As Message = Message.Create(form.livPrograms.Handle, &H100, New IntPtr(Keys.End), IntPtr.Zero)
            ' PreProcessMessage hands the End key to the list as if it had been typed, without a
            ' real keyboard.
            form.livPrograms.PreProcessMessage(endKey)
            Application.DoEvents()
            Assert.DoesNotContain("99999999", form.livPrograms.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            ' After the rebuild nothing is selected, so OK is disabled and the label falls back to
            ' its bare caption.
            Assert.False(form.btnOK.Enabled)
            Assert.Equal("Watched Application:", form.lblProcessName.Text)
        End Using
    End Sub

    <Fact>
    Sub GetFilePathStartsAtTheDriveLetterOrGivesNothing()
        ' The "\??\" prefix is dropped so that the path starts at the drive letter; a path with no
        ' drive letter gives Nothing.
        Assert.Equal("C:\Tools\a.exe", Module1.GetFilePath("\??\C:\Tools\a.exe"))
        Assert.Null(Module1.GetFilePath("/usr/bin/a"))
    End Sub
End Class
