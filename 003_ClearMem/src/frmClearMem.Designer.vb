Partial Class frmClearMem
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

    Friend WithEvents picUsage As System.Windows.Forms.PictureBox
    Friend WithEvents lblLoad As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.picUsage = New System.Windows.Forms.PictureBox
        Me.lblLoad = New System.Windows.Forms.Label
        Me.btnClear = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'picUsage
        '
        Me.picUsage.BackColor = System.Drawing.Color.Black
        Me.picUsage.Location = New System.Drawing.Point(12, 12)
        Me.picUsage.Name = "picUsage"
        Me.picUsage.Size = New System.Drawing.Size(60, 41)
        Me.picUsage.TabIndex = 0
        Me.picUsage.TabStop = False
        '
        'lblLoad
        '
        Me.lblLoad.Location = New System.Drawing.Point(84, 24)
        Me.lblLoad.Name = "lblLoad"
        Me.lblLoad.Size = New System.Drawing.Size(120, 17)
        Me.lblLoad.TabIndex = 1
        Me.lblLoad.Text = "Memory Load:"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(12, 64)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(192, 23)
        Me.btnClear.TabIndex = 2
        Me.btnClear.Text = "Clear Memory"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'frmClearMem
        '
        Me.ClientSize = New System.Drawing.Size(216, 99)
        Me.Controls.Add(Me.picUsage)
        Me.Controls.Add(Me.lblLoad)
        Me.Controls.Add(Me.btnClear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmClearMem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clear Memory"
        Me.ResumeLayout(False)

    End Sub
End Class
