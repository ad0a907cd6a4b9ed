Imports System.Globalization

''' <summary>
''' The trial check. The first call records the day of first use, and the trial runs for 30 days
''' from that day. This project has no registration code, so the answer is never "Registered".
''' </summary>
Public Class MyClsDetermineRegister
    Friend Const ProductKey As String = "Software\WinXP Manager"
    Private Const TrialDays As Integer = 30

    ''' <summary>
    ''' Returns "Expired", or the whole days left as digits. A first-use day after today also
    ''' reads as expired, so setting the clock back does not extend the trial.
    ''' </summary>
    Public Shared Function DetermineRegistered() As String
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(ProductKey)
        Try
            Dim firstUse As String = CStr(key.GetValue("FirstUse", ""))
            If firstUse = "" Then
                firstUse = Date.Today.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                key.SetValue("FirstUse", firstUse)
            End If
            Dim daysUsed As Integer = (Date.Today - Date.ParseExact(firstUse, "yyyy-MM-dd", CultureInfo.InvariantCulture)).Days
            If daysUsed < 0 OrElse daysUsed >= TrialDays Then Return "Expired"
            Return CStr(TrialDays - daysUsed)
        Finally
            key.Close()
        End Try
    End Function
End Class
