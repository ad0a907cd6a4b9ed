Public Class InstanceRunning
    ''' <summary>
    ''' True while another process of this program's name runs.
    ''' </summary>
    Public Shared ReadOnly Property prevInstance() As Boolean
        Get
            Return Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).Length > 1
        End Get
    End Property
End Class
