''' <summary>
''' First wizard step: it records the chosen operation in the shared PromType string, opens the next
''' form and disposes this one. When haveComArg is True, the file-or-folder step is skipped and
''' frmEncrypt or frmShred opens directly. Closing this form ends the application.
''' </summary>
Public Class frmPromType
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器要求此调用。
        InitializeComponent()

    End Sub

#End Region
    Private Sub frmPromType_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Application.Exit()
    End Sub

    Private Sub frmPromType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DrawShadeColor(lblTip, SystemColors.InactiveCaption, SystemColors.Highlight)
    End Sub

    ''' <summary>
    ''' Both buttons share this handler, and sender tells which was clicked. PromType must be set
    ''' before the next form is created.
    ''' </summary>
    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click, btnShredder.Click
        If sender Is btnEncrypt Then
            PromType = "Encrypt"
        Else
            PromType = "Shredder"
        End If

        If haveComArg = False Then
            Dim objFOF As New frmFileOrFolder

            objFOF.Show()
        Else
            If PromType = "Encrypt" Then
                Dim objfrmEncrypt As New frmEncrypt

                objfrmEncrypt.Show()
            Else
                Dim objfrmShred As New frmShred

                objfrmShred.Show()
            End If
        End If
        Me.Dispose()
    End Sub
End Class
