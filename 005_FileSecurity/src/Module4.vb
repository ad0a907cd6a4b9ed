' Entry point: it checks registration and the password, and ends the process if either fails or
' throws. It then turns any command-line arguments into Module2.SelectedFileOrDir and shows
' frmPromType. Application.Run has no main form, so the loop runs until Application.Exit or End.
Option Strict On
Option Explicit On 
Imports PCL
Module Module4
    <STAThread()> _
    Public Sub Main(ByVal comArg() As String)
        Dim SelectedFileOrDir1 As String
        Try
            Dim determinedRegistered As String
            determinedRegistered = MyClsDetermineRegister.DetermineRegistered 'check the file is registered or expired
            ' A result other than "Registered" or "Expired" also falls through and continues.
            Select Case determinedRegistered
                Case "Registered"
                Case "Expired"
                    End
            End Select
            If DeterminePassword.DeterminePWD = True Then 'check user's password
            Else
                End
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            End
        End Try

        If comArg.Length <> 0 Then  'deal with the file paths sent from cmd
            haveComArg = True
            For comArgItem As Integer = 0 To comArg.Length - 1
                ' Shell-split arguments are rejoined with single spaces, so a path containing
                ' spaces survives, and the string starts with a space.
                SelectedFileOrDir1 += " " & comArg(comArgItem)
            Next
            Dim intSelFileCount As Integer
            ' Remove(0, 2) drops the leading space and the next character, then commas separate
            ' paths: {"Xa.txt,", "b.txt"} gives " Xa.txt, b.txt", then {"a.txt", "b.txt"} after
            ' Trim.
            For Each Filename As String In SelectedFileOrDir1.Remove(0, 2).Split(","c)
                ReDim Preserve Module2.SelectedFileOrDir(intSelFileCount)
                Module2.SelectedFileOrDir.SetValue(Trim(Filename), intSelFileCount)
                intSelFileCount += 1
            Next
        Else
            haveComArg = False
        End If

        Dim objFOD As New frmPromType
        objFOD.Show()
        Application.Run()
    End Sub
End Module
