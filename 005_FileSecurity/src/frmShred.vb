' Lists the files to be shredded and runs the shredding. On load each path in
' Module2.SelectedFileOrDir becomes a row, and each folder is remembered in SelFolders and
' expanded into every file beneath it. The Shred button passes each row's path to
' MyClsShredFiles.shredFiles, drops rows that succeed, then tries to delete the remembered
' folders. StartWork and EndWork bracket that run, and the Closing handler refuses to close
' between them. Closing the form ends the application's message loop.
Option Strict On
Option Explicit On 
Imports FileSecurity.Module5
Imports System.IO
Public Class frmShred

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Private objMyClsShredFiles As New MyClsShredFiles
    Private arrItem(1) As String
    Private ObjLVI As System.Windows.Forms.ListViewItem
    Private objGetFolderFiles As New Module2.getFolderFiles
    ''' <summary>
    ''' Folders chosen for shredding, deleted after their files; stays Nothing when only files were
    ''' chosen.
    ''' </summary>
    Private SelFolders() As String

    Private Sub frmShred_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If haveComArg = True Then
            btnBack.Visible = False
        Else
            btnBack.Visible = True
        End If
        ' Showing the form and pumping messages first lets it paint before the possibly long
        ' listing starts.
        Me.Show()
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        Dim strEachFile As String
        Dim SelectedName As String
        Dim lngFileCount As Integer = 0
        Dim totalFiles As Integer
        Dim EachName() As String
        For Each SelectedName In SelectedFileOrDir

            If IsFileOrDir(SelectedName) = "File" Then
                Try
                    arrItem(0) = SelectedName
                    arrItem(1) = "Pending"
                    ObjLVI = New ListViewItem(arrItem)
                    ' If fetching or adding the icon throws, the row is never added or counted.
                    ILShred.Images.Add(PCL.MyClsIcon.GetDefaultIcon(arrItem(0), PCL.MyClsIcon.IconSize.Small_Size, ""))
                    ' Points the row at the icon just added, so each row has its own image.
                    ObjLVI.ImageIndex = ILShred.Images.Count - 1
                    livSelFile.Items.Add(ObjLVI)
                    Application.DoEvents()
                    totalFiles += 1
                    sbpDec.Text = "Received files " & CStr(totalFiles)
                    Application.DoEvents()
                Catch
                End Try
            Else
                ' The folder is recorded before its files are read, so it is still dealt with at
                ' the end even if listing fails; one that still holds files is kept.
                Try
                    'save selected folder
                    ReDim Preserve SelFolders(lngFileCount)
                    ' lngFileCount indexes SelFolders only; files are counted in totalFiles.
                    SelFolders.SetValue(SelectedName, lngFileCount)
                    lngFileCount += 1

                    'getfiles
                    objGetFolderFiles.getFiles(SelectedName)

                    'get file list and add it to listview
                    EachName = objGetFolderFiles.fileName
                    ' When the folder holds no files, EachName is Nothing and this loop throws,
                    ' which the outer Catch absorbs.
                    For Each strEachFile In EachName

                        Try
                            arrItem(0) = strEachFile
                            arrItem(1) = "Pending"
                            ObjLVI = New ListViewItem(arrItem)
                            ILShred.Images.Add(PCL.MyClsIcon.GetDefaultIcon(arrItem(0), PCL.MyClsIcon.IconSize.Small_Size, ""))
                            ObjLVI.ImageIndex = ILShred.Images.Count - 1
                            livSelFile.Items.Add(ObjLVI)
                            Application.DoEvents()
                            totalFiles += 1
                            sbpDec.Text = "Received files " & CStr(totalFiles)
                            Application.DoEvents()
                        Catch
                        End Try
                    Next strEachFile

                Catch
                End Try
                ' Cleared so the next folder's list cannot inherit entries left over from this
                ' one.
                objGetFolderFiles.fileName = Nothing
            End If
        Next SelectedName

        Me.Cursor = Cursors.Default
        sbpDec.Text = "Total " & CStr(livSelFile.Items.Count) & " files selected."
    End Sub

    Private Sub frmShred_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' btnShred is disabled only between StartWork and EndWork, and the DoEvents calls during
        ' shredding let a close request arrive then.
        If btnShred.Enabled = False Then e.Cancel = True
    End Sub

    Private Sub frmShred_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Main's message loop has no main form, so this call is what ends it.
        Application.Exit()
    End Sub

    Private Sub btnShred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShred.Click
        If MessageBox.Show("Shredded files will impossibly be recovered, do you want really to delete the files?", _
        "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub

        StartWork()
        ' Iterating a copy lets successful rows be removed from the ListView mid-loop; the form
        ' field ObjLVI serves as the loop variable.
        For Each ObjLVI In New ArrayList(livSelFile.Items)
            Try
                sbpDec.Text = ObjLVI.Text
                Application.DoEvents()

                ObjLVI.ImageIndex = -1
                ObjLVI.SubItems(1).Text = "Shredding..."
                livSelFile.Focus()
                ObjLVI.Selected = True
                ObjLVI.EnsureVisible()
                Application.DoEvents()

                ' Text is column 0, the full path; pbEncrypt, made visible by StartWork, is passed
                ' along with it.
                If objMyClsShredFiles.shredFiles(ObjLVI.Text, pbEncrypt) Then
                    ObjLVI.Remove()
                Else
                    ObjLVI.SubItems(1).Text = "Aborted"
                    ' ILShred holds only the listed files' icons, so a failed row shows none.
                    ObjLVI.ImageIndex = -1
                End If
            Catch
            End Try
        Next
        ' Folders are tried only after every file, so folders this run has emptied can go; with no
        ' folders chosen, SelFolders is Nothing and the throw is absorbed here.
        Try
            delFolderes()
        Catch
        End Try
        EndWork("Done!")
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim fileOrFolder As New frmFileOrFolder
        fileOrFolder.Show()
        Me.Dispose()
    End Sub

#Region "   Private Function and Sub"
    Private Sub delFolderes()
        Dim eachFolder As String
        For Each eachFolder In SelFolders
            ' The delete is recursive only when no file is left inside, so a folder that still holds
            ' one that failed to shred or was never listed is kept and listed as Aborted.
            Try
                System.IO.Directory.Delete(eachFolder, Directory.GetFiles(eachFolder, "*", SearchOption.AllDirectories).Length = 0)
            Catch
                ' The failed folder is added as a row with no icon.
                livSelFile.Items.Add(New ListViewItem(New String() {eachFolder, "Aborted"}))
            End Try
            Application.DoEvents()
        Next eachFolder
    End Sub

    ''' <summary>
    ''' Locks both buttons; btnShred's disabled state is also what the Closing handler checks.
    ''' </summary>
    Private Sub StartWork()
        btnShred.Enabled = False
        btnBack.Enabled = False
        pbEncrypt.Visible = True
        Me.Text = "Shredding..."
    End Sub

    Private Sub EndWork(ByVal strStatus As String)
        ' End stops the process at once instead of returning the form to idle.
        If chkDoneClose.Checked = True Then
            End
        Else
            btnShred.Enabled = True
            btnBack.Enabled = True
            pbEncrypt.Visible = False
            sbpDec.Text = strStatus
            Me.Text = "File Shredder"
        End If
    End Sub

    ''' <summary>
    ''' Returns "Directory" only for an existing directory; anything else, including a path that
    ''' does not exist, counts as "File".
    ''' </summary>
    Private Function IsFileOrDir(ByVal strPath As String) As String
        If System.IO.Directory.Exists(strPath) And _
        System.IO.File.Exists(strPath) = False Then
            Return "Directory"
        Else
            Return "File"
        End If
    End Function

#End Region

    Private Sub livSelFile_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles livSelFile.ColumnClick
        PCL.clsListViewItemSorter.sortListView(livSelFile, e)
    End Sub
End Class
