Imports PCL

Module SubMain
    Public leftLogo As Image
    Sub Main(ByVal comArg() As String)
        Application.EnableVisualStyles()
        If DetectWindowsVersion.WindowsVersionOK() = False Then
            End
        End If
        Try
            Dim Registered As String = MyClsDetermineRegister.DetermineRegistered()
            ' Only "Expired" stops here; any other unregistered result carries on to the password
            ' check.
            If Registered <> "Registered" Then
                If Registered = "Expired" Then
                    End
                End If
            End If
            If DeterminePassword.DeterminePWD() = False Then
                End
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            End
        End Try
        ' The running version comes from the program that starts this one.
        If comArg.Length = 0 Then End
        leftLogo = My.Resources.leftLogo
        Dim frmUpdater As New Updater.frmUpdater(comArg(0))
        frmUpdater.Show()
        ' With no main form, the message loop keeps running after the updater form closes until
        ' Application.Exit is called.
        Application.Run()
    End Sub
End Module
