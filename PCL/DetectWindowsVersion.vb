Public Class DetectWindowsVersion
    ''' <summary>
    ''' True on Windows XP (5.1) or later; else says so and gives False.
    ''' </summary>
    Public Shared Function WindowsVersionOK() As Boolean
        If Environment.OSVersion.Version >= New Version(5, 1) Then Return True
        MessageBox.Show("This program needs Windows XP or later.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function
End Class
