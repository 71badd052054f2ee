<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditEvent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditEvent))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlAll = New System.Windows.Forms.Panel()
        Me.pnlOK = New System.Windows.Forms.Panel()
        Me.pnlVolume = New System.Windows.Forms.Panel()
        Me.lblVolume = New System.Windows.Forms.Label()
        Me.nudVolume = New System.Windows.Forms.NumericUpDown()
        Me.pnlDirAudio = New System.Windows.Forms.Panel()
        Me.txtSelMusicDir = New System.Windows.Forms.TextBox()
        Me.btnPlayDir = New System.Windows.Forms.Button()
        Me.lblOrder = New System.Windows.Forms.Label()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.btnSelectMediaDir = New System.Windows.Forms.Button()
        Me.lblMediaDir = New System.Windows.Forms.Label()
        Me.pnlAudio = New System.Windows.Forms.Panel()
        Me.txtAllFileNames_View = New System.Windows.Forms.TextBox()
        Me.btnSelectAudio = New System.Windows.Forms.Button()
        Me.txtAllFileNames_Real = New System.Windows.Forms.TextBox()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.lblMusic = New System.Windows.Forms.Label()
        Me.chkReplay = New System.Windows.Forms.CheckBox()
        Me.pnlDayOfWeek = New System.Windows.Forms.Panel()
        Me.pnl_1_7 = New System.Windows.Forms.Panel()
        Me.btnAllDays = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.pnlDays = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkDay7 = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkDay6 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkDay5 = New System.Windows.Forms.CheckBox()
        Me.p4 = New System.Windows.Forms.Panel()
        Me.chkDay4 = New System.Windows.Forms.CheckBox()
        Me.p3 = New System.Windows.Forms.Panel()
        Me.chkDay3 = New System.Windows.Forms.CheckBox()
        Me.p2 = New System.Windows.Forms.Panel()
        Me.chkDay2 = New System.Windows.Forms.CheckBox()
        Me.p1 = New System.Windows.Forms.Panel()
        Me.chkDay1 = New System.Windows.Forms.CheckBox()
        Me.pnlDaysTitles = New System.Windows.Forms.Panel()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.chkErevChag = New System.Windows.Forms.CheckBox()
        Me.lblDayOfWeekTitle = New System.Windows.Forms.Label()
        Me.pnlTime = New System.Windows.Forms.Panel()
        Me.dtpEndHour = New System.Windows.Forms.DateTimePicker()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.nudDuration = New System.Windows.Forms.NumericUpDown()
        Me.lblDuration = New System.Windows.Forms.Label()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.dtpStartHour = New System.Windows.Forms.DateTimePicker()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.pnlEventType = New System.Windows.Forms.Panel()
        Me.rbnMusic = New System.Windows.Forms.RadioButton()
        Me.rbnBell = New System.Windows.Forms.RadioButton()
        Me.txtEventText = New System.Windows.Forms.TextBox()
        Me.lblEventName = New System.Windows.Forms.Label()
        Me.pnlAll.SuspendLayout()
        Me.pnlOK.SuspendLayout()
        Me.pnlVolume.SuspendLayout()
        CType(Me.nudVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDirAudio.SuspendLayout()
        Me.pnlAudio.SuspendLayout()
        Me.pnlDayOfWeek.SuspendLayout()
        Me.pnl_1_7.SuspendLayout()
        Me.pnlDays.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.p4.SuspendLayout()
        Me.p3.SuspendLayout()
        Me.p2.SuspendLayout()
        Me.p1.SuspendLayout()
        Me.pnlDaysTitles.SuspendLayout()
        Me.pnlTime.SuspendLayout()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlName.SuspendLayout()
        Me.pnlEventType.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(235, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 24)
        Me.btnOK.TabIndex = 210
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pnlAll
        '
        Me.pnlAll.AutoSize = True
        Me.pnlAll.BackColor = System.Drawing.Color.White
        Me.pnlAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlAll.Controls.Add(Me.pnlOK)
        Me.pnlAll.Controls.Add(Me.pnlVolume)
        Me.pnlAll.Controls.Add(Me.pnlDirAudio)
        Me.pnlAll.Controls.Add(Me.pnlAudio)
        Me.pnlAll.Controls.Add(Me.pnlDayOfWeek)
        Me.pnlAll.Controls.Add(Me.pnlTime)
        Me.pnlAll.Controls.Add(Me.pnlName)
        Me.pnlAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAll.Location = New System.Drawing.Point(0, 0)
        Me.pnlAll.Name = "pnlAll"
        Me.pnlAll.Size = New System.Drawing.Size(537, 468)
        Me.pnlAll.TabIndex = 211
        '
        'pnlOK
        '
        Me.pnlOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlOK.Controls.Add(Me.btnOK)
        Me.pnlOK.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOK.Location = New System.Drawing.Point(0, 423)
        Me.pnlOK.Name = "pnlOK"
        Me.pnlOK.Size = New System.Drawing.Size(537, 41)
        Me.pnlOK.TabIndex = 213
        '
        'pnlVolume
        '
        Me.pnlVolume.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlVolume.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlVolume.Controls.Add(Me.lblVolume)
        Me.pnlVolume.Controls.Add(Me.nudVolume)
        Me.pnlVolume.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlVolume.Location = New System.Drawing.Point(0, 382)
        Me.pnlVolume.Name = "pnlVolume"
        Me.pnlVolume.Size = New System.Drawing.Size(537, 41)
        Me.pnlVolume.TabIndex = 214
        '
        'lblVolume
        '
        Me.lblVolume.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblVolume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblVolume.Location = New System.Drawing.Point(10, 4)
        Me.lblVolume.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(206, 24)
        Me.lblVolume.TabIndex = 185
        Me.lblVolume.Text = "עוצמה"
        Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudVolume
        '
        Me.nudVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.nudVolume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.nudVolume.Location = New System.Drawing.Point(467, 10)
        Me.nudVolume.Name = "nudVolume"
        Me.nudVolume.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudVolume.Size = New System.Drawing.Size(53, 23)
        Me.nudVolume.TabIndex = 182
        Me.nudVolume.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'pnlDirAudio
        '
        Me.pnlDirAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlDirAudio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDirAudio.Controls.Add(Me.txtSelMusicDir)
        Me.pnlDirAudio.Controls.Add(Me.btnPlayDir)
        Me.pnlDirAudio.Controls.Add(Me.lblOrder)
        Me.pnlDirAudio.Controls.Add(Me.cmbOrder)
        Me.pnlDirAudio.Controls.Add(Me.btnSelectMediaDir)
        Me.pnlDirAudio.Controls.Add(Me.lblMediaDir)
        Me.pnlDirAudio.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDirAudio.Location = New System.Drawing.Point(0, 288)
        Me.pnlDirAudio.Name = "pnlDirAudio"
        Me.pnlDirAudio.Size = New System.Drawing.Size(537, 94)
        Me.pnlDirAudio.TabIndex = 212
        '
        'txtSelMusicDir
        '
        Me.txtSelMusicDir.Location = New System.Drawing.Point(92, 53)
        Me.txtSelMusicDir.Multiline = True
        Me.txtSelMusicDir.Name = "txtSelMusicDir"
        Me.txtSelMusicDir.ReadOnly = True
        Me.txtSelMusicDir.Size = New System.Drawing.Size(296, 34)
        Me.txtSelMusicDir.TabIndex = 194
        '
        'btnPlayDir
        '
        Me.btnPlayDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnPlayDir.BackgroundImage = CType(resources.GetObject("btnPlayDir.BackgroundImage"), System.Drawing.Image)
        Me.btnPlayDir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPlayDir.FlatAppearance.BorderSize = 0
        Me.btnPlayDir.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnPlayDir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnPlayDir.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnPlayDir.Location = New System.Drawing.Point(495, 11)
        Me.btnPlayDir.Name = "btnPlayDir"
        Me.btnPlayDir.Size = New System.Drawing.Size(29, 24)
        Me.btnPlayDir.TabIndex = 193
        Me.btnPlayDir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnPlayDir.UseVisualStyleBackColor = False
        '
        'lblOrder
        '
        Me.lblOrder.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.lblOrder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblOrder.Location = New System.Drawing.Point(422, 37)
        Me.lblOrder.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrder.Size = New System.Drawing.Size(106, 21)
        Me.lblOrder.TabIndex = 192
        Me.lblOrder.Text = "סדר המנגינות"
        Me.lblOrder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOrder.Visible = False
        '
        'cmbOrder
        '
        Me.cmbOrder.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.cmbOrder.FormattingEnabled = True
        Me.cmbOrder.Location = New System.Drawing.Point(404, 61)
        Me.cmbOrder.Name = "cmbOrder"
        Me.cmbOrder.Size = New System.Drawing.Size(121, 25)
        Me.cmbOrder.TabIndex = 191
        '
        'btnSelectMediaDir
        '
        Me.btnSelectMediaDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSelectMediaDir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSelectMediaDir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSelectMediaDir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSelectMediaDir.Location = New System.Drawing.Point(388, 9)
        Me.btnSelectMediaDir.Name = "btnSelectMediaDir"
        Me.btnSelectMediaDir.Size = New System.Drawing.Size(101, 25)
        Me.btnSelectMediaDir.TabIndex = 189
        Me.btnSelectMediaDir.Text = "בחר תיקיה"
        Me.btnSelectMediaDir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnSelectMediaDir.UseVisualStyleBackColor = False
        '
        'lblMediaDir
        '
        Me.lblMediaDir.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblMediaDir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblMediaDir.Location = New System.Drawing.Point(10, 4)
        Me.lblMediaDir.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMediaDir.Name = "lblMediaDir"
        Me.lblMediaDir.Size = New System.Drawing.Size(187, 24)
        Me.lblMediaDir.TabIndex = 185
        Me.lblMediaDir.Text = "תיקית המדיה"
        Me.lblMediaDir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlAudio
        '
        Me.pnlAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlAudio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAudio.Controls.Add(Me.txtAllFileNames_View)
        Me.pnlAudio.Controls.Add(Me.btnSelectAudio)
        Me.pnlAudio.Controls.Add(Me.txtAllFileNames_Real)
        Me.pnlAudio.Controls.Add(Me.btnPlay)
        Me.pnlAudio.Controls.Add(Me.lblMusic)
        Me.pnlAudio.Controls.Add(Me.chkReplay)
        Me.pnlAudio.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAudio.Location = New System.Drawing.Point(0, 218)
        Me.pnlAudio.Name = "pnlAudio"
        Me.pnlAudio.Size = New System.Drawing.Size(537, 70)
        Me.pnlAudio.TabIndex = 188
        '
        'txtAllFileNames_View
        '
        Me.txtAllFileNames_View.BackColor = System.Drawing.Color.White
        Me.txtAllFileNames_View.Enabled = False
        Me.txtAllFileNames_View.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtAllFileNames_View.ForeColor = System.Drawing.Color.Black
        Me.txtAllFileNames_View.Location = New System.Drawing.Point(135, 11)
        Me.txtAllFileNames_View.Multiline = True
        Me.txtAllFileNames_View.Name = "txtAllFileNames_View"
        Me.txtAllFileNames_View.ReadOnly = True
        Me.txtAllFileNames_View.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAllFileNames_View.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAllFileNames_View.Size = New System.Drawing.Size(273, 51)
        Me.txtAllFileNames_View.TabIndex = 192
        '
        'btnSelectAudio
        '
        Me.btnSelectAudio.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSelectAudio.BackgroundImage = CType(resources.GetObject("btnSelectAudio.BackgroundImage"), System.Drawing.Image)
        Me.btnSelectAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSelectAudio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSelectAudio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSelectAudio.Location = New System.Drawing.Point(424, 10)
        Me.btnSelectAudio.Name = "btnSelectAudio"
        Me.btnSelectAudio.Size = New System.Drawing.Size(53, 23)
        Me.btnSelectAudio.TabIndex = 178
        Me.btnSelectAudio.Text = "בחר"
        Me.btnSelectAudio.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnSelectAudio.UseVisualStyleBackColor = False
        '
        'txtAllFileNames_Real
        '
        Me.txtAllFileNames_Real.BackColor = System.Drawing.Color.White
        Me.txtAllFileNames_Real.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllFileNames_Real.Enabled = False
        Me.txtAllFileNames_Real.Font = New System.Drawing.Font("Arial", 1.0!)
        Me.txtAllFileNames_Real.ForeColor = System.Drawing.Color.White
        Me.txtAllFileNames_Real.Location = New System.Drawing.Point(153, 40)
        Me.txtAllFileNames_Real.Multiline = True
        Me.txtAllFileNames_Real.Name = "txtAllFileNames_Real"
        Me.txtAllFileNames_Real.ReadOnly = True
        Me.txtAllFileNames_Real.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAllFileNames_Real.Size = New System.Drawing.Size(79, 2)
        Me.txtAllFileNames_Real.TabIndex = 168
        '
        'btnPlay
        '
        Me.btnPlay.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnPlay.BackgroundImage = CType(resources.GetObject("btnPlay.BackgroundImage"), System.Drawing.Image)
        Me.btnPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPlay.FlatAppearance.BorderSize = 0
        Me.btnPlay.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnPlay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnPlay.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnPlay.Location = New System.Drawing.Point(496, 11)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(29, 23)
        Me.btnPlay.TabIndex = 175
        Me.btnPlay.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnPlay.UseVisualStyleBackColor = False
        '
        'lblMusic
        '
        Me.lblMusic.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblMusic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblMusic.Location = New System.Drawing.Point(10, 11)
        Me.lblMusic.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMusic.Name = "lblMusic"
        Me.lblMusic.Size = New System.Drawing.Size(118, 42)
        Me.lblMusic.TabIndex = 185
        Me.lblMusic.Text = "קבצי המנגינות"
        Me.lblMusic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkReplay
        '
        Me.chkReplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkReplay.Checked = True
        Me.chkReplay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReplay.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.chkReplay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkReplay.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkReplay.Location = New System.Drawing.Point(427, 40)
        Me.chkReplay.Name = "chkReplay"
        Me.chkReplay.Size = New System.Drawing.Size(83, 23)
        Me.chkReplay.TabIndex = 191
        Me.chkReplay.Text = "נגן מחדש"
        Me.chkReplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkReplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkReplay.UseVisualStyleBackColor = True
        '
        'pnlDayOfWeek
        '
        Me.pnlDayOfWeek.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDayOfWeek.Controls.Add(Me.pnl_1_7)
        Me.pnlDayOfWeek.Controls.Add(Me.chkErevChag)
        Me.pnlDayOfWeek.Controls.Add(Me.lblDayOfWeekTitle)
        Me.pnlDayOfWeek.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDayOfWeek.Location = New System.Drawing.Point(0, 145)
        Me.pnlDayOfWeek.Name = "pnlDayOfWeek"
        Me.pnlDayOfWeek.Size = New System.Drawing.Size(537, 73)
        Me.pnlDayOfWeek.TabIndex = 189
        '
        'pnl_1_7
        '
        Me.pnl_1_7.Controls.Add(Me.btnAllDays)
        Me.pnl_1_7.Controls.Add(Me.btnClear)
        Me.pnl_1_7.Controls.Add(Me.pnlDays)
        Me.pnl_1_7.Controls.Add(Me.pnlDaysTitles)
        Me.pnl_1_7.Location = New System.Drawing.Point(249, 11)
        Me.pnl_1_7.Name = "pnl_1_7"
        Me.pnl_1_7.Size = New System.Drawing.Size(278, 54)
        Me.pnl_1_7.TabIndex = 193
        '
        'btnAllDays
        '
        Me.btnAllDays.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnAllDays.BackgroundImage = CType(resources.GetObject("btnAllDays.BackgroundImage"), System.Drawing.Image)
        Me.btnAllDays.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAllDays.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnAllDays.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnAllDays.Location = New System.Drawing.Point(223, 3)
        Me.btnAllDays.Name = "btnAllDays"
        Me.btnAllDays.Size = New System.Drawing.Size(45, 23)
        Me.btnAllDays.TabIndex = 201
        Me.btnAllDays.Text = "הכל"
        Me.btnAllDays.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnAllDays.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnClear.BackgroundImage = CType(resources.GetObject("btnClear.BackgroundImage"), System.Drawing.Image)
        Me.btnClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnClear.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnClear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnClear.Location = New System.Drawing.Point(223, 28)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(45, 23)
        Me.btnClear.TabIndex = 200
        Me.btnClear.Text = "נקה"
        Me.btnClear.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'pnlDays
        '
        Me.pnlDays.Controls.Add(Me.Panel3)
        Me.pnlDays.Controls.Add(Me.Panel2)
        Me.pnlDays.Controls.Add(Me.Panel1)
        Me.pnlDays.Controls.Add(Me.p4)
        Me.pnlDays.Controls.Add(Me.p3)
        Me.pnlDays.Controls.Add(Me.p2)
        Me.pnlDays.Controls.Add(Me.p1)
        Me.pnlDays.Location = New System.Drawing.Point(3, 28)
        Me.pnlDays.Name = "pnlDays"
        Me.pnlDays.Size = New System.Drawing.Size(210, 27)
        Me.pnlDays.TabIndex = 198
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkDay7)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(180, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(30, 27)
        Me.Panel3.TabIndex = 194
        '
        'chkDay7
        '
        Me.chkDay7.Checked = True
        Me.chkDay7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay7.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.chkDay7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDay7.Location = New System.Drawing.Point(5, 2)
        Me.chkDay7.Name = "chkDay7"
        Me.chkDay7.Size = New System.Drawing.Size(14, 22)
        Me.chkDay7.TabIndex = 190
        Me.chkDay7.Text = " "
        Me.chkDay7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDay7.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkDay6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(150, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(30, 27)
        Me.Panel2.TabIndex = 194
        '
        'chkDay6
        '
        Me.chkDay6.Checked = True
        Me.chkDay6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay6.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.chkDay6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDay6.Location = New System.Drawing.Point(5, 2)
        Me.chkDay6.Name = "chkDay6"
        Me.chkDay6.Size = New System.Drawing.Size(15, 22)
        Me.chkDay6.TabIndex = 189
        Me.chkDay6.Text = " "
        Me.chkDay6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDay6.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkDay5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(120, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 27)
        Me.Panel1.TabIndex = 193
        '
        'chkDay5
        '
        Me.chkDay5.Checked = True
        Me.chkDay5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay5.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.chkDay5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDay5.Location = New System.Drawing.Point(5, 2)
        Me.chkDay5.Name = "chkDay5"
        Me.chkDay5.Size = New System.Drawing.Size(15, 22)
        Me.chkDay5.TabIndex = 188
        Me.chkDay5.Text = " "
        Me.chkDay5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDay5.UseVisualStyleBackColor = True
        '
        'p4
        '
        Me.p4.Controls.Add(Me.chkDay4)
        Me.p4.Dock = System.Windows.Forms.DockStyle.Left
        Me.p4.Location = New System.Drawing.Point(90, 0)
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(30, 27)
        Me.p4.TabIndex = 192
        '
        'chkDay4
        '
        Me.chkDay4.Checked = True
        Me.chkDay4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay4.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.chkDay4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDay4.Location = New System.Drawing.Point(5, 2)
        Me.chkDay4.Name = "chkDay4"
        Me.chkDay4.Size = New System.Drawing.Size(15, 22)
        Me.chkDay4.TabIndex = 187
        Me.chkDay4.Text = " "
        Me.chkDay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDay4.UseVisualStyleBackColor = True
        '
        'p3
        '
        Me.p3.Controls.Add(Me.chkDay3)
        Me.p3.Dock = System.Windows.Forms.DockStyle.Left
        Me.p3.Location = New System.Drawing.Point(60, 0)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(30, 27)
        Me.p3.TabIndex = 192
        '
        'chkDay3
        '
        Me.chkDay3.Checked = True
        Me.chkDay3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay3.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.chkDay3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDay3.Location = New System.Drawing.Point(5, 2)
        Me.chkDay3.Name = "chkDay3"
        Me.chkDay3.Size = New System.Drawing.Size(15, 22)
        Me.chkDay3.TabIndex = 186
        Me.chkDay3.Text = " "
        Me.chkDay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDay3.UseVisualStyleBackColor = True
        '
        'p2
        '
        Me.p2.Controls.Add(Me.chkDay2)
        Me.p2.Dock = System.Windows.Forms.DockStyle.Left
        Me.p2.Location = New System.Drawing.Point(30, 0)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(30, 27)
        Me.p2.TabIndex = 192
        '
        'chkDay2
        '
        Me.chkDay2.Checked = True
        Me.chkDay2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay2.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.chkDay2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDay2.Location = New System.Drawing.Point(5, 2)
        Me.chkDay2.Name = "chkDay2"
        Me.chkDay2.Size = New System.Drawing.Size(15, 22)
        Me.chkDay2.TabIndex = 185
        Me.chkDay2.Text = " "
        Me.chkDay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDay2.UseVisualStyleBackColor = True
        '
        'p1
        '
        Me.p1.Controls.Add(Me.chkDay1)
        Me.p1.Dock = System.Windows.Forms.DockStyle.Left
        Me.p1.Location = New System.Drawing.Point(0, 0)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(30, 27)
        Me.p1.TabIndex = 191
        '
        'chkDay1
        '
        Me.chkDay1.Checked = True
        Me.chkDay1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.chkDay1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDay1.Location = New System.Drawing.Point(5, 2)
        Me.chkDay1.Name = "chkDay1"
        Me.chkDay1.Size = New System.Drawing.Size(15, 22)
        Me.chkDay1.TabIndex = 184
        Me.chkDay1.Text = " "
        Me.chkDay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDay1.UseVisualStyleBackColor = True
        '
        'pnlDaysTitles
        '
        Me.pnlDaysTitles.Controls.Add(Me.lbl7)
        Me.pnlDaysTitles.Controls.Add(Me.lbl6)
        Me.pnlDaysTitles.Controls.Add(Me.lbl5)
        Me.pnlDaysTitles.Controls.Add(Me.lbl4)
        Me.pnlDaysTitles.Controls.Add(Me.lbl3)
        Me.pnlDaysTitles.Controls.Add(Me.lbl2)
        Me.pnlDaysTitles.Controls.Add(Me.lbl1)
        Me.pnlDaysTitles.Location = New System.Drawing.Point(3, 6)
        Me.pnlDaysTitles.Name = "pnlDaysTitles"
        Me.pnlDaysTitles.Size = New System.Drawing.Size(210, 20)
        Me.pnlDaysTitles.TabIndex = 199
        '
        'lbl7
        '
        Me.lbl7.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl7.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lbl7.Location = New System.Drawing.Point(180, 0)
        Me.lbl7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(30, 20)
        Me.lbl7.TabIndex = 192
        Me.lbl7.Text = "7"
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl6
        '
        Me.lbl6.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lbl6.Location = New System.Drawing.Point(150, 0)
        Me.lbl6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(30, 20)
        Me.lbl6.TabIndex = 193
        Me.lbl6.Text = "6"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5
        '
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl5.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lbl5.Location = New System.Drawing.Point(120, 0)
        Me.lbl5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(30, 20)
        Me.lbl5.TabIndex = 194
        Me.lbl5.Text = "5"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4
        '
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lbl4.Location = New System.Drawing.Point(90, 0)
        Me.lbl4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(30, 20)
        Me.lbl4.TabIndex = 195
        Me.lbl4.Text = "4"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lbl3.Location = New System.Drawing.Point(60, 0)
        Me.lbl3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(30, 20)
        Me.lbl3.TabIndex = 196
        Me.lbl3.Text = "3"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lbl2.Location = New System.Drawing.Point(30, 0)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(30, 20)
        Me.lbl2.TabIndex = 197
        Me.lbl2.Text = "2"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1
        '
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lbl1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lbl1.Location = New System.Drawing.Point(0, 0)
        Me.lbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(30, 20)
        Me.lbl1.TabIndex = 191
        Me.lbl1.Text = "1"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkErevChag
        '
        Me.chkErevChag.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.chkErevChag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkErevChag.Location = New System.Drawing.Point(9, 41)
        Me.chkErevChag.Name = "chkErevChag"
        Me.chkErevChag.Size = New System.Drawing.Size(223, 33)
        Me.chkErevChag.TabIndex = 196
        Me.chkErevChag.Text = "הצלצולים בערב חג זהים לערב שבת"
        Me.chkErevChag.UseVisualStyleBackColor = True
        '
        'lblDayOfWeekTitle
        '
        Me.lblDayOfWeekTitle.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblDayOfWeekTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblDayOfWeekTitle.Location = New System.Drawing.Point(10, 8)
        Me.lblDayOfWeekTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDayOfWeekTitle.Name = "lblDayOfWeekTitle"
        Me.lblDayOfWeekTitle.Size = New System.Drawing.Size(206, 24)
        Me.lblDayOfWeekTitle.TabIndex = 182
        Me.lblDayOfWeekTitle.Text = "היום בשבוע"
        Me.lblDayOfWeekTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTime
        '
        Me.pnlTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTime.Controls.Add(Me.dtpEndHour)
        Me.pnlTime.Controls.Add(Me.lblTime)
        Me.pnlTime.Controls.Add(Me.nudDuration)
        Me.pnlTime.Controls.Add(Me.lblDuration)
        Me.pnlTime.Controls.Add(Me.lblEnd)
        Me.pnlTime.Controls.Add(Me.lblStart)
        Me.pnlTime.Controls.Add(Me.dtpStartHour)
        Me.pnlTime.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTime.Location = New System.Drawing.Point(0, 78)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(537, 67)
        Me.pnlTime.TabIndex = 185
        '
        'dtpEndHour
        '
        Me.dtpEndHour.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.dtpEndHour.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.dtpEndHour.CustomFormat = "HH:mm:ss"
        Me.dtpEndHour.Enabled = False
        Me.dtpEndHour.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.dtpEndHour.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpEndHour.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.dtpEndHour.Location = New System.Drawing.Point(199, 38)
        Me.dtpEndHour.Name = "dtpEndHour"
        Me.dtpEndHour.ShowUpDown = True
        Me.dtpEndHour.Size = New System.Drawing.Size(110, 22)
        Me.dtpEndHour.TabIndex = 191
        '
        'lblTime
        '
        Me.lblTime.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblTime.Location = New System.Drawing.Point(10, 5)
        Me.lblTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(206, 24)
        Me.lblTime.TabIndex = 190
        Me.lblTime.Text = "זמן האירוע"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudDuration
        '
        Me.nudDuration.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.nudDuration.Location = New System.Drawing.Point(334, 38)
        Me.nudDuration.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.nudDuration.Minimum = New Decimal(New Integer() {86400, 0, 0, -2147483648})
        Me.nudDuration.Name = "nudDuration"
        Me.nudDuration.Size = New System.Drawing.Size(62, 22)
        Me.nudDuration.TabIndex = 188
        Me.nudDuration.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lblDuration
        '
        Me.lblDuration.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDuration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblDuration.Location = New System.Drawing.Point(321, 15)
        Me.lblDuration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(90, 20)
        Me.lblDuration.TabIndex = 186
        Me.lblDuration.Text = "משך"
        Me.lblDuration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnd
        '
        Me.lblEnd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblEnd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblEnd.Location = New System.Drawing.Point(212, 15)
        Me.lblEnd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(87, 20)
        Me.lblEnd.TabIndex = 185
        Me.lblEnd.Text = "סיום"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStart
        '
        Me.lblStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblStart.Location = New System.Drawing.Point(433, 15)
        Me.lblStart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(80, 20)
        Me.lblStart.TabIndex = 182
        Me.lblStart.Text = "התחלה"
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpStartHour
        '
        Me.dtpStartHour.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.dtpStartHour.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.dtpStartHour.CustomFormat = "HH:mm:ss"
        Me.dtpStartHour.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.dtpStartHour.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpStartHour.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.dtpStartHour.Location = New System.Drawing.Point(408, 38)
        Me.dtpStartHour.Name = "dtpStartHour"
        Me.dtpStartHour.ShowUpDown = True
        Me.dtpStartHour.Size = New System.Drawing.Size(110, 22)
        Me.dtpStartHour.TabIndex = 164
        '
        'pnlName
        '
        Me.pnlName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlName.Controls.Add(Me.pnlEventType)
        Me.pnlName.Controls.Add(Me.txtEventText)
        Me.pnlName.Controls.Add(Me.lblEventName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 0)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(537, 78)
        Me.pnlName.TabIndex = 183
        '
        'pnlEventType
        '
        Me.pnlEventType.BackColor = System.Drawing.Color.Transparent
        Me.pnlEventType.Controls.Add(Me.rbnMusic)
        Me.pnlEventType.Controls.Add(Me.rbnBell)
        Me.pnlEventType.Location = New System.Drawing.Point(249, 34)
        Me.pnlEventType.Name = "pnlEventType"
        Me.pnlEventType.Size = New System.Drawing.Size(274, 46)
        Me.pnlEventType.TabIndex = 211
        '
        'rbnMusic
        '
        Me.rbnMusic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbnMusic.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.rbnMusic.Image = CType(resources.GetObject("rbnMusic.Image"), System.Drawing.Image)
        Me.rbnMusic.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbnMusic.Location = New System.Drawing.Point(10, 2)
        Me.rbnMusic.Name = "rbnMusic"
        Me.rbnMusic.Size = New System.Drawing.Size(109, 40)
        Me.rbnMusic.TabIndex = 149
        Me.rbnMusic.Text = "מוסיקה"
        Me.rbnMusic.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbnMusic.UseVisualStyleBackColor = True
        '
        'rbnBell
        '
        Me.rbnBell.Checked = True
        Me.rbnBell.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rbnBell.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.rbnBell.Image = CType(resources.GetObject("rbnBell.Image"), System.Drawing.Image)
        Me.rbnBell.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbnBell.Location = New System.Drawing.Point(150, 2)
        Me.rbnBell.Name = "rbnBell"
        Me.rbnBell.Size = New System.Drawing.Size(109, 40)
        Me.rbnBell.TabIndex = 148
        Me.rbnBell.TabStop = True
        Me.rbnBell.Text = "צלצול"
        Me.rbnBell.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbnBell.UseVisualStyleBackColor = True
        '
        'txtEventText
        '
        Me.txtEventText.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEventText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtEventText.Location = New System.Drawing.Point(9, 43)
        Me.txtEventText.MaxLength = 100
        Me.txtEventText.Name = "txtEventText"
        Me.txtEventText.Size = New System.Drawing.Size(233, 24)
        Me.txtEventText.TabIndex = 183
        '
        'lblEventName
        '
        Me.lblEventName.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblEventName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblEventName.Location = New System.Drawing.Point(10, 5)
        Me.lblEventName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEventName.Name = "lblEventName"
        Me.lblEventName.Size = New System.Drawing.Size(206, 24)
        Me.lblEventName.TabIndex = 182
        Me.lblEventName.Text = "שם האירוע"
        Me.lblEventName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmEditEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(537, 468)
        Me.Controls.Add(Me.pnlAll)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditEvent"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "  הוסף אירוע "
        Me.pnlAll.ResumeLayout(False)
        Me.pnlOK.ResumeLayout(False)
        Me.pnlVolume.ResumeLayout(False)
        CType(Me.nudVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDirAudio.ResumeLayout(False)
        Me.pnlDirAudio.PerformLayout()
        Me.pnlAudio.ResumeLayout(False)
        Me.pnlAudio.PerformLayout()
        Me.pnlDayOfWeek.ResumeLayout(False)
        Me.pnl_1_7.ResumeLayout(False)
        Me.pnlDays.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.p4.ResumeLayout(False)
        Me.p3.ResumeLayout(False)
        Me.p2.ResumeLayout(False)
        Me.p1.ResumeLayout(False)
        Me.pnlDaysTitles.ResumeLayout(False)
        Me.pnlTime.ResumeLayout(False)
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.pnlEventType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlAll As System.Windows.Forms.Panel
    Friend WithEvents txtAllFileNames_Real As System.Windows.Forms.TextBox
    Friend WithEvents pnlAudio As System.Windows.Forms.Panel
    Friend WithEvents nudVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents lblMusic As System.Windows.Forms.Label
    Friend WithEvents btnSelectAudio As System.Windows.Forms.Button
    Friend WithEvents pnlDayOfWeek As System.Windows.Forms.Panel
    Friend WithEvents pnl_1_7 As System.Windows.Forms.Panel
    Friend WithEvents btnAllDays As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents pnlDays As System.Windows.Forms.Panel
    Friend WithEvents chkDay7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay1 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDaysTitles As System.Windows.Forms.Panel
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents chkErevChag As System.Windows.Forms.CheckBox
    Friend WithEvents lblDayOfWeekTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTime As System.Windows.Forms.Panel
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents nudDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents dtpStartHour As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txtEventText As System.Windows.Forms.TextBox
    Friend WithEvents lblEventName As System.Windows.Forms.Label
    Friend WithEvents pnlDirAudio As System.Windows.Forms.Panel
    Friend WithEvents btnSelectMediaDir As System.Windows.Forms.Button
    Friend WithEvents lblMediaDir As System.Windows.Forms.Label
    Friend WithEvents lblOrder As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents btnPlayDir As System.Windows.Forms.Button
    Friend WithEvents txtSelMusicDir As System.Windows.Forms.TextBox
    Friend WithEvents pnlEventType As System.Windows.Forms.Panel
    Friend WithEvents rbnMusic As System.Windows.Forms.RadioButton
    Friend WithEvents rbnBell As System.Windows.Forms.RadioButton
    Friend WithEvents chkReplay As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents p4 As System.Windows.Forms.Panel
    Friend WithEvents p3 As System.Windows.Forms.Panel
    Friend WithEvents p2 As System.Windows.Forms.Panel
    Friend WithEvents p1 As System.Windows.Forms.Panel
    Friend WithEvents txtAllFileNames_View As System.Windows.Forms.TextBox
    Friend WithEvents dtpEndHour As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlOK As System.Windows.Forms.Panel
    Friend WithEvents pnlVolume As System.Windows.Forms.Panel
    Friend WithEvents lblVolume As System.Windows.Forms.Label
End Class
