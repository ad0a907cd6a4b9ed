Partial Class Form1
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpMCC As System.Windows.Forms.TabPage
    Friend WithEvents tpCMD As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tcUtilities As System.Windows.Forms.TabControl
    Friend WithEvents livCMD As System.Windows.Forms.ListView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents livGeneral As System.Windows.Forms.ListView
    Friend WithEvents TimTip As System.Windows.Forms.Timer
    Friend WithEvents livMCC As System.Windows.Forms.ListView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.tcUtilities = New System.Windows.Forms.TabControl
        Me.tpGeneral = New System.Windows.Forms.TabPage
        Me.livGeneral = New System.Windows.Forms.ListView
        Me.tpMCC = New System.Windows.Forms.TabPage
        Me.livMCC = New System.Windows.Forms.ListView
        Me.tpCMD = New System.Windows.Forms.TabPage
        Me.livCMD = New System.Windows.Forms.ListView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimTip = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tcUtilities.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpMCC.SuspendLayout()
        Me.tpCMD.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcUtilities
        '
        Me.tcUtilities.Controls.Add(Me.tpGeneral)
        Me.tcUtilities.Controls.Add(Me.tpMCC)
        Me.tcUtilities.Controls.Add(Me.tpCMD)
        Me.tcUtilities.Location = New System.Drawing.Point(5, 7)
        Me.tcUtilities.Name = "tcUtilities"
        Me.tcUtilities.SelectedIndex = 0
        Me.tcUtilities.Size = New System.Drawing.Size(489, 327)
        Me.tcUtilities.TabIndex = 0
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.livGeneral)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Size = New System.Drawing.Size(481, 301)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General Utilities"
        '
        'livGeneral
        '
        Me.livGeneral.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livGeneral.Location = New System.Drawing.Point(0, 0)
        Me.livGeneral.Name = "livGeneral"
        Me.livGeneral.Size = New System.Drawing.Size(481, 301)
        Me.livGeneral.TabIndex = 0
        '
        'tpMCC
        '
        Me.tpMCC.Controls.Add(Me.livMCC)
        Me.tpMCC.Location = New System.Drawing.Point(4, 22)
        Me.tpMCC.Name = "tpMCC"
        Me.tpMCC.Size = New System.Drawing.Size(481, 301)
        Me.tpMCC.TabIndex = 1
        Me.tpMCC.Text = "Management Console Programs"
        '
        'livMCC
        '
        Me.livMCC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livMCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livMCC.Location = New System.Drawing.Point(0, 0)
        Me.livMCC.Name = "livMCC"
        Me.livMCC.Size = New System.Drawing.Size(481, 301)
        Me.livMCC.TabIndex = 1
        '
        'tpCMD
        '
        Me.tpCMD.Controls.Add(Me.livCMD)
        Me.tpCMD.Location = New System.Drawing.Point(4, 22)
        Me.tpCMD.Name = "tpCMD"
        Me.tpCMD.Size = New System.Drawing.Size(481, 301)
        Me.tpCMD.TabIndex = 2
        Me.tpCMD.Text = "CMD"
        '
        'livCMD
        '
        Me.livCMD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livCMD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livCMD.Location = New System.Drawing.Point(0, 0)
        Me.livCMD.Name = "livCMD"
        Me.livCMD.Size = New System.Drawing.Size(481, 301)
        Me.livCMD.TabIndex = 1
        '
        'Timer1
        '
        '
        'TimTip
        '
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'Form1
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(498, 338)
        Me.Controls.Add(Me.tcUtilities)
        Me.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.tcUtilities.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpMCC.ResumeLayout(False)
        Me.tpCMD.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
