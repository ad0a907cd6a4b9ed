Public Class frmClearMem

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each second reads the memory status and shows the load in the bar and the label.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        GlobalMemoryStatus(lpBuffer)
        DrawUsage(lpBuffer.dwMemoryLoad, picUsage)
        lblLoad.Text = "Memory Load: " & lpBuffer.dwMemoryLoad & "%"
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        SetProcessWorkingSetSize()
        Timer1_Tick(sender, e)
    End Sub
End Class
