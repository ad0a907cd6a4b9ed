''' <summary>
''' The password check. The product's main program records the password under the product's key;
''' with none recorded there is nothing to ask.
''' </summary>
Public Class DeterminePassword
    ''' <summary>
    ''' Gives True when no password is recorded, or when the user presses OK with the recorded
    ''' password typed; Cancel or a wrong entry gives False.
    ''' </summary>
    Public Shared Function DeterminePWD() As Boolean
        Dim password As String = ""
        ' OpenSubKey gives Nothing when the product key does not exist yet, which leaves password
        ' as "" and skips the dialog.
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(MyClsDetermineRegister.ProductKey)
        If key IsNot Nothing Then
            password = CStr(key.GetValue("Password", ""))
            key.Close()
        End If
        ' An empty recorded value counts the same as none, so an empty password can never be
        ' required.
        If password = "" Then Return True
        Using objPWD As New frmPassword
            ' The typed text is compared only after OK; Using disposes the form whatever the
            ' result.
            Return objPWD.ShowDialog() = DialogResult.OK AndAlso objPWD.txtPassword.Text = password
        End Using
    End Function

    ''' <summary>
    ''' The modal dialog that asks for the password.
    ''' </summary>
    Private Class frmPassword
        Inherits Form
        ''' <summary>
        ''' Friend so that DeterminePWD can read the typed text after the dialog has closed.
        ''' </summary>
        Friend txtPassword As New TextBox
        Private lblPassword As New Label
        Private btnOK As New Button
        Private btnCancel As New Button

        Public Sub New()
            lblPassword.SetBounds(10, 14, 70, 20)
            lblPassword.Text = "Password:"
            txtPassword.SetBounds(80, 12, 170, 20)
            txtPassword.PasswordChar = "*"c
            btnOK.SetBounds(94, 45, 75, 23)
            btnOK.Text = "OK"
            ' A button with a DialogResult closes the modal dialog with that result, so no click
            ' handlers are needed.
            btnOK.DialogResult = DialogResult.OK
            btnCancel.SetBounds(175, 45, 75, 23)
            btnCancel.Text = "Cancel"
            btnCancel.DialogResult = DialogResult.Cancel
            Me.Controls.AddRange(New Control() {lblPassword, txtPassword, btnOK, btnCancel})
            ' Enter presses OK and Escape presses Cancel.
            Me.AcceptButton = btnOK
            Me.CancelButton = btnCancel
            Me.ClientSize = New Size(260, 80)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Text = "Password"
        End Sub
    End Class
End Class
