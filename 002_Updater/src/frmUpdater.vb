''' <summary>
''' A wizard form that asks a server whether a newer version exists, downloads the new installer to
''' the desktop, then ends the running program by its process name and starts the installer.
''' ConnectServer fills downloadURL and the version page, and DownloadFile uses that URL, so the
''' server check on page 0 must succeed before the download page can run. The downloader's event
''' handlers set downCompleted or downError, and the Next handler waits on those flags while pumping
''' messages.
''' </summary>
Public Class frmUpdater
    '---原版本号---
    Dim oriVersion As String
    '---文件下载地址---
    Dim downloadURL As String
    '---下载完成---
    Dim downCompleted As Boolean = False
    '---下载失败的原因---
    Dim downError As String = Nothing

    '---构造函数---
    Public Sub New(ByVal OriginalVersion As String)
        ' The given version is kept for the update-info query and for the current-version label.
        MyBase.New()

        '此调用是设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化。
        oriVersion = OriginalVersion
    End Sub

    ''' <summary>
    ''' End stops the whole application, so closing the form, including through Cancel, ends the
    ''' updater at once.
    ''' </summary>
    Private Sub frmUpdater_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub

    Private Sub frmUpdater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---检查实例是否运行---
        Me.Text = My.Application.Info.ProductName & " " & _
                  My.Application.Info.Version.Major & "." & _
                  My.Application.Info.Version.Minor
        ' A second instance shows a notice and exits before any page is set up.
        If PCL.InstanceRunning.prevInstance Then
            MessageBox.Show(Me.Text & " is running!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End If

        '---加载窗体图片---
        PictureBox1.Image = leftLogo
        PictureBox2.Image = leftLogo
        PictureBox3.Image = leftLogo
        PictureBox4.Image = leftLogo
    End Sub

    Private Sub AdvancedWizard1_Next(ByVal sender As Object, ByVal e As ScbSoftware.Windows.Forms.WizardEventArgs) Handles AdvancedWizard1.Next
        ' Only pages 0 and 2 do real work: page 0 checks the server and page 2 downloads.
        Select Case e.CurrentTabIndex
            Case 0
                ' The page change is refused first, so the wizard stays on page 0 unless
                ' ConnectServer returns True.
                e.AllowPageChange = False
                If ConnectServer() Then
                    e.AllowPageChange = True
                Else
                    MessageBox.Show("No updates available!", "Finish", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case 1
                PanDownStatus.Visible = False
            Case 2
                e.AllowPageChange = False
                PanDownStatus.Visible = True

                ' Navigation is disabled because the wait loop below still handles clicks through
                ' DoEvents.
                AdvancedWizard1.BackButtonEnabled = False
                AdvancedWizard1.NextButtonEnabled = False

                DownloadFile()
                ' DoEvents lets the downloader's events run; the loop ends once either handler
                ' sets its flag.
                While Not downCompleted AndAlso downError Is Nothing
                    Application.DoEvents()
                End While
                If downError IsNot Nothing Then
                    MessageBox.Show(downError, "Download failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Clearing the error lets a retry wait again instead of ending the loop at
                    ' once.
                    downError = Nothing
                    PanDownStatus.Visible = False
                    AdvancedWizard1.BackButtonEnabled = True
                    AdvancedWizard1.NextButtonEnabled = True
                    Exit Sub
                End If

                Threading.Thread.Sleep(3000)
                PanDownStatus.Visible = False
                ' Resetting the flag makes a later download wait for its own completion.
                downCompleted = False
                e.AllowPageChange = True

        End Select
    End Sub

    Private Sub AdvancedWizard1_Cancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvancedWizard1.Cancel
        Me.Close()
    End Sub

    Private Sub AdvancedWizard1_Finish(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvancedWizard1.Finish
        '---kill原程序---
        Try
            ' Indexing (0) throws when no such process runs, and the empty Catch lets Finish go on
            ' to start the installer.
            Dim ps As Process = Process.GetProcessesByName("WinXP Manager")(0)
            ps.Kill()
            ps.WaitForExit()
        Catch ex As Exception
        End Try


        '---运行安装程序---
        Dim psNew As Process
        Try
            psNew = New Process
            ' This path matches the file DownloadFile writes.
            psNew.StartInfo.FileName = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\xpmanager.exe"
            psNew.Start()

            ' The updater waits for a process handle, then End exits so only the installer keeps
            ' running.
            While psNew.Handle.ToInt64 = 0
                Application.DoEvents()
            End While
            End
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The result is only set on success, so any failed or empty query returns False and shows "No
    ''' updates available!".
    ''' </summary>
    Private Function ConnectServer() As Boolean
        Me.Cursor = Cursors.WaitCursor
        picConSer.Visible = True
        lblConSer.Visible = True
        Application.DoEvents()

        Dim infogetter As New MyClsGetUpdateInfo(oriVersion)
        With infogetter
            If .GetUpdateInfo Then
                lblOriVer.Text = "Current Version:   " & oriVersion
                lblNewVersion.Text = .NewVersion
                ' Changes come semicolon-separated, so "a;b" shows as two lines.
                txtRecentChanges.Text = .RecentChanges.Replace(";", Environment.NewLine)
                downloadURL = Trim(.DownloadURL)
                ConnectServer = True
            End If
        End With
        picConSer.Visible = False
        lblConSer.Visible = False
        Me.Cursor = Cursors.Default
    End Function

    Private Sub DownloadFile()
        Dim desktop As String
        desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim fileName As String = desktop & "\xpmanager.exe"
        Try
            ' An old file is removed first, and errors from the delete are ignored.
            IO.File.Delete(fileName)
        Catch ex As Exception

        End Try
        Downloader1.Download(downloadURL, fileName, True, True)
    End Sub

    Private Sub Downloader1_DownloadStatus(ByVal PercentComplete As Integer, ByVal BytesTransferred As Integer, ByVal TotalBytes As Integer) Handles Downloader1.DownloadStatus
        '---downloading---
        ProgressBar1.Value = PercentComplete
        lblPercent.Text = ProgressBar1.Value & " %"

        '---denote downlod completed---
        If BytesTransferred = TotalBytes Then
            Downloader1.Cancel()
            downCompleted = True
        End If
    End Sub

    Private Sub Downloader1_DownloadFailed(ByVal Message As String) Handles Downloader1.DownloadFailed
        ' Any message ends the wait loop and is shown in the Next handler.
        downError = Message
    End Sub

    Private Sub lnkEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked
        ' The subject carries the new version label's text.
        Dim supportMail As String = "mailto:support@vendor.example" & "?subject=Request new code for WinXP Manager " & lblNewVersion.Text
        Try
            Process.Start(supportMail)
        Catch
            MessageBox.Show("failed in sending email!")
        End Try
    End Sub
End Class
