Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.pnlLanguage = New System.Windows.Forms.Panel()
        Me.btnInstallFonts = New System.Windows.Forms.Button()
        Me.rbnArabic = New System.Windows.Forms.RadioButton()
        Me.rbnHebrew = New System.Windows.Forms.RadioButton()
        Me.rbnEnglish = New System.Windows.Forms.RadioButton()
        Me.Tc1 = New System.Windows.Forms.TabControl()
        Me.tpAbout = New System.Windows.Forms.TabPage()
        Me.lnkUpdate = New System.Windows.Forms.LinkLabel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel()
        Me.lnkMail = New System.Windows.Forms.LinkLabel()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.pnlLogo = New System.Windows.Forms.Panel()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.tpInterface = New System.Windows.Forms.TabPage()
        Me.pnlLocation = New System.Windows.Forms.Panel()
        Me.rbnHL = New System.Windows.Forms.RadioButton()
        Me.rbnEY = New System.Windows.Forms.RadioButton()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblLang = New System.Windows.Forms.Label()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.tpFeedback = New System.Windows.Forms.TabPage()
        Me.lblFeedBackTitle = New System.Windows.Forms.Label()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.lblFeedBack = New System.Windows.Forms.Label()
        Me.txtFeedback = New System.Windows.Forms.TextBox()
        Me.txtMailAddress = New System.Windows.Forms.TextBox()
        Me.btnSendFeedback = New System.Windows.Forms.Button()
        Me.tpLicence = New System.Windows.Forms.TabPage()
        Me.btnShowDrives = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnCheckLicenceStatus = New System.Windows.Forms.Button()
        Me.lblLicence = New System.Windows.Forms.Label()
        Me.tpSiren = New System.Windows.Forms.TabPage()
        Me.txtTestAddress = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAreaAlarmStr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbYishuvim = New System.Windows.Forms.ComboBox()
        Me.rbnDontCheck = New System.Windows.Forms.RadioButton()
        Me.rbnCheckTestWeb = New System.Windows.Forms.RadioButton()
        Me.rbnCheckOrefWeb = New System.Windows.Forms.RadioButton()
        Me.lblAlarms = New System.Windows.Forms.Label()
        Me.nudAlarmSound = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPlaySiren = New System.Windows.Forms.Button()
        Me.lblAlarmSound = New System.Windows.Forms.Label()
        Me.btnAlarmSound = New System.Windows.Forms.Button()
        Me.tpCleverSign = New System.Windows.Forms.TabPage()
        Me.pctCleverSignLogo = New System.Windows.Forms.PictureBox()
        Me.btnProspect = New System.Windows.Forms.Button()
        Me.pctCleverSign = New System.Windows.Forms.PictureBox()
        Me.tpCalendar = New System.Windows.Forms.TabPage()
        Me.pnlJewish = New System.Windows.Forms.Panel()
        Me.rbnJewishYes = New System.Windows.Forms.RadioButton()
        Me.rbnJewishNo = New System.Windows.Forms.RadioButton()
        Me.tpManuelBellAudioDevices = New System.Windows.Forms.TabPage()
        Me.lblAudioDevices = New System.Windows.Forms.Label()
        Me.cmbAudioDevices = New System.Windows.Forms.ComboBox()
        Me.grpUserAlarm = New System.Windows.Forms.GroupBox()
        Me.btnSelectManuelAlarmFile = New System.Windows.Forms.Button()
        Me.lblVolume_UserAlram = New System.Windows.Forms.Label()
        Me.nudMauelBellVolume = New System.Windows.Forms.NumericUpDown()
        Me.lblManuelAlarmFile = New System.Windows.Forms.Label()
        Me.btnPlayUserAlarm = New System.Windows.Forms.Button()
        Me.tpMusicFolder = New System.Windows.Forms.TabPage()
        Me.grpMusicFolder = New System.Windows.Forms.GroupBox()
        Me.btnSelMusicDirectory = New System.Windows.Forms.Button()
        Me.lblVolume_MusicFolder = New System.Windows.Forms.Label()
        Me.nudMusicDir = New System.Windows.Forms.NumericUpDown()
        Me.lblMusicDirectory = New System.Windows.Forms.Label()
        Me.btnPlayMusicFolder = New System.Windows.Forms.Button()
        Me.tpOthers = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSupportPhone = New System.Windows.Forms.TextBox()
        Me.chkUnique_Media_Path = New System.Windows.Forms.CheckBox()
        Me.btnSelectMediaFolder = New System.Windows.Forms.Button()
        Me.lblMediaFolder = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.btnSavePassword = New System.Windows.Forms.Button()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.btnPassword = New System.Windows.Forms.Button()
        Me.chkShowCalendar = New System.Windows.Forms.CheckBox()
        Me.chkShowRestartBtn = New System.Windows.Forms.CheckBox()
        Me.chkInternet = New System.Windows.Forms.CheckBox()
        Me.chkShowSimulationButton = New System.Windows.Forms.CheckBox()
        Me.lblOthers = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowTables = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRecord = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCutMusic = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTeamViewer = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlRbnOptions = New System.Windows.Forms.Panel()
        Me.rbnOther = New System.Windows.Forms.RadioButton()
        Me.rbnMusicFolder = New System.Windows.Forms.RadioButton()
        Me.rbnManuelBell_audioDevices = New System.Windows.Forms.RadioButton()
        Me.rbnCalendar = New System.Windows.Forms.RadioButton()
        Me.rbnCleverSign = New System.Windows.Forms.RadioButton()
        Me.rbnSiren = New System.Windows.Forms.RadioButton()
        Me.rbnLicence = New System.Windows.Forms.RadioButton()
        Me.rbnLanguage = New System.Windows.Forms.RadioButton()
        Me.rbnFeedback = New System.Windows.Forms.RadioButton()
        Me.rbnAbout = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.lblAdvanceOptions = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.pnlLanguage.SuspendLayout()
        Me.Tc1.SuspendLayout()
        Me.tpAbout.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLogo.SuspendLayout()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpInterface.SuspendLayout()
        Me.pnlLocation.SuspendLayout()
        Me.tpFeedback.SuspendLayout()
        Me.tpLicence.SuspendLayout()
        Me.tpSiren.SuspendLayout()
        CType(Me.nudAlarmSound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCleverSign.SuspendLayout()
        CType(Me.pctCleverSignLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCleverSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCalendar.SuspendLayout()
        Me.pnlJewish.SuspendLayout()
        Me.tpManuelBellAudioDevices.SuspendLayout()
        Me.grpUserAlarm.SuspendLayout()
        CType(Me.nudMauelBellVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMusicFolder.SuspendLayout()
        Me.grpMusicFolder.SuspendLayout()
        CType(Me.nudMusicDir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpOthers.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlRbnOptions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLanguage
        '
        Me.pnlLanguage.BackColor = System.Drawing.Color.Transparent
        Me.pnlLanguage.Controls.Add(Me.btnInstallFonts)
        Me.pnlLanguage.Controls.Add(Me.rbnArabic)
        Me.pnlLanguage.Controls.Add(Me.rbnHebrew)
        Me.pnlLanguage.Controls.Add(Me.rbnEnglish)
        Me.pnlLanguage.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.pnlLanguage.Location = New System.Drawing.Point(33, 60)
        Me.pnlLanguage.Name = "pnlLanguage"
        Me.pnlLanguage.Size = New System.Drawing.Size(275, 108)
        Me.pnlLanguage.TabIndex = 25
        '
        'btnInstallFonts
        '
        Me.btnInstallFonts.BackColor = System.Drawing.Color.Transparent
        Me.btnInstallFonts.BackgroundImage = CType(resources.GetObject("btnInstallFonts.BackgroundImage"), System.Drawing.Image)
        Me.btnInstallFonts.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnInstallFonts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnInstallFonts.Location = New System.Drawing.Point(6, 80)
        Me.btnInstallFonts.Name = "btnInstallFonts"
        Me.btnInstallFonts.Size = New System.Drawing.Size(112, 28)
        Me.btnInstallFonts.TabIndex = 23
        Me.btnInstallFonts.Text = "Install Fonts"
        Me.btnInstallFonts.UseVisualStyleBackColor = False
        Me.btnInstallFonts.Visible = False
        '
        'rbnArabic
        '
        Me.rbnArabic.BackColor = System.Drawing.Color.Transparent
        Me.rbnArabic.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnArabic.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnArabic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnArabic.Location = New System.Drawing.Point(0, 54)
        Me.rbnArabic.Name = "rbnArabic"
        Me.rbnArabic.Size = New System.Drawing.Size(275, 27)
        Me.rbnArabic.TabIndex = 3
        Me.rbnArabic.Text = "العربيه"
        Me.rbnArabic.UseVisualStyleBackColor = False
        '
        'rbnHebrew
        '
        Me.rbnHebrew.BackColor = System.Drawing.Color.Transparent
        Me.rbnHebrew.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnHebrew.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnHebrew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnHebrew.Location = New System.Drawing.Point(0, 27)
        Me.rbnHebrew.Name = "rbnHebrew"
        Me.rbnHebrew.Size = New System.Drawing.Size(275, 27)
        Me.rbnHebrew.TabIndex = 2
        Me.rbnHebrew.Text = "Hebrew"
        Me.rbnHebrew.UseVisualStyleBackColor = False
        '
        'rbnEnglish
        '
        Me.rbnEnglish.BackColor = System.Drawing.Color.Transparent
        Me.rbnEnglish.Checked = True
        Me.rbnEnglish.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnEnglish.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnEnglish.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnEnglish.Location = New System.Drawing.Point(0, 0)
        Me.rbnEnglish.Name = "rbnEnglish"
        Me.rbnEnglish.Size = New System.Drawing.Size(275, 27)
        Me.rbnEnglish.TabIndex = 1
        Me.rbnEnglish.TabStop = True
        Me.rbnEnglish.Text = "English"
        Me.rbnEnglish.UseVisualStyleBackColor = False
        '
        'Tc1
        '
        Me.Tc1.Controls.Add(Me.tpAbout)
        Me.Tc1.Controls.Add(Me.tpInterface)
        Me.Tc1.Controls.Add(Me.tpFeedback)
        Me.Tc1.Controls.Add(Me.tpLicence)
        Me.Tc1.Controls.Add(Me.tpSiren)
        Me.Tc1.Controls.Add(Me.tpCleverSign)
        Me.Tc1.Controls.Add(Me.tpCalendar)
        Me.Tc1.Controls.Add(Me.tpManuelBellAudioDevices)
        Me.Tc1.Controls.Add(Me.tpMusicFolder)
        Me.Tc1.Controls.Add(Me.tpOthers)
        Me.Tc1.Location = New System.Drawing.Point(-2, 25)
        Me.Tc1.Name = "Tc1"
        Me.Tc1.SelectedIndex = 0
        Me.Tc1.Size = New System.Drawing.Size(349, 428)
        Me.Tc1.TabIndex = 94
        '
        'tpAbout
        '
        Me.tpAbout.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpAbout.BackgroundImage = CType(resources.GetObject("tpAbout.BackgroundImage"), System.Drawing.Image)
        Me.tpAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpAbout.Controls.Add(Me.lnkUpdate)
        Me.tpAbout.Controls.Add(Me.PictureBox4)
        Me.tpAbout.Controls.Add(Me.PictureBox3)
        Me.tpAbout.Controls.Add(Me.PictureBox2)
        Me.tpAbout.Controls.Add(Me.lnkWebsite)
        Me.tpAbout.Controls.Add(Me.lnkMail)
        Me.tpAbout.Controls.Add(Me.lblAuthor)
        Me.tpAbout.Controls.Add(Me.pnlLogo)
        Me.tpAbout.Location = New System.Drawing.Point(4, 22)
        Me.tpAbout.Name = "tpAbout"
        Me.tpAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAbout.Size = New System.Drawing.Size(341, 402)
        Me.tpAbout.TabIndex = 0
        Me.tpAbout.Text = "about"
        '
        'lnkUpdate
        '
        Me.lnkUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lnkUpdate.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.lnkUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lnkUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkUpdate.LinkColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lnkUpdate.Location = New System.Drawing.Point(23, 331)
        Me.lnkUpdate.Name = "lnkUpdate"
        Me.lnkUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkUpdate.Size = New System.Drawing.Size(271, 25)
        Me.lnkUpdate.TabIndex = 126
        Me.lnkUpdate.TabStop = True
        Me.lnkUpdate.Text = "עדכן גירסת התוכנה"
        Me.lnkUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lnkUpdate.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(146, 305)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(25, 24)
        Me.PictureBox4.TabIndex = 123
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(146, 229)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(25, 24)
        Me.PictureBox3.TabIndex = 122
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(146, 178)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 20)
        Me.PictureBox2.TabIndex = 121
        Me.PictureBox2.TabStop = False
        '
        'lnkWebsite
        '
        Me.lnkWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lnkWebsite.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.lnkWebsite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lnkWebsite.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkWebsite.LinkColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lnkWebsite.Location = New System.Drawing.Point(23, 256)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkWebsite.Size = New System.Drawing.Size(271, 25)
        Me.lnkWebsite.TabIndex = 16
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "http://www.product-site.example"
        Me.lnkWebsite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkMail
        '
        Me.lnkMail.BackColor = System.Drawing.Color.Transparent
        Me.lnkMail.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.lnkMail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lnkMail.LinkColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lnkMail.Location = New System.Drawing.Point(23, 201)
        Me.lnkMail.Name = "lnkMail"
        Me.lnkMail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkMail.Size = New System.Drawing.Size(271, 25)
        Me.lnkMail.TabIndex = 23
        Me.lnkMail.TabStop = True
        Me.lnkMail.Text = "support@vendor.example"
        Me.lnkMail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAuthor
        '
        Me.lblAuthor.BackColor = System.Drawing.Color.Transparent
        Me.lblAuthor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAuthor.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.lblAuthor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblAuthor.Location = New System.Drawing.Point(3, 105)
        Me.lblAuthor.Name = "lblAuthor"
        Me.lblAuthor.Size = New System.Drawing.Size(335, 71)
        Me.lblAuthor.TabIndex = 15
        Me.lblAuthor.Text = "פותח ע""י חברה לדוגמה" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "רח' הדוגמה 1  עיר לדוגמה 0000000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "טל' 00-0000000"
        Me.lblAuthor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLogo
        '
        Me.pnlLogo.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLogo.Controls.Add(Me.pctLogo)
        Me.pnlLogo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLogo.Location = New System.Drawing.Point(3, 3)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Size = New System.Drawing.Size(335, 102)
        Me.pnlLogo.TabIndex = 118
        '
        'pctLogo
        '
        Me.pctLogo.BackColor = System.Drawing.Color.Transparent
        Me.pctLogo.BackgroundImage = CType(resources.GetObject("pctLogo.BackgroundImage"), System.Drawing.Image)
        Me.pctLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pctLogo.Location = New System.Drawing.Point(13, 3)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(278, 99)
        Me.pctLogo.TabIndex = 0
        Me.pctLogo.TabStop = False
        '
        'tpInterface
        '
        Me.tpInterface.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpInterface.BackgroundImage = CType(resources.GetObject("tpInterface.BackgroundImage"), System.Drawing.Image)
        Me.tpInterface.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpInterface.Controls.Add(Me.pnlLocation)
        Me.tpInterface.Controls.Add(Me.lblLocation)
        Me.tpInterface.Controls.Add(Me.pnlLanguage)
        Me.tpInterface.Controls.Add(Me.lblLang)
        Me.tpInterface.Controls.Add(Me.pnlRight)
        Me.tpInterface.Controls.Add(Me.pnlLeft)
        Me.tpInterface.Location = New System.Drawing.Point(4, 22)
        Me.tpInterface.Name = "tpInterface"
        Me.tpInterface.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInterface.Size = New System.Drawing.Size(341, 402)
        Me.tpInterface.TabIndex = 1
        Me.tpInterface.Text = "Interface"
        '
        'pnlLocation
        '
        Me.pnlLocation.BackColor = System.Drawing.Color.Transparent
        Me.pnlLocation.Controls.Add(Me.rbnHL)
        Me.pnlLocation.Controls.Add(Me.rbnEY)
        Me.pnlLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLocation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.pnlLocation.Location = New System.Drawing.Point(33, 211)
        Me.pnlLocation.Name = "pnlLocation"
        Me.pnlLocation.Size = New System.Drawing.Size(275, 61)
        Me.pnlLocation.TabIndex = 28
        '
        'rbnHL
        '
        Me.rbnHL.BackColor = System.Drawing.Color.Transparent
        Me.rbnHL.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnHL.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnHL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnHL.Location = New System.Drawing.Point(0, 27)
        Me.rbnHL.Name = "rbnHL"
        Me.rbnHL.Size = New System.Drawing.Size(275, 27)
        Me.rbnHL.TabIndex = 2
        Me.rbnHL.Text = "חו""ל"
        Me.rbnHL.UseVisualStyleBackColor = False
        Me.rbnHL.Visible = False
        '
        'rbnEY
        '
        Me.rbnEY.BackColor = System.Drawing.Color.Transparent
        Me.rbnEY.Checked = True
        Me.rbnEY.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnEY.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnEY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnEY.Location = New System.Drawing.Point(0, 0)
        Me.rbnEY.Name = "rbnEY"
        Me.rbnEY.Size = New System.Drawing.Size(275, 27)
        Me.rbnEY.TabIndex = 1
        Me.rbnEY.TabStop = True
        Me.rbnEY.Text = "ארץ ישראל"
        Me.rbnEY.UseVisualStyleBackColor = False
        Me.rbnEY.Visible = False
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLocation.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblLocation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblLocation.Location = New System.Drawing.Point(33, 168)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(275, 43)
        Me.lblLocation.TabIndex = 29
        Me.lblLocation.Text = "בחירת מיקום גיאוגרפי"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLocation.Visible = False
        '
        'lblLang
        '
        Me.lblLang.BackColor = System.Drawing.Color.Transparent
        Me.lblLang.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLang.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblLang.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblLang.Location = New System.Drawing.Point(33, 3)
        Me.lblLang.Name = "lblLang"
        Me.lblLang.Size = New System.Drawing.Size(275, 57)
        Me.lblLang.TabIndex = 27
        Me.lblLang.Text = "בחירת שפת מימשק"
        Me.lblLang.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRight
        '
        Me.pnlRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(308, 3)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(30, 396)
        Me.pnlRight.TabIndex = 32
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColor = System.Drawing.Color.Transparent
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(3, 3)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(30, 396)
        Me.pnlLeft.TabIndex = 33
        '
        'tpFeedback
        '
        Me.tpFeedback.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.tpFeedback.BackgroundImage = CType(resources.GetObject("tpFeedback.BackgroundImage"), System.Drawing.Image)
        Me.tpFeedback.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpFeedback.Controls.Add(Me.lblFeedBackTitle)
        Me.tpFeedback.Controls.Add(Me.lblEmailAddress)
        Me.tpFeedback.Controls.Add(Me.lblFeedBack)
        Me.tpFeedback.Controls.Add(Me.txtFeedback)
        Me.tpFeedback.Controls.Add(Me.txtMailAddress)
        Me.tpFeedback.Controls.Add(Me.btnSendFeedback)
        Me.tpFeedback.Location = New System.Drawing.Point(4, 22)
        Me.tpFeedback.Name = "tpFeedback"
        Me.tpFeedback.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFeedback.Size = New System.Drawing.Size(341, 402)
        Me.tpFeedback.TabIndex = 3
        Me.tpFeedback.Text = "Feedback"
        '
        'lblFeedBackTitle
        '
        Me.lblFeedBackTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblFeedBackTitle.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblFeedBackTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblFeedBackTitle.Location = New System.Drawing.Point(26, 127)
        Me.lblFeedBackTitle.Name = "lblFeedBackTitle"
        Me.lblFeedBackTitle.Size = New System.Drawing.Size(288, 20)
        Me.lblFeedBackTitle.TabIndex = 125
        Me.lblFeedBackTitle.Text = "תוכן המכתב"
        Me.lblFeedBackTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailAddress.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblEmailAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblEmailAddress.Location = New System.Drawing.Point(23, 66)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(294, 20)
        Me.lblEmailAddress.TabIndex = 124
        Me.lblEmailAddress.Text = "כתובת דוא""ל של השולח"
        Me.lblEmailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFeedBack
        '
        Me.lblFeedBack.BackColor = System.Drawing.Color.Transparent
        Me.lblFeedBack.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFeedBack.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblFeedBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblFeedBack.Location = New System.Drawing.Point(3, 3)
        Me.lblFeedBack.Name = "lblFeedBack"
        Me.lblFeedBack.Size = New System.Drawing.Size(335, 57)
        Me.lblFeedBack.TabIndex = 123
        Me.lblFeedBack.Text = "משוב"
        Me.lblFeedBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFeedback
        '
        Me.txtFeedback.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtFeedback.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFeedback.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.txtFeedback.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.txtFeedback.Location = New System.Drawing.Point(21, 150)
        Me.txtFeedback.MaxLength = 0
        Me.txtFeedback.Multiline = True
        Me.txtFeedback.Name = "txtFeedback"
        Me.txtFeedback.Size = New System.Drawing.Size(294, 188)
        Me.txtFeedback.TabIndex = 116
        '
        'txtMailAddress
        '
        Me.txtMailAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtMailAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMailAddress.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtMailAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.txtMailAddress.Location = New System.Drawing.Point(21, 89)
        Me.txtMailAddress.MaxLength = 40
        Me.txtMailAddress.Name = "txtMailAddress"
        Me.txtMailAddress.Size = New System.Drawing.Size(294, 26)
        Me.txtMailAddress.TabIndex = 115
        '
        'btnSendFeedback
        '
        Me.btnSendFeedback.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSendFeedback.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSendFeedback.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnSendFeedback.Image = CType(resources.GetObject("btnSendFeedback.Image"), System.Drawing.Image)
        Me.btnSendFeedback.Location = New System.Drawing.Point(108, 347)
        Me.btnSendFeedback.Name = "btnSendFeedback"
        Me.btnSendFeedback.Size = New System.Drawing.Size(120, 39)
        Me.btnSendFeedback.TabIndex = 114
        Me.btnSendFeedback.Text = "שלח מכתב"
        Me.btnSendFeedback.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnSendFeedback.UseVisualStyleBackColor = False
        '
        'tpLicence
        '
        Me.tpLicence.BackColor = System.Drawing.SystemColors.Control
        Me.tpLicence.BackgroundImage = My.Resources.Resources.bgBlue
        Me.tpLicence.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpLicence.Controls.Add(Me.btnShowDrives)
        Me.tpLicence.Controls.Add(Me.btnImport)
        Me.tpLicence.Controls.Add(Me.btnCheckLicenceStatus)
        Me.tpLicence.Controls.Add(Me.lblLicence)
        Me.tpLicence.ForeColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.tpLicence.Location = New System.Drawing.Point(4, 22)
        Me.tpLicence.Name = "tpLicence"
        Me.tpLicence.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLicence.Size = New System.Drawing.Size(341, 402)
        Me.tpLicence.TabIndex = 4
        Me.tpLicence.Text = "Licence & Updates"
        '
        'btnShowDrives
        '
        Me.btnShowDrives.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnShowDrives.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnShowDrives.FlatAppearance.BorderSize = 0
        Me.btnShowDrives.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnShowDrives.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnShowDrives.Location = New System.Drawing.Point(268, 365)
        Me.btnShowDrives.Name = "btnShowDrives"
        Me.btnShowDrives.Size = New System.Drawing.Size(20, 28)
        Me.btnShowDrives.TabIndex = 207
        Me.btnShowDrives.Text = "*"
        Me.btnShowDrives.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnShowDrives.UseVisualStyleBackColor = False
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnImport.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnImport.Location = New System.Drawing.Point(155, 364)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(111, 29)
        Me.btnImport.TabIndex = 117
        Me.btnImport.Text = "ייבא רישיון"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'btnCheckLicenceStatus
        '
        Me.btnCheckLicenceStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnCheckLicenceStatus.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCheckLicenceStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.btnCheckLicenceStatus.Location = New System.Drawing.Point(6, 364)
        Me.btnCheckLicenceStatus.Name = "btnCheckLicenceStatus"
        Me.btnCheckLicenceStatus.Size = New System.Drawing.Size(143, 29)
        Me.btnCheckLicenceStatus.TabIndex = 115
        Me.btnCheckLicenceStatus.Text = "בדוק מצב רישיון"
        Me.btnCheckLicenceStatus.UseVisualStyleBackColor = False
        '
        'lblLicence
        '
        Me.lblLicence.BackColor = System.Drawing.Color.Transparent
        Me.lblLicence.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLicence.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblLicence.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblLicence.Location = New System.Drawing.Point(3, 3)
        Me.lblLicence.Name = "lblLicence"
        Me.lblLicence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicence.Size = New System.Drawing.Size(335, 46)
        Me.lblLicence.TabIndex = 109
        Me.lblLicence.Text = "רישיון תוכנה"
        Me.lblLicence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tpSiren
        '
        Me.tpSiren.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpSiren.BackgroundImage = My.Resources.Resources.bgBlue
        Me.tpSiren.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpSiren.Controls.Add(Me.txtTestAddress)
        Me.tpSiren.Controls.Add(Me.Label4)
        Me.tpSiren.Controls.Add(Me.txtAreaAlarmStr)
        Me.tpSiren.Controls.Add(Me.Label3)
        Me.tpSiren.Controls.Add(Me.cmbYishuvim)
        Me.tpSiren.Controls.Add(Me.rbnDontCheck)
        Me.tpSiren.Controls.Add(Me.rbnCheckTestWeb)
        Me.tpSiren.Controls.Add(Me.rbnCheckOrefWeb)
        Me.tpSiren.Controls.Add(Me.lblAlarms)
        Me.tpSiren.Controls.Add(Me.nudAlarmSound)
        Me.tpSiren.Controls.Add(Me.Label1)
        Me.tpSiren.Controls.Add(Me.btnPlaySiren)
        Me.tpSiren.Controls.Add(Me.lblAlarmSound)
        Me.tpSiren.Controls.Add(Me.btnAlarmSound)
        Me.tpSiren.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.tpSiren.Location = New System.Drawing.Point(4, 22)
        Me.tpSiren.Name = "tpSiren"
        Me.tpSiren.Size = New System.Drawing.Size(341, 402)
        Me.tpSiren.TabIndex = 11
        Me.tpSiren.Text = "tpAlarms"
        '
        'txtTestAddress
        '
        Me.txtTestAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtTestAddress.Location = New System.Drawing.Point(25, 335)
        Me.txtTestAddress.Multiline = True
        Me.txtTestAddress.Name = "txtTestAddress"
        Me.txtTestAddress.ReadOnly = True
        Me.txtTestAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTestAddress.Size = New System.Drawing.Size(282, 23)
        Me.txtTestAddress.TabIndex = 212
        Me.txtTestAddress.Text = "http://www.product-site.example/STORAGE/alerts.txt"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(183, 309)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 18)
        Me.Label4.TabIndex = 210
        Me.Label4.Text = "איזור התרעה"
        '
        'txtAreaAlarmStr
        '
        Me.txtAreaAlarmStr.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.txtAreaAlarmStr.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.txtAreaAlarmStr.Location = New System.Drawing.Point(25, 306)
        Me.txtAreaAlarmStr.Name = "txtAreaAlarmStr"
        Me.txtAreaAlarmStr.ReadOnly = True
        Me.txtAreaAlarmStr.Size = New System.Drawing.Size(152, 26)
        Me.txtAreaAlarmStr.TabIndex = 209
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(185, 276)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 18)
        Me.Label3.TabIndex = 208
        Me.Label3.Text = "שם המקום"
        '
        'cmbYishuvim
        '
        Me.cmbYishuvim.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbYishuvim.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbYishuvim.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.cmbYishuvim.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.cmbYishuvim.FormattingEnabled = True
        Me.cmbYishuvim.Location = New System.Drawing.Point(24, 277)
        Me.cmbYishuvim.Name = "cmbYishuvim"
        Me.cmbYishuvim.Size = New System.Drawing.Size(154, 26)
        Me.cmbYishuvim.TabIndex = 207
        '
        'rbnDontCheck
        '
        Me.rbnDontCheck.BackColor = System.Drawing.Color.Transparent
        Me.rbnDontCheck.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnDontCheck.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnDontCheck.Location = New System.Drawing.Point(26, 226)
        Me.rbnDontCheck.Name = "rbnDontCheck"
        Me.rbnDontCheck.Size = New System.Drawing.Size(277, 32)
        Me.rbnDontCheck.TabIndex = 206
        Me.rbnDontCheck.Text = "ללא התרעות"
        Me.rbnDontCheck.UseVisualStyleBackColor = False
        '
        'rbnCheckTestWeb
        '
        Me.rbnCheckTestWeb.BackColor = System.Drawing.Color.Transparent
        Me.rbnCheckTestWeb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnCheckTestWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnCheckTestWeb.Location = New System.Drawing.Point(27, 196)
        Me.rbnCheckTestWeb.Name = "rbnCheckTestWeb"
        Me.rbnCheckTestWeb.Size = New System.Drawing.Size(277, 32)
        Me.rbnCheckTestWeb.TabIndex = 204
        Me.rbnCheckTestWeb.Text = "בדיקת מערכת"
        Me.rbnCheckTestWeb.UseVisualStyleBackColor = False
        '
        'rbnCheckOrefWeb
        '
        Me.rbnCheckOrefWeb.BackColor = System.Drawing.Color.Transparent
        Me.rbnCheckOrefWeb.Checked = True
        Me.rbnCheckOrefWeb.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnCheckOrefWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnCheckOrefWeb.Location = New System.Drawing.Point(26, 166)
        Me.rbnCheckOrefWeb.Name = "rbnCheckOrefWeb"
        Me.rbnCheckOrefWeb.Size = New System.Drawing.Size(277, 32)
        Me.rbnCheckOrefWeb.TabIndex = 203
        Me.rbnCheckOrefWeb.TabStop = True
        Me.rbnCheckOrefWeb.Text = "התרעות פקוד העורף"
        Me.rbnCheckOrefWeb.UseVisualStyleBackColor = False
        '
        'lblAlarms
        '
        Me.lblAlarms.BackColor = System.Drawing.Color.Transparent
        Me.lblAlarms.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAlarms.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblAlarms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblAlarms.Location = New System.Drawing.Point(0, 0)
        Me.lblAlarms.Name = "lblAlarms"
        Me.lblAlarms.Size = New System.Drawing.Size(341, 46)
        Me.lblAlarms.TabIndex = 202
        Me.lblAlarms.Text = "התרעות"
        Me.lblAlarms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudAlarmSound
        '
        Me.nudAlarmSound.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.nudAlarmSound.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAlarmSound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.nudAlarmSound.Location = New System.Drawing.Point(185, 118)
        Me.nudAlarmSound.Name = "nudAlarmSound"
        Me.nudAlarmSound.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudAlarmSound.Size = New System.Drawing.Size(55, 26)
        Me.nudAlarmSound.TabIndex = 201
        Me.nudAlarmSound.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(247, 118)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(53, 26)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "עוצמה"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPlaySiren
        '
        Me.btnPlaySiren.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnPlaySiren.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPlaySiren.FlatAppearance.BorderSize = 0
        Me.btnPlaySiren.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlaySiren.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnPlaySiren.Image = CType(resources.GetObject("btnPlaySiren.Image"), System.Drawing.Image)
        Me.btnPlaySiren.Location = New System.Drawing.Point(263, 49)
        Me.btnPlaySiren.Name = "btnPlaySiren"
        Me.btnPlaySiren.Size = New System.Drawing.Size(44, 38)
        Me.btnPlaySiren.TabIndex = 199
        Me.btnPlaySiren.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnPlaySiren.UseVisualStyleBackColor = False
        '
        'lblAlarmSound
        '
        Me.lblAlarmSound.BackColor = System.Drawing.Color.Transparent
        Me.lblAlarmSound.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmSound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblAlarmSound.Location = New System.Drawing.Point(26, 90)
        Me.lblAlarmSound.Name = "lblAlarmSound"
        Me.lblAlarmSound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmSound.Size = New System.Drawing.Size(220, 23)
        Me.lblAlarmSound.TabIndex = 198
        Me.lblAlarmSound.Text = "bell1.mp3"
        Me.lblAlarmSound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAlarmSound
        '
        Me.btnAlarmSound.BackColor = System.Drawing.Color.Transparent
        Me.btnAlarmSound.BackgroundImage = CType(resources.GetObject("btnAlarmSound.BackgroundImage"), System.Drawing.Image)
        Me.btnAlarmSound.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarmSound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnAlarmSound.Image = CType(resources.GetObject("btnAlarmSound.Image"), System.Drawing.Image)
        Me.btnAlarmSound.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAlarmSound.Location = New System.Drawing.Point(26, 49)
        Me.btnAlarmSound.Name = "btnAlarmSound"
        Me.btnAlarmSound.Size = New System.Drawing.Size(214, 38)
        Me.btnAlarmSound.TabIndex = 197
        Me.btnAlarmSound.Text = "בחר קובץ התרעה"
        Me.btnAlarmSound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnAlarmSound, "Select manuel alarm file")
        Me.btnAlarmSound.UseVisualStyleBackColor = False
        '
        'tpCleverSign
        '
        Me.tpCleverSign.BackColor = System.Drawing.Color.White
        Me.tpCleverSign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tpCleverSign.Controls.Add(Me.pctCleverSignLogo)
        Me.tpCleverSign.Controls.Add(Me.btnProspect)
        Me.tpCleverSign.Controls.Add(Me.pctCleverSign)
        Me.tpCleverSign.Location = New System.Drawing.Point(4, 22)
        Me.tpCleverSign.Name = "tpCleverSign"
        Me.tpCleverSign.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCleverSign.Size = New System.Drawing.Size(341, 402)
        Me.tpCleverSign.TabIndex = 10
        Me.tpCleverSign.Text = "TabPage1"
        '
        'pctCleverSignLogo
        '
        Me.pctCleverSignLogo.BackgroundImage = My.Resources.Resources.צג
        Me.pctCleverSignLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pctCleverSignLogo.Location = New System.Drawing.Point(6, 15)
        Me.pctCleverSignLogo.Name = "pctCleverSignLogo"
        Me.pctCleverSignLogo.Size = New System.Drawing.Size(328, 117)
        Me.pctCleverSignLogo.TabIndex = 4
        Me.pctCleverSignLogo.TabStop = False
        '
        'btnProspect
        '
        Me.btnProspect.BackColor = System.Drawing.Color.White
        Me.btnProspect.Font = New System.Drawing.Font("Arial", 13.0!)
        Me.btnProspect.Image = My.Resources.Resources.new_document
        Me.btnProspect.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProspect.Location = New System.Drawing.Point(441, 274)
        Me.btnProspect.Name = "btnProspect"
        Me.btnProspect.Size = New System.Drawing.Size(143, 51)
        Me.btnProspect.TabIndex = 3
        Me.btnProspect.Text = "הצג פרוספקט"
        Me.btnProspect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProspect.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnProspect.UseVisualStyleBackColor = False
        '
        'pctCleverSign
        '
        Me.pctCleverSign.BackgroundImage = My.Resources.Resources.Screen_Sample
        Me.pctCleverSign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pctCleverSign.Location = New System.Drawing.Point(4, 138)
        Me.pctCleverSign.Name = "pctCleverSign"
        Me.pctCleverSign.Size = New System.Drawing.Size(333, 239)
        Me.pctCleverSign.TabIndex = 2
        Me.pctCleverSign.TabStop = False
        '
        'tpCalendar
        '
        Me.tpCalendar.BackgroundImage = My.Resources.Resources.bgBlue
        Me.tpCalendar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpCalendar.Controls.Add(Me.pnlJewish)
        Me.tpCalendar.Location = New System.Drawing.Point(4, 22)
        Me.tpCalendar.Name = "tpCalendar"
        Me.tpCalendar.Size = New System.Drawing.Size(341, 402)
        Me.tpCalendar.TabIndex = 13
        Me.tpCalendar.Text = "TabPage1"
        Me.tpCalendar.UseVisualStyleBackColor = True
        '
        'pnlJewish
        '
        Me.pnlJewish.BackColor = System.Drawing.Color.Transparent
        Me.pnlJewish.Controls.Add(Me.rbnJewishYes)
        Me.pnlJewish.Controls.Add(Me.rbnJewishNo)
        Me.pnlJewish.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.pnlJewish.Location = New System.Drawing.Point(34, 25)
        Me.pnlJewish.Name = "pnlJewish"
        Me.pnlJewish.Size = New System.Drawing.Size(275, 131)
        Me.pnlJewish.TabIndex = 30
        '
        'rbnJewishYes
        '
        Me.rbnJewishYes.BackColor = System.Drawing.Color.Transparent
        Me.rbnJewishYes.Checked = True
        Me.rbnJewishYes.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnJewishYes.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnJewishYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnJewishYes.Location = New System.Drawing.Point(0, 27)
        Me.rbnJewishYes.Name = "rbnJewishYes"
        Me.rbnJewishYes.Size = New System.Drawing.Size(275, 27)
        Me.rbnJewishYes.TabIndex = 1
        Me.rbnJewishYes.TabStop = True
        Me.rbnJewishYes.Text = "כן"
        Me.rbnJewishYes.UseVisualStyleBackColor = False
        '
        'rbnJewishNo
        '
        Me.rbnJewishNo.BackColor = System.Drawing.Color.Transparent
        Me.rbnJewishNo.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnJewishNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnJewishNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnJewishNo.Location = New System.Drawing.Point(0, 0)
        Me.rbnJewishNo.Name = "rbnJewishNo"
        Me.rbnJewishNo.Size = New System.Drawing.Size(275, 27)
        Me.rbnJewishNo.TabIndex = 2
        Me.rbnJewishNo.Text = "לא"
        Me.rbnJewishNo.UseVisualStyleBackColor = False
        '
        'tpManuelBellAudioDevices
        '
        Me.tpManuelBellAudioDevices.BackgroundImage = My.Resources.Resources.bgBlue
        Me.tpManuelBellAudioDevices.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpManuelBellAudioDevices.Controls.Add(Me.lblAudioDevices)
        Me.tpManuelBellAudioDevices.Controls.Add(Me.cmbAudioDevices)
        Me.tpManuelBellAudioDevices.Controls.Add(Me.grpUserAlarm)
        Me.tpManuelBellAudioDevices.Location = New System.Drawing.Point(4, 22)
        Me.tpManuelBellAudioDevices.Name = "tpManuelBellAudioDevices"
        Me.tpManuelBellAudioDevices.Size = New System.Drawing.Size(341, 402)
        Me.tpManuelBellAudioDevices.TabIndex = 14
        Me.tpManuelBellAudioDevices.Text = "TabPage2"
        Me.tpManuelBellAudioDevices.UseVisualStyleBackColor = True
        '
        'lblAudioDevices
        '
        Me.lblAudioDevices.BackColor = System.Drawing.Color.Transparent
        Me.lblAudioDevices.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAudioDevices.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblAudioDevices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblAudioDevices.Image = CType(resources.GetObject("lblAudioDevices.Image"), System.Drawing.Image)
        Me.lblAudioDevices.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAudioDevices.Location = New System.Drawing.Point(10, 160)
        Me.lblAudioDevices.Name = "lblAudioDevices"
        Me.lblAudioDevices.Size = New System.Drawing.Size(305, 27)
        Me.lblAudioDevices.TabIndex = 134
        Me.lblAudioDevices.Text = "רשימת התקני השמע"
        Me.lblAudioDevices.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cmbAudioDevices
        '
        Me.cmbAudioDevices.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.cmbAudioDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbAudioDevices.FormattingEnabled = True
        Me.cmbAudioDevices.Location = New System.Drawing.Point(10, 190)
        Me.cmbAudioDevices.Name = "cmbAudioDevices"
        Me.cmbAudioDevices.Size = New System.Drawing.Size(305, 26)
        Me.cmbAudioDevices.TabIndex = 133
        '
        'grpUserAlarm
        '
        Me.grpUserAlarm.BackColor = System.Drawing.Color.Transparent
        Me.grpUserAlarm.Controls.Add(Me.btnSelectManuelAlarmFile)
        Me.grpUserAlarm.Controls.Add(Me.lblVolume_UserAlram)
        Me.grpUserAlarm.Controls.Add(Me.nudMauelBellVolume)
        Me.grpUserAlarm.Controls.Add(Me.lblManuelAlarmFile)
        Me.grpUserAlarm.Controls.Add(Me.btnPlayUserAlarm)
        Me.grpUserAlarm.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.grpUserAlarm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.grpUserAlarm.Location = New System.Drawing.Point(10, 27)
        Me.grpUserAlarm.Name = "grpUserAlarm"
        Me.grpUserAlarm.Size = New System.Drawing.Size(302, 99)
        Me.grpUserAlarm.TabIndex = 223
        Me.grpUserAlarm.TabStop = False
        Me.grpUserAlarm.Text = "צלצול ידני"
        '
        'btnSelectManuelAlarmFile
        '
        Me.btnSelectManuelAlarmFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSelectManuelAlarmFile.BackgroundImage = CType(resources.GetObject("btnSelectManuelAlarmFile.BackgroundImage"), System.Drawing.Image)
        Me.btnSelectManuelAlarmFile.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnSelectManuelAlarmFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSelectManuelAlarmFile.Image = CType(resources.GetObject("btnSelectManuelAlarmFile.Image"), System.Drawing.Image)
        Me.btnSelectManuelAlarmFile.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSelectManuelAlarmFile.Location = New System.Drawing.Point(11, 28)
        Me.btnSelectManuelAlarmFile.Name = "btnSelectManuelAlarmFile"
        Me.btnSelectManuelAlarmFile.Size = New System.Drawing.Size(86, 38)
        Me.btnSelectManuelAlarmFile.TabIndex = 137
        Me.btnSelectManuelAlarmFile.Text = "בחר"
        Me.btnSelectManuelAlarmFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnSelectManuelAlarmFile, "Select manuel alarm file")
        Me.btnSelectManuelAlarmFile.UseVisualStyleBackColor = False
        '
        'lblVolume_UserAlram
        '
        Me.lblVolume_UserAlram.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVolume_UserAlram.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblVolume_UserAlram.Location = New System.Drawing.Point(235, 35)
        Me.lblVolume_UserAlram.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVolume_UserAlram.Name = "lblVolume_UserAlram"
        Me.lblVolume_UserAlram.Size = New System.Drawing.Size(60, 24)
        Me.lblVolume_UserAlram.TabIndex = 222
        Me.lblVolume_UserAlram.Text = "עוצמה"
        Me.lblVolume_UserAlram.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudMauelBellVolume
        '
        Me.nudMauelBellVolume.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.nudMauelBellVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.nudMauelBellVolume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.nudMauelBellVolume.Location = New System.Drawing.Point(167, 36)
        Me.nudMauelBellVolume.Name = "nudMauelBellVolume"
        Me.nudMauelBellVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudMauelBellVolume.Size = New System.Drawing.Size(61, 23)
        Me.nudMauelBellVolume.TabIndex = 221
        Me.nudMauelBellVolume.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblManuelAlarmFile
        '
        Me.lblManuelAlarmFile.BackColor = System.Drawing.Color.Transparent
        Me.lblManuelAlarmFile.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblManuelAlarmFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblManuelAlarmFile.Location = New System.Drawing.Point(11, 69)
        Me.lblManuelAlarmFile.Name = "lblManuelAlarmFile"
        Me.lblManuelAlarmFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblManuelAlarmFile.Size = New System.Drawing.Size(281, 23)
        Me.lblManuelAlarmFile.TabIndex = 138
        Me.lblManuelAlarmFile.Text = "bell1.mp3"
        Me.lblManuelAlarmFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPlayUserAlarm
        '
        Me.btnPlayUserAlarm.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnPlayUserAlarm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPlayUserAlarm.FlatAppearance.BorderSize = 0
        Me.btnPlayUserAlarm.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnPlayUserAlarm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnPlayUserAlarm.Image = CType(resources.GetObject("btnPlayUserAlarm.Image"), System.Drawing.Image)
        Me.btnPlayUserAlarm.Location = New System.Drawing.Point(103, 28)
        Me.btnPlayUserAlarm.Name = "btnPlayUserAlarm"
        Me.btnPlayUserAlarm.Size = New System.Drawing.Size(44, 38)
        Me.btnPlayUserAlarm.TabIndex = 194
        Me.btnPlayUserAlarm.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnPlayUserAlarm.UseVisualStyleBackColor = False
        '
        'tpMusicFolder
        '
        Me.tpMusicFolder.BackgroundImage = My.Resources.Resources.bgBlue
        Me.tpMusicFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpMusicFolder.Controls.Add(Me.grpMusicFolder)
        Me.tpMusicFolder.Location = New System.Drawing.Point(4, 22)
        Me.tpMusicFolder.Name = "tpMusicFolder"
        Me.tpMusicFolder.Size = New System.Drawing.Size(341, 402)
        Me.tpMusicFolder.TabIndex = 15
        Me.tpMusicFolder.Text = "TabPage3"
        Me.tpMusicFolder.UseVisualStyleBackColor = True
        '
        'grpMusicFolder
        '
        Me.grpMusicFolder.BackColor = System.Drawing.Color.Transparent
        Me.grpMusicFolder.Controls.Add(Me.btnSelMusicDirectory)
        Me.grpMusicFolder.Controls.Add(Me.lblVolume_MusicFolder)
        Me.grpMusicFolder.Controls.Add(Me.nudMusicDir)
        Me.grpMusicFolder.Controls.Add(Me.lblMusicDirectory)
        Me.grpMusicFolder.Controls.Add(Me.btnPlayMusicFolder)
        Me.grpMusicFolder.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.grpMusicFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.grpMusicFolder.Location = New System.Drawing.Point(10, 30)
        Me.grpMusicFolder.Name = "grpMusicFolder"
        Me.grpMusicFolder.Size = New System.Drawing.Size(302, 126)
        Me.grpMusicFolder.TabIndex = 224
        Me.grpMusicFolder.TabStop = False
        Me.grpMusicFolder.Text = "מנגינת רקע"
        '
        'btnSelMusicDirectory
        '
        Me.btnSelMusicDirectory.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSelMusicDirectory.BackgroundImage = CType(resources.GetObject("btnSelMusicDirectory.BackgroundImage"), System.Drawing.Image)
        Me.btnSelMusicDirectory.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnSelMusicDirectory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSelMusicDirectory.Image = CType(resources.GetObject("btnSelMusicDirectory.Image"), System.Drawing.Image)
        Me.btnSelMusicDirectory.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSelMusicDirectory.Location = New System.Drawing.Point(11, 28)
        Me.btnSelMusicDirectory.Name = "btnSelMusicDirectory"
        Me.btnSelMusicDirectory.Size = New System.Drawing.Size(86, 38)
        Me.btnSelMusicDirectory.TabIndex = 137
        Me.btnSelMusicDirectory.Text = "בחר"
        Me.btnSelMusicDirectory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnSelMusicDirectory, "Select manuel alarm file")
        Me.btnSelMusicDirectory.UseVisualStyleBackColor = False
        '
        'lblVolume_MusicFolder
        '
        Me.lblVolume_MusicFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVolume_MusicFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblVolume_MusicFolder.Location = New System.Drawing.Point(235, 35)
        Me.lblVolume_MusicFolder.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVolume_MusicFolder.Name = "lblVolume_MusicFolder"
        Me.lblVolume_MusicFolder.Size = New System.Drawing.Size(60, 24)
        Me.lblVolume_MusicFolder.TabIndex = 222
        Me.lblVolume_MusicFolder.Text = "עוצמה"
        Me.lblVolume_MusicFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudMusicDir
        '
        Me.nudMusicDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.nudMusicDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.nudMusicDir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.nudMusicDir.Location = New System.Drawing.Point(167, 36)
        Me.nudMusicDir.Name = "nudMusicDir"
        Me.nudMusicDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudMusicDir.Size = New System.Drawing.Size(61, 23)
        Me.nudMusicDir.TabIndex = 221
        Me.nudMusicDir.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblMusicDirectory
        '
        Me.lblMusicDirectory.BackColor = System.Drawing.Color.Transparent
        Me.lblMusicDirectory.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblMusicDirectory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblMusicDirectory.Location = New System.Drawing.Point(11, 69)
        Me.lblMusicDirectory.Name = "lblMusicDirectory"
        Me.lblMusicDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMusicDirectory.Size = New System.Drawing.Size(281, 54)
        Me.lblMusicDirectory.TabIndex = 138
        Me.lblMusicDirectory.Text = "bell1.mp3"
        '
        'btnPlayMusicFolder
        '
        Me.btnPlayMusicFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnPlayMusicFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPlayMusicFolder.FlatAppearance.BorderSize = 0
        Me.btnPlayMusicFolder.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnPlayMusicFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnPlayMusicFolder.Image = CType(resources.GetObject("btnPlayMusicFolder.Image"), System.Drawing.Image)
        Me.btnPlayMusicFolder.Location = New System.Drawing.Point(103, 28)
        Me.btnPlayMusicFolder.Name = "btnPlayMusicFolder"
        Me.btnPlayMusicFolder.Size = New System.Drawing.Size(44, 38)
        Me.btnPlayMusicFolder.TabIndex = 194
        Me.btnPlayMusicFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnPlayMusicFolder.UseVisualStyleBackColor = False
        '
        'tpOthers
        '
        Me.tpOthers.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.tpOthers.BackgroundImage = My.Resources.Resources.bgBlue
        Me.tpOthers.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tpOthers.Controls.Add(Me.Label2)
        Me.tpOthers.Controls.Add(Me.txtSupportPhone)
        Me.tpOthers.Controls.Add(Me.chkUnique_Media_Path)
        Me.tpOthers.Controls.Add(Me.btnSelectMediaFolder)
        Me.tpOthers.Controls.Add(Me.lblMediaFolder)
        Me.tpOthers.Controls.Add(Me.txtUserName)
        Me.tpOthers.Controls.Add(Me.btnSavePassword)
        Me.tpOthers.Controls.Add(Me.txtPass)
        Me.tpOthers.Controls.Add(Me.btnPassword)
        Me.tpOthers.Controls.Add(Me.chkShowCalendar)
        Me.tpOthers.Controls.Add(Me.chkShowRestartBtn)
        Me.tpOthers.Controls.Add(Me.chkInternet)
        Me.tpOthers.Controls.Add(Me.chkShowSimulationButton)
        Me.tpOthers.Controls.Add(Me.lblOthers)
        Me.tpOthers.Controls.Add(Me.ToolStrip1)
        Me.tpOthers.Location = New System.Drawing.Point(4, 22)
        Me.tpOthers.Name = "tpOthers"
        Me.tpOthers.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOthers.Size = New System.Drawing.Size(341, 402)
        Me.tpOthers.TabIndex = 9
        Me.tpOthers.Text = "Shonot"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(183, 172)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 20)
        Me.Label2.TabIndex = 235
        Me.Label2.Text = "Support Phone"
        '
        'txtSupportPhone
        '
        Me.txtSupportPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtSupportPhone.Location = New System.Drawing.Point(18, 172)
        Me.txtSupportPhone.Name = "txtSupportPhone"
        Me.txtSupportPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSupportPhone.Size = New System.Drawing.Size(161, 23)
        Me.txtSupportPhone.TabIndex = 234
        Me.txtSupportPhone.Text = "050-0000000"
        Me.ToolTip1.SetToolTip(Me.txtSupportPhone, "bz")
        '
        'chkUnique_Media_Path
        '
        Me.chkUnique_Media_Path.BackColor = System.Drawing.Color.Transparent
        Me.chkUnique_Media_Path.Enabled = False
        Me.chkUnique_Media_Path.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUnique_Media_Path.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.chkUnique_Media_Path.Location = New System.Drawing.Point(18, 141)
        Me.chkUnique_Media_Path.Name = "chkUnique_Media_Path"
        Me.chkUnique_Media_Path.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUnique_Media_Path.Size = New System.Drawing.Size(254, 25)
        Me.chkUnique_Media_Path.TabIndex = 233
        Me.chkUnique_Media_Path.Text = "Unique_Media_Path"
        Me.chkUnique_Media_Path.UseVisualStyleBackColor = False
        '
        'btnSelectMediaFolder
        '
        Me.btnSelectMediaFolder.Enabled = False
        Me.btnSelectMediaFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSelectMediaFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSelectMediaFolder.Location = New System.Drawing.Point(18, 324)
        Me.btnSelectMediaFolder.Name = "btnSelectMediaFolder"
        Me.btnSelectMediaFolder.Size = New System.Drawing.Size(138, 26)
        Me.btnSelectMediaFolder.TabIndex = 232
        Me.btnSelectMediaFolder.Text = "בחר תיקיית מדיה"
        Me.btnSelectMediaFolder.UseVisualStyleBackColor = True
        '
        'lblMediaFolder
        '
        Me.lblMediaFolder.BackColor = System.Drawing.Color.Transparent
        Me.lblMediaFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblMediaFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblMediaFolder.Location = New System.Drawing.Point(18, 355)
        Me.lblMediaFolder.Name = "lblMediaFolder"
        Me.lblMediaFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMediaFolder.Size = New System.Drawing.Size(305, 41)
        Me.lblMediaFolder.TabIndex = 231
        Me.lblMediaFolder.Text = "Label2"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(18, 271)
        Me.txtUserName.MaxLength = 16
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserName.Size = New System.Drawing.Size(138, 20)
        Me.txtUserName.TabIndex = 230
        Me.ToolTip1.SetToolTip(Me.txtUserName, "User  Name")
        Me.txtUserName.Visible = False
        '
        'btnSavePassword
        '
        Me.btnSavePassword.Location = New System.Drawing.Point(18, 296)
        Me.btnSavePassword.Name = "btnSavePassword"
        Me.btnSavePassword.Size = New System.Drawing.Size(138, 23)
        Me.btnSavePassword.TabIndex = 229
        Me.btnSavePassword.Text = "Save Password"
        Me.btnSavePassword.UseVisualStyleBackColor = True
        Me.btnSavePassword.Visible = False
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(18, 247)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPass.Size = New System.Drawing.Size(138, 20)
        Me.txtPass.TabIndex = 228
        Me.ToolTip1.SetToolTip(Me.txtPass, "bz")
        Me.txtPass.UseSystemPasswordChar = True
        Me.txtPass.Visible = False
        '
        'btnPassword
        '
        Me.btnPassword.Location = New System.Drawing.Point(18, 218)
        Me.btnPassword.Name = "btnPassword"
        Me.btnPassword.Size = New System.Drawing.Size(22, 23)
        Me.btnPassword.TabIndex = 227
        Me.btnPassword.Text = "P"
        Me.btnPassword.UseVisualStyleBackColor = True
        '
        'chkShowCalendar
        '
        Me.chkShowCalendar.BackColor = System.Drawing.Color.Transparent
        Me.chkShowCalendar.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowCalendar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.chkShowCalendar.Location = New System.Drawing.Point(18, 87)
        Me.chkShowCalendar.Name = "chkShowCalendar"
        Me.chkShowCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowCalendar.Size = New System.Drawing.Size(254, 25)
        Me.chkShowCalendar.TabIndex = 225
        Me.chkShowCalendar.Text = "Show Calendar"
        Me.chkShowCalendar.UseVisualStyleBackColor = False
        '
        'chkShowRestartBtn
        '
        Me.chkShowRestartBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkShowRestartBtn.Location = New System.Drawing.Point(404, 204)
        Me.chkShowRestartBtn.Name = "chkShowRestartBtn"
        Me.chkShowRestartBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowRestartBtn.Size = New System.Drawing.Size(162, 19)
        Me.chkShowRestartBtn.TabIndex = 220
        Me.chkShowRestartBtn.Text = "Show Restart Btn"
        Me.chkShowRestartBtn.UseVisualStyleBackColor = True
        '
        'chkInternet
        '
        Me.chkInternet.BackColor = System.Drawing.Color.Transparent
        Me.chkInternet.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInternet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.chkInternet.Location = New System.Drawing.Point(18, 60)
        Me.chkInternet.Name = "chkInternet"
        Me.chkInternet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkInternet.Size = New System.Drawing.Size(254, 25)
        Me.chkInternet.TabIndex = 206
        Me.chkInternet.Text = "Internet Connection"
        Me.chkInternet.UseVisualStyleBackColor = False
        '
        'chkShowSimulationButton
        '
        Me.chkShowSimulationButton.BackColor = System.Drawing.Color.Transparent
        Me.chkShowSimulationButton.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowSimulationButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.chkShowSimulationButton.Location = New System.Drawing.Point(18, 114)
        Me.chkShowSimulationButton.Name = "chkShowSimulationButton"
        Me.chkShowSimulationButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowSimulationButton.Size = New System.Drawing.Size(254, 25)
        Me.chkShowSimulationButton.TabIndex = 201
        Me.chkShowSimulationButton.Text = "הצג לחצן זמן מדומה"
        Me.chkShowSimulationButton.UseVisualStyleBackColor = False
        '
        'lblOthers
        '
        Me.lblOthers.BackColor = System.Drawing.Color.Transparent
        Me.lblOthers.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOthers.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Underline)
        Me.lblOthers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.lblOthers.Location = New System.Drawing.Point(3, 3)
        Me.lblOthers.Name = "lblOthers"
        Me.lblOthers.Size = New System.Drawing.Size(335, 46)
        Me.lblOthers.TabIndex = 113
        Me.lblOthers.Text = "שונות"
        Me.lblOthers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHelp, Me.ToolStripSeparator3, Me.tsbShowTables, Me.ToolStripSeparator4, Me.tsbRecord, Me.ToolStripSeparator1, Me.tsbCutMusic, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(22, 49)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(281, 56)
        Me.ToolStrip1.TabIndex = 197
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'tsbHelp
        '
        Me.tsbHelp.AutoSize = False
        Me.tsbHelp.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tsbHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(65, 53)
        Me.tsbHelp.Text = "עזרה"
        Me.tsbHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 56)
        '
        'tsbShowTables
        '
        Me.tsbShowTables.AutoSize = False
        Me.tsbShowTables.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tsbShowTables.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbShowTables.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbShowTables.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbShowTables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowTables.Name = "tsbShowTables"
        Me.tsbShowTables.Size = New System.Drawing.Size(65, 53)
        Me.tsbShowTables.Text = "הצג טבלאות"
        Me.tsbShowTables.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbShowTables.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 56)
        '
        'tsbRecord
        '
        Me.tsbRecord.AutoSize = False
        Me.tsbRecord.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tsbRecord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbRecord.Image = CType(resources.GetObject("tsbRecord.Image"), System.Drawing.Image)
        Me.tsbRecord.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbRecord.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecord.Name = "tsbRecord"
        Me.tsbRecord.Size = New System.Drawing.Size(65, 53)
        Me.tsbRecord.Text = "הקלטה"
        Me.tsbRecord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbRecord.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 56)
        '
        'tsbCutMusic
        '
        Me.tsbCutMusic.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tsbCutMusic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbCutMusic.Image = CType(resources.GetObject("tsbCutMusic.Image"), System.Drawing.Image)
        Me.tsbCutMusic.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbCutMusic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCutMusic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCutMusic.Name = "tsbCutMusic"
        Me.tsbCutMusic.Size = New System.Drawing.Size(46, 53)
        Me.tsbCutMusic.Text = "מנגינות"
        Me.tsbCutMusic.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 56)
        '
        'btnTeamViewer
        '
        Me.btnTeamViewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnTeamViewer.BackgroundImage = My.Resources.Resources.bgBlue
        Me.btnTeamViewer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTeamViewer.FlatAppearance.BorderSize = 0
        Me.btnTeamViewer.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnTeamViewer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.btnTeamViewer.Image = My.Resources.Resources.Teamviewer_32
        Me.btnTeamViewer.Location = New System.Drawing.Point(8, 320)
        Me.btnTeamViewer.Name = "btnTeamViewer"
        Me.btnTeamViewer.Size = New System.Drawing.Size(171, 77)
        Me.btnTeamViewer.TabIndex = 202
        Me.btnTeamViewer.Text = "תמיכה מרחוק"
        Me.btnTeamViewer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTeamViewer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTeamViewer.UseVisualStyleBackColor = False
        '
        'pnlRbnOptions
        '
        Me.pnlRbnOptions.Controls.Add(Me.rbnOther)
        Me.pnlRbnOptions.Controls.Add(Me.rbnMusicFolder)
        Me.pnlRbnOptions.Controls.Add(Me.rbnManuelBell_audioDevices)
        Me.pnlRbnOptions.Controls.Add(Me.rbnCalendar)
        Me.pnlRbnOptions.Controls.Add(Me.rbnCleverSign)
        Me.pnlRbnOptions.Controls.Add(Me.rbnSiren)
        Me.pnlRbnOptions.Controls.Add(Me.rbnLicence)
        Me.pnlRbnOptions.Controls.Add(Me.btnTeamViewer)
        Me.pnlRbnOptions.Controls.Add(Me.rbnLanguage)
        Me.pnlRbnOptions.Controls.Add(Me.rbnFeedback)
        Me.pnlRbnOptions.Controls.Add(Me.rbnAbout)
        Me.pnlRbnOptions.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.pnlRbnOptions.ForeColor = System.Drawing.Color.White
        Me.pnlRbnOptions.Location = New System.Drawing.Point(345, 53)
        Me.pnlRbnOptions.Name = "pnlRbnOptions"
        Me.pnlRbnOptions.Size = New System.Drawing.Size(191, 400)
        Me.pnlRbnOptions.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.pnlRbnOptions, "Show Drives")
        '
        'rbnOther
        '
        Me.rbnOther.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnOther.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnOther.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnOther.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnOther.Location = New System.Drawing.Point(0, 270)
        Me.rbnOther.Name = "rbnOther"
        Me.rbnOther.Size = New System.Drawing.Size(191, 30)
        Me.rbnOther.TabIndex = 29
        Me.rbnOther.Text = "שונות"
        Me.rbnOther.UseVisualStyleBackColor = False
        '
        'rbnMusicFolder
        '
        Me.rbnMusicFolder.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnMusicFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnMusicFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnMusicFolder.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnMusicFolder.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnMusicFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnMusicFolder.Location = New System.Drawing.Point(0, 240)
        Me.rbnMusicFolder.Name = "rbnMusicFolder"
        Me.rbnMusicFolder.Size = New System.Drawing.Size(191, 30)
        Me.rbnMusicFolder.TabIndex = 205
        Me.rbnMusicFolder.Text = "תיקיית מדיה"
        Me.rbnMusicFolder.UseVisualStyleBackColor = False
        '
        'rbnManuelBell_audioDevices
        '
        Me.rbnManuelBell_audioDevices.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnManuelBell_audioDevices.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnManuelBell_audioDevices.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnManuelBell_audioDevices.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnManuelBell_audioDevices.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnManuelBell_audioDevices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnManuelBell_audioDevices.Location = New System.Drawing.Point(0, 210)
        Me.rbnManuelBell_audioDevices.Name = "rbnManuelBell_audioDevices"
        Me.rbnManuelBell_audioDevices.Size = New System.Drawing.Size(191, 30)
        Me.rbnManuelBell_audioDevices.TabIndex = 204
        Me.rbnManuelBell_audioDevices.Text = "צלצול ידני + התקני שמע"
        Me.rbnManuelBell_audioDevices.UseVisualStyleBackColor = False
        '
        'rbnCalendar
        '
        Me.rbnCalendar.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnCalendar.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnCalendar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnCalendar.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnCalendar.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnCalendar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnCalendar.Location = New System.Drawing.Point(0, 180)
        Me.rbnCalendar.Name = "rbnCalendar"
        Me.rbnCalendar.Size = New System.Drawing.Size(191, 30)
        Me.rbnCalendar.TabIndex = 203
        Me.rbnCalendar.Text = "לוח שנה"
        Me.rbnCalendar.UseVisualStyleBackColor = False
        '
        'rbnCleverSign
        '
        Me.rbnCleverSign.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnCleverSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnCleverSign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnCleverSign.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnCleverSign.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnCleverSign.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnCleverSign.Location = New System.Drawing.Point(0, 150)
        Me.rbnCleverSign.Name = "rbnCleverSign"
        Me.rbnCleverSign.Size = New System.Drawing.Size(191, 30)
        Me.rbnCleverSign.TabIndex = 31
        Me.rbnCleverSign.Text = "הצג החכם"
        Me.rbnCleverSign.UseVisualStyleBackColor = False
        '
        'rbnSiren
        '
        Me.rbnSiren.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnSiren.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnSiren.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnSiren.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnSiren.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnSiren.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnSiren.Location = New System.Drawing.Point(0, 120)
        Me.rbnSiren.Name = "rbnSiren"
        Me.rbnSiren.Size = New System.Drawing.Size(191, 30)
        Me.rbnSiren.TabIndex = 32
        Me.rbnSiren.Text = "התרעות "
        Me.rbnSiren.UseVisualStyleBackColor = False
        '
        'rbnLicence
        '
        Me.rbnLicence.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnLicence.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnLicence.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnLicence.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnLicence.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnLicence.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnLicence.Location = New System.Drawing.Point(0, 90)
        Me.rbnLicence.Name = "rbnLicence"
        Me.rbnLicence.Size = New System.Drawing.Size(191, 30)
        Me.rbnLicence.TabIndex = 25
        Me.rbnLicence.Text = "רישיון תוכנה"
        Me.rbnLicence.UseVisualStyleBackColor = False
        '
        'rbnLanguage
        '
        Me.rbnLanguage.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnLanguage.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnLanguage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnLanguage.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnLanguage.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnLanguage.Location = New System.Drawing.Point(0, 60)
        Me.rbnLanguage.Name = "rbnLanguage"
        Me.rbnLanguage.Size = New System.Drawing.Size(191, 30)
        Me.rbnLanguage.TabIndex = 24
        Me.rbnLanguage.Text = "בחירת שפה"
        Me.rbnLanguage.UseVisualStyleBackColor = False
        '
        'rbnFeedback
        '
        Me.rbnFeedback.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnFeedback.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnFeedback.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnFeedback.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnFeedback.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnFeedback.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnFeedback.Location = New System.Drawing.Point(0, 30)
        Me.rbnFeedback.Name = "rbnFeedback"
        Me.rbnFeedback.Size = New System.Drawing.Size(191, 30)
        Me.rbnFeedback.TabIndex = 30
        Me.rbnFeedback.Text = "משוב"
        Me.rbnFeedback.UseVisualStyleBackColor = False
        '
        'rbnAbout
        '
        Me.rbnAbout.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnAbout.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.rbnAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnAbout.Dock = System.Windows.Forms.DockStyle.Top
        Me.rbnAbout.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.rbnAbout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.rbnAbout.Location = New System.Drawing.Point(0, 0)
        Me.rbnAbout.Name = "rbnAbout"
        Me.rbnAbout.Size = New System.Drawing.Size(191, 30)
        Me.rbnAbout.TabIndex = 26
        Me.rbnAbout.Text = "אודות"
        Me.rbnAbout.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Controls.Add(Me.lblAdvanceOptions)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(539, 53)
        Me.Panel1.TabIndex = 24
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.Transparent
        Me.BtnOK.BackgroundImage = CType(resources.GetObject("BtnOK.BackgroundImage"), System.Drawing.Image)
        Me.BtnOK.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.BtnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.BtnOK.Location = New System.Drawing.Point(10, 12)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(81, 28)
        Me.BtnOK.TabIndex = 22
        Me.BtnOK.Text = "Close"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'lblAdvanceOptions
        '
        Me.lblAdvanceOptions.BackColor = System.Drawing.Color.Transparent
        Me.lblAdvanceOptions.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAdvanceOptions.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdvanceOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lblAdvanceOptions.Location = New System.Drawing.Point(139, 0)
        Me.lblAdvanceOptions.Name = "lblAdvanceOptions"
        Me.lblAdvanceOptions.Size = New System.Drawing.Size(400, 53)
        Me.lblAdvanceOptions.TabIndex = 21
        Me.lblAdvanceOptions.Text = "אפשרויות"
        Me.lblAdvanceOptions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(539, 459)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Tc1)
        Me.Controls.Add(Me.pnlRbnOptions)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "אפשרויות"
        Me.pnlLanguage.ResumeLayout(False)
        Me.Tc1.ResumeLayout(False)
        Me.tpAbout.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLogo.ResumeLayout(False)
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpInterface.ResumeLayout(False)
        Me.pnlLocation.ResumeLayout(False)
        Me.tpFeedback.ResumeLayout(False)
        Me.tpFeedback.PerformLayout()
        Me.tpLicence.ResumeLayout(False)
        Me.tpSiren.ResumeLayout(False)
        Me.tpSiren.PerformLayout()
        CType(Me.nudAlarmSound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCleverSign.ResumeLayout(False)
        CType(Me.pctCleverSignLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCleverSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCalendar.ResumeLayout(False)
        Me.pnlJewish.ResumeLayout(False)
        Me.tpManuelBellAudioDevices.ResumeLayout(False)
        Me.grpUserAlarm.ResumeLayout(False)
        CType(Me.nudMauelBellVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMusicFolder.ResumeLayout(False)
        Me.grpMusicFolder.ResumeLayout(False)
        CType(Me.nudMusicDir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpOthers.ResumeLayout(False)
        Me.tpOthers.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlRbnOptions.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
