Imports System.Net
Imports System.Threading
Imports Updater

Public Class UpdaterTests
    ''' <summary>
    ''' The download test compares the saved desktop file to these 20000 bytes, byte for byte.
    ''' </summary>
    Private Shared ReadOnly Setup As Byte() = Enumerable.Range(0, 20000).Select(Function(i) CByte(i Mod 251)).ToArray()

    ''' <summary>
    ''' Serves update.xml, naming the given version, and the setup file unless told not to, at the
    ''' address that the tests' App.config gives Updater, until disposed. Other paths are not found.
    ''' </summary>
    Private Class UpdateServer
        Implements IDisposable
        Private ReadOnly listener As New HttpListener

        Public Sub New(ByVal version As String, Optional ByVal withSetup As Boolean = True)
            ' The download URL keeps its surrounding spaces, and the test expects DownloadURL to
            ' return them unchanged.
            Dim files As New Dictionary(Of String, Byte()) From {
                {"/xpmanager/update.xml", Text.Encoding.UTF8.GetBytes("<?xml version=""1.0""?><update version=""" & version &
                    """ downloadurl="" http://127.0.0.1:8765/xpmanager/setup.exe "" recentchanges=""Faster;Smaller"" />")}}
            ' Without this entry, requests for setup.exe get a 404, and the failed-download test
            ' depends on that.
            If withSetup Then files.Add("/xpmanager/setup.exe", Setup)
            listener.Prefixes.Add("http://127.0.0.1:8765/")
            listener.Start()
            Dim worker As New Thread(Sub()
                                         Try
                                             Do
                                                 ' GetContext blocks until a request arrives. Dispose
                                                 ' closes the listener, which makes this call throw,
                                                 ' and the empty Catch then ends the thread.
                                                 Dim context As HttpListenerContext = listener.GetContext()
                                                 Dim body As Byte() = Nothing
                                                 If files.TryGetValue(context.Request.Url.AbsolutePath, body) Then
                                                     context.Response.ContentLength64 = body.Length
                                                     context.Response.OutputStream.Write(body, 0, body.Length)
                                                 Else
                                                     context.Response.StatusCode = 404
                                                 End If
                                                 ' Closing the response sends it, both for served
                                                 ' files and for 404s.
                                                 context.Response.Close()
                                             Loop
                                         Catch ' the listener was closed
                                         End Try
                                     End Sub)
            ' As a background thread, a worker that is still blocked cannot keep the test process
            ' alive.
            worker.IsBackground = True
            worker.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Close()
        End Sub
    End Class

    <Fact>
    Sub OnlyANewerVersionIsAnUpdate()
        Using New UpdateServer("1.0.1")
            ' The constructor takes the running version. GetUpdateInfo reads update.xml and
            ' returns True only when the served version is newer, filling NewVersion, DownloadURL
            ' and RecentChanges.
            Dim info As New Module1.MyClsGetUpdateInfo("1.0")
            Assert.True(info.GetUpdateInfo())
            Assert.Equal("1.0.1", info.NewVersion)
            Assert.Equal(" http://127.0.0.1:8765/xpmanager/setup.exe ", info.DownloadURL)
            Assert.Equal("Faster;Smaller", info.RecentChanges)
            ' The same version as the one served is not an update.
            Assert.False(New Module1.MyClsGetUpdateInfo("1.0.1").GetUpdateInfo())
        End Using
        ' Each part counts as a number, so 1.10 comes after 1.9.
        Using New UpdateServer("1.10")
            Assert.True(New Module1.MyClsGetUpdateInfo("1.9").GetUpdateInfo())
        End Using
        Using New UpdateServer("1.9")
            ' Served 1.9 against running 1.10 is older, so there is no update.
            Assert.False(New Module1.MyClsGetUpdateInfo("1.10").GetUpdateInfo())
        End Using
    End Sub

    <Fact>
    Sub WithoutTheRunningVersionUpdaterEndsQuietly()
        WithProductValues(Nothing, Nothing,
                          Sub()
                              ' Updater.exe runs under mono from the test output folder, with
                              ' FirstUse and Password deleted, and must exit with code 0.
                              Dim updater As Process = Process.Start(New ProcessStartInfo("mono", "Updater.exe") With {
                                  .UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
                              updater.WaitForExit()
                              Assert.Equal(0, updater.ExitCode)
                          End Sub)
    End Sub

    ''' <summary>
    ''' Builds the wizard as SubMain does and presses Next the given number of times.
    ''' </summary>
    Private Function RunWizard(ByVal nextPresses As Integer) As frmUpdater
        ' leftLogo has to be set before the form is built, in the same way SubMain does it.
        SubMain.leftLogo = Updater.My.Resources.leftLogo
        Dim form As New frmUpdater("1.0")
        ' Show, unlike ShowDialog, returns at once, so the loop can press Next.
        form.Show()
        For i As Integer = 1 To nextPresses
            FindControl(Of Button)(form.AdvancedWizard1, "Next >").PerformClick()
        Next
        Return form
    End Function

    <Fact>
    Sub NextShowsTheNewVersionAndItsChanges()
        ' One Next press reaches page 2. The semicolon-separated recentchanges are shown one per
        ' line.
        Using server As New UpdateServer("2.0"), form As frmUpdater = RunWizard(1)
            Assert.True(form.WizardPage2.Visible)
            Assert.Equal("2.0", form.lblNewVersion.Text)
            Assert.Equal("Faster" & Environment.NewLine & "Smaller", form.txtRecentChanges.Text)
        End Using
    End Sub

    <Fact>
    Sub AFailedDownloadLeavesTheWizardOnItsPage()
        Using server As New UpdateServer("2.0", False), form As frmUpdater = RunWizard(2)
            ' The failed download opens a message box. Queuing the answer first lets the blocking
            ' Next click return, with OK pressed and no text typed.
            AnswerNextDialog(Nothing)
            FindControl(Of Button)(form.AdvancedWizard1, "Next >").PerformClick()
            ' The wizard stays on page 3, and Next is still enabled.
            Assert.True(form.WizardPage3.Visible)
            Assert.True(FindControl(Of Button)(form.AdvancedWizard1, "Next >").Enabled)
        End Using
    End Sub

    <Fact>
    Sub DownloadLeavesTheSetupFileOnTheDesktop()
        ' Windows always has a desktop folder; here it may have to be made.
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' This records whether the test created the desktop folder, so that Finally removes only a
        ' folder it made.
        Dim madeDesktop As Boolean = Not IO.Directory.Exists(desktop)
        IO.Directory.CreateDirectory(desktop)
        Try
            Using server As New UpdateServer("2.0"), form As frmUpdater = RunWizard(3)
                Assert.True(form.WizardPage4.Visible)
                ' The third Next press downloads setup.exe, saves it as xpmanager.exe on the
                ' desktop and moves the wizard to page 4.
                Assert.Equal(Setup, IO.File.ReadAllBytes(IO.Path.Combine(desktop, "xpmanager.exe")))
            End Using
        Finally
            ' File.Delete does not throw when the file is missing, so cleanup still works after a
            ' failed download.
            IO.File.Delete(IO.Path.Combine(desktop, "xpmanager.exe"))
            If madeDesktop Then IO.Directory.Delete(desktop)
        End Try
    End Sub
End Class
