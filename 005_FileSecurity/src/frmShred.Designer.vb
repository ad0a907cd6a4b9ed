Option Strict On
Option Explicit On 
Partial Class frmShred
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CHFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHResult As System.Windows.Forms.ColumnHeader
    Friend WithEvents livSelFile As System.Windows.Forms.ListView
    Friend WithEvents sbEncrypt As System.Windows.Forms.StatusBar
    Friend WithEvents sbpDec As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpProgressbar As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pbEncrypt As System.Windows.Forms.ProgressBar
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnShred As System.Windows.Forms.Button
    Friend WithEvents ILShred As System.Windows.Forms.ImageList
    Friend WithEvents chkDoneClose As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmShred))
        Me.livSelFile = New System.Windows.Forms.ListView
        Me.CHFile = New System.Windows.Forms.ColumnHeader
        Me.CHResult = New System.Windows.Forms.ColumnHeader
        Me.ILShred = New System.Windows.Forms.ImageList(Me.components)
        Me.sbEncrypt = New System.Windows.Forms.StatusBar
        Me.sbpDec = New System.Windows.Forms.StatusBarPanel
        Me.sbpProgressbar = New System.Windows.Forms.StatusBarPanel
        Me.btnShred = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbEncrypt = New System.Windows.Forms.ProgressBar
        Me.btnBack = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chkDoneClose = New System.Windows.Forms.CheckBox
        CType(Me.sbpDec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpProgressbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'livSelFile
        '
        Me.livSelFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.livSelFile.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHFile, Me.CHResult})
        Me.livSelFile.FullRowSelect = True
        Me.livSelFile.Location = New System.Drawing.Point(5, 29)
        Me.livSelFile.Name = "livSelFile"
        Me.livSelFile.Size = New System.Drawing.Size(412, 183)
        Me.livSelFile.SmallImageList = Me.ILShred
        Me.livSelFile.TabIndex = 0
        Me.livSelFile.View = System.Windows.Forms.View.Details
        '
        'CHFile
        '
        Me.CHFile.Text = "File"
        Me.CHFile.Width = 310
        '
        'CHResult
        '
        Me.CHResult.Text = "Result"
        Me.CHResult.Width = 75
        '
        'ILShred
        '
        Me.ILShred.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ILShred.ImageSize = New System.Drawing.Size(16, 16)
        Me.ILShred.TransparentColor = System.Drawing.Color.Transparent
        '
        'sbEncrypt
        '
        Me.sbEncrypt.Location = New System.Drawing.Point(0, 248)
        Me.sbEncrypt.Name = "sbEncrypt"
        Me.sbEncrypt.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpDec, Me.sbpProgressbar})
        Me.sbEncrypt.ShowPanels = True
        Me.sbEncrypt.Size = New System.Drawing.Size(424, 20)
        Me.sbEncrypt.TabIndex = 1
        '
        'sbpDec
        '
        Me.sbpDec.Width = 300
        '
        'sbpProgressbar
        '
        Me.sbpProgressbar.Width = 125
        '
        'btnShred
        '
        Me.btnShred.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShred.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnShred.Location = New System.Drawing.Point(311, 220)
        Me.btnShred.Name = "btnShred"
        Me.btnShred.Size = New System.Drawing.Size(95, 23)
        Me.btnShred.TabIndex = 6
        Me.btnShred.Text = "Shred File"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "The Files to be shredded"
        '
        'pbEncrypt
        '
        Me.pbEncrypt.Location = New System.Drawing.Point(304, 253)
        Me.pbEncrypt.Name = "pbEncrypt"
        Me.pbEncrypt.Size = New System.Drawing.Size(117, 13)
        Me.pbEncrypt.TabIndex = 9
        Me.pbEncrypt.Visible = False
        '
        'btnBack
        '
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBack.Location = New System.Drawing.Point(190, 220)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(95, 23)
        Me.btnBack.TabIndex = 10
        Me.btnBack.Text = "< Back"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 215)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(135, 31)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'chkDoneClose
        '
        Me.chkDoneClose.Checked = True
        Me.chkDoneClose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDoneClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDoneClose.Location = New System.Drawing.Point(260, 6)
        Me.chkDoneClose.Name = "chkDoneClose"
        Me.chkDoneClose.Size = New System.Drawing.Size(149, 16)
        Me.chkDoneClose.TabIndex = 12
        Me.chkDoneClose.Text = "Close program when done"
        '
        'frmShred
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(424, 268)
        Me.Controls.Add(Me.chkDoneClose)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.pbEncrypt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnShred)
        Me.Controls.Add(Me.sbEncrypt)
        Me.Controls.Add(Me.livSelFile)
        Me.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmShred"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Shredder v1.2"
        CType(Me.sbpDec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpProgressbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
