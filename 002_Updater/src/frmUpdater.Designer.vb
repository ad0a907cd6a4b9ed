Partial Class frmUpdater
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents AdvancedWizard1 As ScbSoftware.Windows.Forms.AdvancedWizard
    Friend WithEvents WizardPage1 As ScbSoftware.Windows.Forms.WizardPage
    Friend WithEvents WizardPage2 As ScbSoftware.Windows.Forms.WizardPage
    Friend WithEvents WizardPage3 As ScbSoftware.Windows.Forms.WizardPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblConSer As System.Windows.Forms.Label
    Friend WithEvents picConSer As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblNewVersion As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Downloader1 As HTTPDownloader.Downloader
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtRecentChanges As System.Windows.Forms.TextBox
    Friend WithEvents lblOriVer As System.Windows.Forms.Label
    Friend WithEvents lnkEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents WizardPage4 As ScbSoftware.Windows.Forms.WizardPage
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanDownStatus As System.Windows.Forms.Panel

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmUpdater))
        Me.AdvancedWizard1 = New ScbSoftware.Windows.Forms.AdvancedWizard
        Me.WizardPage1 = New ScbSoftware.Windows.Forms.WizardPage
        Me.lblConSer = New System.Windows.Forms.Label
        Me.picConSer = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.WizardPage4 = New ScbSoftware.Windows.Forms.WizardPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.WizardPage3 = New ScbSoftware.Windows.Forms.WizardPage
        Me.PanDownStatus = New System.Windows.Forms.Panel
        Me.lblPercent = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lnkEmail = New System.Windows.Forms.LinkLabel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.WizardPage2 = New ScbSoftware.Windows.Forms.WizardPage
        Me.lblOriVer = New System.Windows.Forms.Label
        Me.txtRecentChanges = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblNewVersion = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Downloader1 = New HTTPDownloader.Downloader(Me.components)
        Me.AdvancedWizard1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        Me.WizardPage4.SuspendLayout()
        Me.WizardPage3.SuspendLayout()
        Me.PanDownStatus.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AdvancedWizard1
        '
        Me.AdvancedWizard1.BackButtonEnabled = False
        Me.AdvancedWizard1.BackButtonText = "< Back"
        Me.AdvancedWizard1.ButtonLayout = ScbSoftware.Windows.Forms.ButtonLayoutKind.BackNextCancelFinish
        Me.AdvancedWizard1.CancelButtonText = "&Cancel"
        Me.AdvancedWizard1.Controls.Add(Me.WizardPage1)
        Me.AdvancedWizard1.Controls.Add(Me.WizardPage4)
        Me.AdvancedWizard1.Controls.Add(Me.WizardPage3)
        Me.AdvancedWizard1.Controls.Add(Me.WizardPage2)
        Me.AdvancedWizard1.CurrentPageIsFinishPage = False
        Me.AdvancedWizard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvancedWizard1.FinishButton = False
        Me.AdvancedWizard1.FinishButtonEnabled = True
        Me.AdvancedWizard1.FinishButtonText = "&Install"
        Me.AdvancedWizard1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AdvancedWizard1.HelpButton = False
        Me.AdvancedWizard1.HelpButtonText = "&Help"
        Me.AdvancedWizard1.Location = New System.Drawing.Point(0, 0)
        Me.AdvancedWizard1.Name = "AdvancedWizard1"
        Me.AdvancedWizard1.NextButtonEnabled = True
        Me.AdvancedWizard1.NextButtonText = "Next >"
        Me.AdvancedWizard1.ProcessKeys = False
        Me.AdvancedWizard1.Size = New System.Drawing.Size(458, 290)
        Me.AdvancedWizard1.TabIndex = 0
        Me.AdvancedWizard1.WizardPages.Add(Me.WizardPage1)
        Me.AdvancedWizard1.WizardPages.Add(Me.WizardPage2)
        Me.AdvancedWizard1.WizardPages.Add(Me.WizardPage3)
        Me.AdvancedWizard1.WizardPages.Add(Me.WizardPage4)
        '
        'WizardPage1
        '
        Me.WizardPage1.BackColor = System.Drawing.Color.White
        Me.WizardPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WizardPage1.Controls.Add(Me.lblConSer)
        Me.WizardPage1.Controls.Add(Me.picConSer)
        Me.WizardPage1.Controls.Add(Me.Label2)
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.Controls.Add(Me.PictureBox1)
        Me.WizardPage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WizardPage1.Header = False
        Me.WizardPage1.HeaderBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.WizardPage1.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.WizardPage1.HeaderImage = CType(resources.GetObject("WizardPage1.HeaderImage"), System.Drawing.Image)
        Me.WizardPage1.HeaderImageVisible = True
        Me.WizardPage1.HeaderTitle = ""
        Me.WizardPage1.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.PreviousPage = 0
        Me.WizardPage1.Size = New System.Drawing.Size(458, 250)
        Me.WizardPage1.SubTitle = ""
        Me.WizardPage1.SubTitleFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WizardPage1.TabIndex = 1
        '
        'lblConSer
        '
        Me.lblConSer.AutoSize = True
        Me.lblConSer.Location = New System.Drawing.Point(222, 190)
        Me.lblConSer.Name = "lblConSer"
        Me.lblConSer.Size = New System.Drawing.Size(141, 17)
        Me.lblConSer.TabIndex = 5
        Me.lblConSer.Text = "Checking for new version..."
        Me.lblConSer.Visible = False
        '
        'picConSer
        '
        Me.picConSer.Image = CType(resources.GetObject("picConSer.Image"), System.Drawing.Image)
        Me.picConSer.Location = New System.Drawing.Point(272, 148)
        Me.picConSer.Name = "picConSer"
        Me.picConSer.Size = New System.Drawing.Size(34, 34)
        Me.picConSer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConSer.TabIndex = 4
        Me.picConSer.TabStop = False
        Me.picConSer.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(166, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(268, 33)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Check the new version on web server when click next, please confirm your PC conne" & _
            "cted to internet."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(154, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 19)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Checking New Version"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(135, 250)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'WizardPage4
        '
        Me.WizardPage4.BackColor = System.Drawing.Color.White
        Me.WizardPage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WizardPage4.Controls.Add(Me.Label11)
        Me.WizardPage4.Controls.Add(Me.Label12)
        Me.WizardPage4.Controls.Add(Me.Label13)
        Me.WizardPage4.Controls.Add(Me.PictureBox4)
        Me.WizardPage4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardPage4.Header = False
        Me.WizardPage4.HeaderBackgroundColor = System.Drawing.Color.White
        Me.WizardPage4.HeaderFont = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.WizardPage4.HeaderImage = CType(resources.GetObject("WizardPage4.HeaderImage"), System.Drawing.Image)
        Me.WizardPage4.HeaderImageVisible = True
        Me.WizardPage4.HeaderTitle = "Welcome to Advanced Wizard"
        Me.WizardPage4.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage4.Name = "WizardPage4"
        Me.WizardPage4.PreviousPage = 0
        Me.WizardPage4.Size = New System.Drawing.Size(458, 250)
        Me.WizardPage4.SubTitle = "Your page description goes here"
        Me.WizardPage4.SubTitleFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WizardPage4.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(180, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(254, 33)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Click Install button to install the new version now. Uninstalling the original ve" & _
            "rsion is unnecessary."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(180, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(251, 17)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Setup file was download to your desktop already."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(166, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(161, 19)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Dowloading Completed"
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(135, 250)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 4
        Me.PictureBox4.TabStop = False
        '
        'WizardPage3
        '
        Me.WizardPage3.BackColor = System.Drawing.Color.White
        Me.WizardPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WizardPage3.Controls.Add(Me.PanDownStatus)
        Me.WizardPage3.Controls.Add(Me.lnkEmail)
        Me.WizardPage3.Controls.Add(Me.Label10)
        Me.WizardPage3.Controls.Add(Me.Label8)
        Me.WizardPage3.Controls.Add(Me.Label7)
        Me.WizardPage3.Controls.Add(Me.PictureBox3)
        Me.WizardPage3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardPage3.Header = False
        Me.WizardPage3.HeaderBackgroundColor = System.Drawing.Color.White
        Me.WizardPage3.HeaderFont = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.WizardPage3.HeaderImage = CType(resources.GetObject("WizardPage3.HeaderImage"), System.Drawing.Image)
        Me.WizardPage3.HeaderImageVisible = True
        Me.WizardPage3.HeaderTitle = "Welcome to Advanced Wizard"
        Me.WizardPage3.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.PreviousPage = 0
        Me.WizardPage3.Size = New System.Drawing.Size(458, 250)
        Me.WizardPage3.SubTitle = "Your page description goes here"
        Me.WizardPage3.SubTitleFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WizardPage3.TabIndex = 3
        '
        'PanDownStatus
        '
        Me.PanDownStatus.Controls.Add(Me.lblPercent)
        Me.PanDownStatus.Controls.Add(Me.Label9)
        Me.PanDownStatus.Controls.Add(Me.ProgressBar1)
        Me.PanDownStatus.Location = New System.Drawing.Point(148, 182)
        Me.PanDownStatus.Name = "PanDownStatus"
        Me.PanDownStatus.Size = New System.Drawing.Size(298, 60)
        Me.PanDownStatus.TabIndex = 13
        Me.PanDownStatus.Visible = False
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Location = New System.Drawing.Point(137, 42)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(25, 17)
        Me.lblPercent.TabIndex = 8
        Me.lblPercent.Text = "0 %"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(85, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(142, 17)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Downloading, please wait..."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 27)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(272, 12)
        Me.ProgressBar1.TabIndex = 7
        '
        'lnkEmail
        '
        Me.lnkEmail.AutoSize = True
        Me.lnkEmail.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEmail.Location = New System.Drawing.Point(220, 154)
        Me.lnkEmail.Name = "lnkEmail"
        Me.lnkEmail.Size = New System.Drawing.Size(153, 17)
        Me.lnkEmail.TabIndex = 12
        Me.lnkEmail.TabStop = True
        Me.lnkEmail.Text = "contact@product.example"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(180, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(254, 67)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Note: If registration code changed, we will automatically send update email to you" & _
            "r purchase mailbox, you may request the new code with your orderID or purchase m" & _
            "ailbox if not received our update email."
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(180, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(254, 29)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Setup file will be download to your desktop when click next."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(166, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(216, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Preparing to dowload setup file"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(135, 250)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'WizardPage2
        '
        Me.WizardPage2.BackColor = System.Drawing.Color.White
        Me.WizardPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WizardPage2.Controls.Add(Me.lblOriVer)
        Me.WizardPage2.Controls.Add(Me.txtRecentChanges)
        Me.WizardPage2.Controls.Add(Me.Label6)
        Me.WizardPage2.Controls.Add(Me.lblNewVersion)
        Me.WizardPage2.Controls.Add(Me.Label5)
        Me.WizardPage2.Controls.Add(Me.Label4)
        Me.WizardPage2.Controls.Add(Me.Label3)
        Me.WizardPage2.Controls.Add(Me.PictureBox2)
        Me.WizardPage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardPage2.Header = False
        Me.WizardPage2.HeaderBackgroundColor = System.Drawing.Color.White
        Me.WizardPage2.HeaderFont = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.WizardPage2.HeaderImage = CType(resources.GetObject("WizardPage2.HeaderImage"), System.Drawing.Image)
        Me.WizardPage2.HeaderImageVisible = True
        Me.WizardPage2.HeaderTitle = "Welcome to Advanced Wizard"
        Me.WizardPage2.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.PreviousPage = 0
        Me.WizardPage2.Size = New System.Drawing.Size(458, 250)
        Me.WizardPage2.SubTitle = "Your page description goes here"
        Me.WizardPage2.SubTitleFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.WizardPage2.TabIndex = 2
        '
        'lblOriVer
        '
        Me.lblOriVer.AutoSize = True
        Me.lblOriVer.Location = New System.Drawing.Point(168, 52)
        Me.lblOriVer.Name = "lblOriVer"
        Me.lblOriVer.Size = New System.Drawing.Size(86, 17)
        Me.lblOriVer.TabIndex = 10
        Me.lblOriVer.Text = "Current Version:"
        '
        'txtRecentChanges
        '
        Me.txtRecentChanges.BackColor = System.Drawing.Color.White
        Me.txtRecentChanges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecentChanges.Location = New System.Drawing.Point(178, 121)
        Me.txtRecentChanges.Multiline = True
        Me.txtRecentChanges.Name = "txtRecentChanges"
        Me.txtRecentChanges.ReadOnly = True
        Me.txtRecentChanges.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRecentChanges.Size = New System.Drawing.Size(260, 100)
        Me.txtRecentChanges.TabIndex = 9
        Me.txtRecentChanges.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(336, 227)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 17)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Click next to continue"
        '
        'lblNewVersion
        '
        Me.lblNewVersion.AutoSize = True
        Me.lblNewVersion.Location = New System.Drawing.Point(242, 76)
        Me.lblNewVersion.Name = "lblNewVersion"
        Me.lblNewVersion.Size = New System.Drawing.Size(0, 17)
        Me.lblNewVersion.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(168, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Recent Changes:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(154, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 19)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Info for the new version"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(168, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "New Version:"
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(135, 250)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'Downloader1
        '
        Me.Downloader1.SynchronizingObject = Me
        '
        'frmUpdater
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(458, 290)
        Me.Controls.Add(Me.AdvancedWizard1)
        Me.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmUpdater"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AdvancedWizard1.ResumeLayout(False)
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage4.ResumeLayout(False)
        Me.WizardPage3.ResumeLayout(False)
        Me.PanDownStatus.ResumeLayout(False)
        Me.WizardPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
