''' <summary>
''' Second wizard step: it lets the user pick files or one folder and stores the choice in the
''' shared SelectedFileOrDir array. It then opens frmEncrypt or frmShred, depending on the PromType
''' set on frmPromType. Back reopens frmPromType. Each move shows the next form before disposing
''' this one, and closing this form ends the application.
''' </summary>
Public Class frmFileOrFolder
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器要求此调用。
        InitializeComponent()

    End Sub

#End Region
    Private Sub frmFileOrFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DrawShadeColor(lblTip, SystemColors.InactiveCaption, SystemColors.Highlight)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Registration runs before anything is picked, so the context menu entry is added even if
        ' the user then cancels the dialog.
        If MyClsRegShellExtension.regShellExt = False Then
            MyClsRegShellExtension.regShellExt = True
            MessageBox.Show("The menu item of <File Security (WinXP Manager)> has added to shell Context Menu!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If radFile.Checked = True Then
            If ofdFind.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            SelectedFileOrDir = ofdFind.FileNames
        Else
            ' Folder mode still fills an array, with exactly one element, so the next form reads
            ' the selection the same way as in file mode.
            ReDim SelectedFileOrDir(0)
            FolderBrowserDialog1.ShowNewFolderButton = True
            FolderBrowserDialog1.Description = "Please choose a folder to encrypt or decrypt"
            If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                SelectedFileOrDir(0) = FolderBrowserDialog1.SelectedPath
            Else
                Exit Sub
            End If
        End If

        ' Any PromType other than "Encrypt" leads to the shredder.
        If PromType = "Encrypt" Then
            Dim objfrmEncrypt As New frmEncrypt
            objfrmEncrypt.Show()
        Else
            Dim objfrmShred As New frmShred
            objfrmShred.Show()
        End If
        Me.Dispose()
    End Sub

    Private Sub frmFileOrFolder_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Application.Exit()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim objfrmPromType As New frmPromType

        objfrmPromType.Show()
        Me.Dispose()
    End Sub
End Class
