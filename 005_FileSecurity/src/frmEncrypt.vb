' Registers a ".lock" file association, then fills a list view with every file named in
' SelectedFileOrDir, expanding each folder through getFolderFiles and marking each row "Pending".
' The Encrypt and Decrypt buttons show frmPWD modally and then read the password from the shared
' strPWD, where an empty value means no run. Each row is passed to MyClsEncryptFile together with
' the shared progress bar, and its status column and icon are updated. StartWork and EndWork
' bracket a run by disabling and restoring the buttons, and EndWork ends the process when
' auto-close is checked.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports PCL


Partial Public Class frmEncrypt

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "  Instance objects  "
    Private objFE As New MyClsEncryptFile
    ''' <summary>
    ''' Two-slot buffer reused for every row: slot 0 holds the path and slot 1 the status text,
    ''' filled again before each ListViewItem is built.
    ''' </summary>
    Private arrItem(1) As String
    ''' <summary>
    ''' Shared between the loading loop and both button loops, which use it as their For Each
    ''' variable.
    ''' </summary>
    Private ObjLVI As ListViewItem
    Private objGetFolderFiles As New getFolderFiles()
#End Region

#Region "  Functions"

    Private Sub frmEncrypt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs on every load, pointing the "open" command and icon 0 of the association at this
        ' executable.
        Dim objFile As New FileAssociation
        With objFile
            .Extension = "lock"
            .ContentType = "application/fileSecurity"
            .FullName = "WinXP Manager encrypted files!"
            .ProperName = "LockFile"
            .IconPath = Application.ExecutablePath
            .IconIndex = 0
            .AddCommand("open", Application.ExecutablePath)
            .Create()
        End With

        If haveComArg Then
            Me.btnBack.Visible = False
        Else
            Me.btnBack.Visible = True
        End If
        ' Showing the form and pumping messages first lets it paint before a long folder listing
        ' begins.
        Me.Show()
        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim i As Integer
        Dim strSelFile As String
        Dim strFiles As String
        For Each strSelFile In SelectedFileOrDir
            ' Anything that is not an existing directory counts as a file, so a missing path still
            ' gets a row.
            If IsFileOrDir(strSelFile) = "File" Then
                Try
                    arrItem(0) = strSelFile
                    arrItem(1) = "Pending"
                    ObjLVI = New ListViewItem(arrItem)
                    ' Every row appends its own icon, and ImageIndex = Count - 1 points at that
                    ' new image; for example, if Count is 5 after the add, the row uses index 4.
                    ' If fetching the icon throws, the Catch skips the entry, so it gets no row
                    ' and is not counted.
                    Me.ILEncrypt.Images.Add(MyClsIcon.GetDefaultIcon(arrItem(0), MyClsIcon.IconSize.Small_Size, ""))
                    ObjLVI.ImageIndex = Me.ILEncrypt.Images.Count - 1
                    Me.livSelFile.Items.Add(ObjLVI)
                    System.Windows.Forms.Application.DoEvents()
                    i += 1
                    Me.sbpDec.Text = "Received files " & i
                    System.Windows.Forms.Application.DoEvents()
                Catch
                End Try
            Else
                Try
                    objGetFolderFiles.getFiles(strSelFile)
                    For Each strFiles In objGetFolderFiles.fileName
                        Try
                            arrItem(0) = strFiles
                            arrItem(1) = "Pending"
                            ObjLVI = New ListViewItem(arrItem)
                            Me.ILEncrypt.Images.Add(MyClsIcon.GetDefaultIcon(arrItem(0), MyClsIcon.IconSize.Small_Size, ""))
                            ObjLVI.ImageIndex = Me.ILEncrypt.Images.Count - 1
                            Me.livSelFile.Items.Add(ObjLVI)
                            System.Windows.Forms.Application.DoEvents()
                            i += 1
                            Me.sbpDec.Text = "Received files " & i
                            System.Windows.Forms.Application.DoEvents()
                        Catch
                        End Try
                    Next
                Catch
                End Try
                ' Cleared after each folder so that the next folder's listing starts from an empty
                ' list.
                objGetFolderFiles.fileName = Nothing
            End If
        Next
        Me.Cursor = Cursors.Default
        ' This shows the rows actually added, which can be fewer than the selected paths when
        ' entries failed.
        Me.sbpDec.Text = Me.livSelFile.Items.Count & " files selected."
    End Sub

    Private Sub frmEncrypt_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' End follows Application.Exit so that the process terminates at once, even if other forms
        ' are still open.
        Application.Exit()
        End
    End Sub

    Private Sub btnEncryptData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncryptData.Click
        If Me.livSelFile.Items.Count = 0 Then
            Dim strMsg As String = "No files to be encrypted!"
            MessageBox.Show(strMsg, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim frmPWD As New frmPWD()
            frmPWD.ShowDialog()
            ' An empty password, such as when the password dialog is dismissed, skips the whole
            ' run.
            If strPWD <> "" Then
                Me.StartWork()
                Me.Text = "Encrypting..."
                For Each ObjLVI In Me.livSelFile.Items
                    ' An exception on one item marks that row Aborted and the loop goes on.
                    Try
                        Me.sbpDec.Text = ObjLVI.Text
                        System.Windows.Forms.Application.DoEvents()
                        ' The icon is cleared while a row is in progress; afterwards index 0 marks
                        ' success or a skip and index 1 marks a failure.
                        ObjLVI.ImageIndex = -1
                        ObjLVI.SubItems.Item(1).Text = "Encrypting..."
                        Me.livSelFile.Focus()
                        ObjLVI.Selected = True
                        ObjLVI.EnsureVisible()
                        System.Windows.Forms.Application.DoEvents()
                        ' Files already reported as encrypted are not encrypted again and are
                        ' marked "Once Encrypted".
                        If Me.objFE.IsEncrypted(ObjLVI.Text) = False Then
                            If Me.objFE.EncryptFiles(ObjLVI.Text, strPWD, Me.pbEncrypt) = True Then
                                ObjLVI.SubItems.Item(1).Text = "E/ Successfully"
                                ObjLVI.ImageIndex = 0
                            Else
                                ObjLVI.SubItems.Item(1).Text = "Aborted"
                                ObjLVI.ImageIndex = 1
                            End If
                        Else
                            ObjLVI.SubItems.Item(1).Text = "Once Encrypted"
                            ObjLVI.ImageIndex = 0
                        End If
                        ObjLVI.Selected = False
                    Catch
                        ObjLVI.SubItems.Item(1).Text = "Aborted"
                        ObjLVI.ImageIndex = 1
                    End Try
                Next
                Me.EndWork("Encrypt files finished!")
            End If
        End If
    End Sub

    Private Sub btnDecryptData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecryptData.Click
        If Me.livSelFile.Items.Count = 0 Then
            Dim strMsg As String = "No files to be decrypted!"
            MessageBox.Show(strMsg, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim frmPWD As New frmPWD()
            frmPWD.ShowDialog()
            If strPWD <> "" Then
                Me.StartWork()
                Me.Text = "Decrypting..."
                For Each ObjLVI In Me.livSelFile.Items
                    Try
                        Me.sbpDec.Text = ObjLVI.Text
                        System.Windows.Forms.Application.DoEvents()
                        ObjLVI.ImageIndex = -1
                        ObjLVI.SubItems.Item(1).Text = "Decrypting..."
                        Me.livSelFile.Focus()
                        ObjLVI.Selected = True
                        ObjLVI.EnsureVisible()
                        System.Windows.Forms.Application.DoEvents()
                        ' Only files reported as encrypted are decrypted; the rest are marked
                        ' "UnEncrypted" with icon 1.
                        If Me.objFE.IsEncrypted(ObjLVI.Text) Then
                            ' A False result is taken as a wrong password and stops the whole run.
                            ' Buttons are restored by hand and EndWork is skipped, so strPWD, the
                            ' "Decrypting..." title and any auto-close setting stay untouched, and
                            ' later rows keep their "Pending" status.
                            If Me.objFE.DecryptFiles(ObjLVI.Text, strPWD, Me.pbEncrypt) = True Then
                                ObjLVI.SubItems.Item(1).Text = "D/ Successfully"
                                ObjLVI.ImageIndex = 0
                            Else
                                ObjLVI.SubItems.Item(1).Text = "Password Error"
                                MessageBox.Show("Password Error!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Me.btnEncryptData.Enabled = True
                                Me.btnDecryptData.Enabled = True
                                Me.btnBack.Enabled = True
                                Me.pbEncrypt.Visible = False
                                Exit Sub
                            End If
                        Else
                            ObjLVI.SubItems.Item(1).Text = "UnEncrypted"
                            ObjLVI.ImageIndex = 1
                        End If
                        ObjLVI.Selected = False
                    Catch
                        ObjLVI.SubItems.Item(1).Text = "Aborted"
                        ObjLVI.ImageIndex = 1
                    End Try
                Next
                Me.EndWork("Decrypt files finished!")
            End If
        End If
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Returns to the selection form and disposes this one; the Closed handler is what exits
        ' the application.
        Dim frmSelOrFILE As New frmFileOrFolder()
        frmSelOrFILE.Show()
        Me.Dispose()
    End Sub

    Private Sub StartWork()
        ' Only Back is re-enabled by EndWork, so the encrypt and decrypt buttons stay disabled
        ' after a run that finishes normally.
        Me.btnEncryptData.Enabled = False
        Me.btnDecryptData.Enabled = False
        Me.btnBack.Enabled = False
        Me.pbEncrypt.Visible = True
    End Sub

    Private Sub EndWork(ByVal strStatus As String)
        ' With auto-close checked, End terminates the process immediately after the last row.
        If Me.chkAutoClose.Checked = True Then
            End
        Else
            Me.btnBack.Enabled = True
            Me.pbEncrypt.Visible = False
            Me.sbpDec.Text = strStatus
            Me.Text = strStatus
            ' Clears the shared password once a run completes, so the next click has to supply it
            ' again.
            strPWD = ""
        End If
    End Sub

    Private Function IsFileOrDir(ByVal strPath As String) As String
        ' A path is reported as "Directory" only if it exists as a directory and not as a file;
        ' every other case, including paths that do not exist, falls through to "File".
        If Directory.Exists(strPath) = True And File.Exists(strPath) = False Then
            Return "Directory"
        Else
            Return "File"
        End If
    End Function

    Private Sub livSelFile_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles livSelFile.ColumnClick
        ' Sorting by the clicked column is delegated to the shared sorter helper.
        clsListViewItemSorter.sortListView(Me.livSelFile, e)
    End Sub

#End Region

End Class
