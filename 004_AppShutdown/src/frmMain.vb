' Lists the running processes that are not on a fixed list of system names, with their icons, and
' watches one chosen process's CPU use through a performance counter. Selecting a row stores the
' process in objProcess and starts Timer1, which reads the counter once a second. Pressing Watch
' sets blnStart and hides the form to the tray. From then on, each tick that reads zero CPU adds
' one second to TotalStopTime, and reaching the chosen number of minutes runs ShutDownCommand.exe.
' Reset leaves watch mode and rebuilds the list, whether the user presses Stop or a counter read
' fails.
Imports PCL

Partial Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set when a row is selected; each tick reads its Id and ProcessName, so the timer must not
    ''' run before a selection.
    ''' </summary>
    Dim objProcess As Process
    ''' <summary>
    ''' The category and counter are fixed once in Load; only the instance name changes, once per
    ''' tick.
    ''' </summary>
    Dim objPC As New PerformanceCounter
    Dim perCount As Single
    ''' <summary>
    ''' Counts consecutive zero-CPU ticks, that is, seconds, and goes back to 0 on any nonzero
    ''' reading.
    ''' </summary>
    Dim TotalStopTime As Int16
    ''' <summary>
    ''' While False, ticks only update the CPU label and nothing counts toward shutdown.
    ''' </summary>
    Dim blnStart As Boolean
    <STAThread()> Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objPC.CategoryName = "Process"
        objPC.CounterName = "% Processor Time"
        ' One-second ticks make TotalStopTime a count of seconds, which is why Tick compares it
        ' with minutes times 60.
        Timer1.Interval = 1000

        Call GetAllApplication()
    End Sub
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Minimizing hides the form and leaves only the tray icon, the same state that ProStart
        ' enters.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.NotifyIcon1.Icon = Me.Icon
            Me.NotifyIcon1.Text = Me.Text
            Me.NotifyIcon1.Visible = True
            Me.Hide()
        End If


    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.btnOK.Text = "Watch" Then
            Call ProStart()
        Else
            Call Reset()
        End If
    End Sub
    Private Sub ProStart()
        blnStart = True
        Me.btnOK.Text = "Stop"
        Me.Text = "Application Shutdown (Watch...)"
        Me.GroupBox1.Enabled = False
        Me.btnRefresh.Enabled = False
        Me.NotifyIcon1.Icon = Me.Icon
        Me.NotifyIcon1.Text = Me.Text
        Me.NotifyIcon1.Visible = True
        Me.Hide()
    End Sub
    Private Sub Reset()
        blnStart = False
        ' Selecting a new item starts the timer again.
        Me.Timer1.Enabled = False
        Me.btnOK.Text = "Watch"
        TotalStopTime = 0
        Me.lblCpuTip.Text = "CPU Usage: 0%"
        Me.lblProcessName.Text = "Watched Application:"
        Me.btnOK.Text = "Watch"
        ' Stays disabled until a row is selected again.
        Me.btnOK.Enabled = False
        Me.Text = "Application Shutdown (Unwatch...)"
        Me.GroupBox1.Enabled = True
        Me.btnRefresh.Enabled = True
        ' Rebuilds the process list, because the set of running processes may have changed while
        ' the form was hidden.
        Call Me.btnRefresh_Click(Nothing, Nothing)
        Me.NotifyIcon1.Visible = False
        Me.Show()
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.livPrograms.Items.Clear()
        ' The icons added by the last listing go; index 0 stays as the default.
        For i As Integer = Me.ILFile.Images.Count - 1 To 1 Step -1
            Me.ILFile.Images.RemoveAt(i)
        Next
        Call GetAllApplication()
    End Sub

    Private Sub GetAllApplication()

        ' Element 0 is the name column and element 1 is the Id column; the selection handler reads
        ' element 1 back with CInt.
        Dim Allitems(1) As String
        Dim ProcessItem As ListViewItem

        Dim curProcess As Process
        Dim FileFullName As String
        For Each curProcess In Process.GetProcesses()
            Try
                ' MainModule throws for processes this program cannot inspect, so the name falls
                ' back to ProcessName, and the process is skipped if that also throws.
                Allitems(0) = curProcess.MainModule.ModuleName
            Catch ex As Exception
                Try
                    Allitems(0) = curProcess.ProcessName
                Catch
                    Continue For
                End Try
            End Try
            ' A name read from ProcessName lacks the .exe that the list of system processes holds.
            If Not BlnSystemProcess(Allitems(0)) AndAlso Not BlnSystemProcess(Allitems(0) & ".exe") Then
                Allitems(1) = curProcess.Id

                ProcessItem = New ListViewItem(Allitems)
                Try
                    FileFullName = curProcess.MainModule.FileName
                Catch ex As Exception
                    FileFullName = ""
                End Try

                If FileFullName <> "" Then
                    Dim fileIcon As Icon
                    ' Small icon taken from the executable's path; when none is found, the row
                    ' keeps default image 0.
                    fileIcon = PCL.MyClsIcon.GetDefaultIcon(GetFilePath(FileFullName), PCL.MyClsIcon.IconSize.Small_Size, "")
                    If Not fileIcon Is Nothing Then
                        Me.ILFile.Images.Add(fileIcon)
                        fileIcon.Dispose()
                        ' The new icon is last in the list, so its index is Count - 1; for
                        ' example, the first icon added after the default gets index 1.
                        ProcessItem.ImageIndex = Me.ILFile.Images.Count - 1
                    Else
                        ProcessItem.ImageIndex = 0
                    End If
                Else
                    ProcessItem.ImageIndex = 0
                End If

                Me.livPrograms.Items.Add(ProcessItem)
            End If
        Next
    End Sub

    Private Function BlnSystemProcess(ByVal ProcessName As String) As Boolean
        ' Lowercasing makes the match case-insensitive, so "Explorer.EXE" is filtered out, but
        ' only exact names match.
        ProcessName = ProcessName.ToLower
        If ProcessName = "winlogon.exe" OrElse
           ProcessName = "svchost.exe" OrElse
           ProcessName = "spoolsv.exe" OrElse
           ProcessName = "smss.exe" OrElse
           ProcessName = "services.exe" OrElse
           ProcessName = "lsass.exe" OrElse
           ProcessName = "inetinfo.exe" OrElse
           ProcessName = "csrss.exe" OrElse
           ProcessName = "idle" OrElse
           ProcessName = "system" OrElse
           ProcessName = "alg.exe" OrElse
           ProcessName = "mdm.exe" OrElse
           ProcessName = "explorer.exe" Then
            Return True


        Else
            Return False
        End If
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turned off while the tick runs so that a slow read or the message box cannot trigger
        ' another tick; it is turned back on only after a successful read.
        Timer1.Enabled = False
        Try
            ' Mono names each process's counter instance "Id/name", so the Id picks the watched
            ' process among others of the same name.
            objPC.InstanceName = objProcess.Id & "/" & objProcess.ProcessName
            perCount = objPC.NextValue
            Me.lblCpuTip.Text = "CPU Usage for Selected Process: " & perCount & "%"

            If blnStart AndAlso perCount = 0 Then
                TotalStopTime += 1
                ' For example, with nudTimeSpan at 5 the command runs on the 300th consecutive
                ' zero reading. The check uses equality, so it fires once and further idle ticks
                ' pass that value.
                If TotalStopTime = Me.nudTimeSpan.Value * 60 Then
                    Process.Start("ShutDownCommand.exe", "Power Off")
                End If
            Else
                TotalStopTime = 0
            End If
        Catch ex As Exception
            ' Any failure in the block lands here, for example when the process has exited and its
            ' counter instance is gone.
            MessageBox.Show("The watched application has cancelled!", _
                "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Call Reset()
            Exit Sub
        End Try
        Timer1.Enabled = True
    End Sub

    Private Sub livPrograms_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles livPrograms.SelectedIndexChanged
        Try
            If livPrograms.SelectedItems.Count > 0 Then

                Me.lblProcessName.Text = "Watched Application: " & livPrograms.SelectedItems(0).Text
                Dim ID As Integer = CInt(livPrograms.SelectedItems(0).SubItems(1).Text)
                objProcess = Process.GetProcessById(ID)
                Me.btnOK.Enabled = True
                ' Sampling starts as soon as a row is selected, before Watch, so the label shows
                ' CPU use while nothing is being counted.
                Me.Timer1.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If
        Catch ex As Exception
            ' The process may have exited since the list was built. Reset rebuilds the list, so it
            ' waits until the list view has finished handling the click or key that selected the row.
            Me.BeginInvoke(New MethodInvoker(AddressOf Reset))
        End Try
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Me.NotifyIcon1.Visible = False
        Me.Show()
    End Sub

    Private Sub MIShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIShow.Click
        Me.Show()
    End Sub

    Private Sub MIQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIQuit.Click
        ' This is the form given to Application.Run, so closing it ends the program.
        Me.Close()
    End Sub
End Class
