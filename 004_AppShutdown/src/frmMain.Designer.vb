Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents livPrograms As System.Windows.Forms.ListView
    Friend WithEvents CHProgramName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblProcessName As System.Windows.Forms.Label
    Friend WithEvents CHID As System.Windows.Forms.ColumnHeader
    Friend WithEvents nudTimeSpan As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents lblCpuTip As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MIShow As System.Windows.Forms.MenuItem
    Friend WithEvents MIQuit As System.Windows.Forms.MenuItem
    Friend WithEvents ILFile As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudTimeSpan = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.livPrograms = New System.Windows.Forms.ListView
        Me.CHProgramName = New System.Windows.Forms.ColumnHeader
        Me.CHID = New System.Windows.Forms.ColumnHeader
        Me.ILFile = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCpuTip = New System.Windows.Forms.Label
        Me.lblProcessName = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MIShow = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MIQuit = New System.Windows.Forms.MenuItem
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudTimeSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudTimeSpan)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.livPrograms)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblCpuTip)
        Me.GroupBox1.Controls.Add(Me.lblProcessName)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(401, 315)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Applicaton Shutdown"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(255, 285)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Minutes"
        '
        'nudTimeSpan
        '
        Me.nudTimeSpan.Location = New System.Drawing.Point(205, 284)
        Me.nudTimeSpan.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTimeSpan.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTimeSpan.Name = "nudTimeSpan"
        Me.nudTimeSpan.Size = New System.Drawing.Size(46, 21)
        Me.nudTimeSpan.TabIndex = 3
        Me.nudTimeSpan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTimeSpan.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 285)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Shutdown when stop to work keep"
        '
        'livPrograms
        '
        Me.livPrograms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHProgramName, Me.CHID})
        Me.livPrograms.Location = New System.Drawing.Point(12, 80)
        Me.livPrograms.Name = "livPrograms"
        Me.livPrograms.Size = New System.Drawing.Size(375, 143)
        Me.livPrograms.SmallImageList = Me.ILFile
        Me.livPrograms.TabIndex = 1
        Me.livPrograms.View = System.Windows.Forms.View.Details
        '
        'CHProgramName
        '
        Me.CHProgramName.Text = "Application (Process)"
        Me.CHProgramName.Width = 321
        '
        'CHID
        '
        Me.CHID.Text = "ID"
        Me.CHID.Width = 0
        '
        'ILFile
        '
        Me.ILFile.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ILFile.ImageSize = New System.Drawing.Size(16, 16)
        Me.ILFile.ImageStream = CType(resources.GetObject("ILFile.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILFile.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 58)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The great mass of softwares are not provided with the function that shutdown PC w" & _
            "hile stop work, no problem, here you can select an running applicaton and click " & _
            "watch button, you PC will be shutdown as long as the application has stopped to w" & _
            "ork(CPU usage 0) for specified timeslice. "
        '
        'lblCpuTip
        '
        Me.lblCpuTip.AutoSize = True
        Me.lblCpuTip.Location = New System.Drawing.Point(20, 259)
        Me.lblCpuTip.Name = "lblCpuTip"
        Me.lblCpuTip.Size = New System.Drawing.Size(188, 17)
        Me.lblCpuTip.TabIndex = 4
        Me.lblCpuTip.Text = "CPU Usage for Selected Process: 0%"
        '
        'lblProcessName
        '
        Me.lblProcessName.AutoSize = True
        Me.lblProcessName.Location = New System.Drawing.Point(20, 233)
        Me.lblProcessName.Name = "lblProcessName"
        Me.lblProcessName.Size = New System.Drawing.Size(110, 17)
        Me.lblProcessName.TabIndex = 3
        Me.lblProcessName.Text = "Watched Application:"
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Enabled = False
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(306, 335)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Watch"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'btnRefresh
        '
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRefresh.Location = New System.Drawing.Point(201, 335)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(93, 24)
        Me.btnRefresh.TabIndex = 2
        Me.btnRefresh.Text = "Refresh"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenu = Me.ContextMenu1
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIShow, Me.MenuItem1, Me.MIQuit})
        '
        'MIShow
        '
        Me.MIShow.Index = 0
        Me.MIShow.Text = "Show Main"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'MIQuit
        '
        Me.MIQuit.Index = 2
        Me.MIQuit.Text = "Exit"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(419, 367)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Application Shutdown (Unwatch...)"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudTimeSpan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
