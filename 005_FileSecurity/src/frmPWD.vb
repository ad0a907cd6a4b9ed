''' <summary>
''' Asks for the password of an encrypt or decrypt run. OK sets strPWD to the typed password;
''' Cancel leaves it "", which makes the caller skip the run.
''' </summary>
Public Class frmPWD

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmPWD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextboxXPPWD(txtPWD)
        lblCapsLock.Visible = CapsLockOpen()
    End Sub

    Private Sub txtPWD_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPWD.KeyUp
        lblCapsLock.Visible = CapsLockOpen()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strPWD = txtPWD.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        strPWD = ""
    End Sub
End Class
