<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMonthlyCal_A
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMonthlyCal_A))
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.txtBrowseKeys = New System.Windows.Forms.TextBox()
        Me.cmbLyear = New System.Windows.Forms.ComboBox()
        Me.cmbHyear = New System.Windows.Forms.ComboBox()
        Me.cmbHmonth = New System.Windows.Forms.ComboBox()
        Me.cmbLmonth = New System.Windows.Forms.ComboBox()
        Me.pnlMonth = New System.Windows.Forms.Panel()
        Me.PnlLeft = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnNowLeft = New System.Windows.Forms.Button()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnNowRight = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbnCivil = New System.Windows.Forms.RadioButton()
        Me.rbnHebrw = New System.Windows.Forms.RadioButton()
        Me.pnlCalendarType = New System.Windows.Forms.Panel()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.chkTimer = New System.Windows.Forms.CheckBox()
        Me.pnlDays = New System.Windows.Forms.Panel()
        Me.tmrCalendar = New System.Windows.Forms.Timer(Me.components)
        Me.pnlRightMargin = New System.Windows.Forms.Panel()
        Me.ntfINewVersion = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.pnlMonth.SuspendLayout()
        Me.PnlLeft.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlCalendarType.SuspendLayout()
        Me.pnlDays.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl1.Location = New System.Drawing.Point(2, 2)
        Me.lbl1.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(57, 27)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Sun"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl2.Location = New System.Drawing.Point(65, 2)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(57, 27)
        Me.lbl2.TabIndex = 1
        Me.lbl2.Text = "Mon"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl7.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl7.Location = New System.Drawing.Point(380, 2)
        Me.lbl7.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(57, 27)
        Me.lbl7.TabIndex = 2
        Me.lbl7.Text = "Sat"
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl6.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl6.Location = New System.Drawing.Point(317, 2)
        Me.lbl6.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(57, 27)
        Me.lbl6.TabIndex = 3
        Me.lbl6.Text = "Fri"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl5.Location = New System.Drawing.Point(254, 2)
        Me.lbl5.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(57, 27)
        Me.lbl5.TabIndex = 4
        Me.lbl5.Text = "Thu"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl4.Location = New System.Drawing.Point(191, 2)
        Me.lbl4.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(57, 27)
        Me.lbl4.TabIndex = 5
        Me.lbl4.Text = "Wed"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lbl3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl3.Location = New System.Drawing.Point(128, 2)
        Me.lbl3.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(57, 27)
        Me.lbl3.TabIndex = 6
        Me.lbl3.Text = "Tue"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBrowseKeys
        '
        Me.txtBrowseKeys.Location = New System.Drawing.Point(68, -20)
        Me.txtBrowseKeys.Name = "txtBrowseKeys"
        Me.txtBrowseKeys.Size = New System.Drawing.Size(27, 20)
        Me.txtBrowseKeys.TabIndex = 14
        '
        'cmbLyear
        '
        Me.cmbLyear.BackColor = System.Drawing.Color.White
        Me.cmbLyear.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmbLyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbLyear.FormattingEnabled = True
        Me.cmbLyear.Location = New System.Drawing.Point(106, 0)
        Me.cmbLyear.Name = "cmbLyear"
        Me.cmbLyear.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbLyear.Size = New System.Drawing.Size(70, 24)
        Me.cmbLyear.TabIndex = 20
        '
        'cmbHyear
        '
        Me.cmbHyear.BackColor = System.Drawing.Color.White
        Me.cmbHyear.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmbHyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbHyear.FormattingEnabled = True
        Me.cmbHyear.Location = New System.Drawing.Point(24, 0)
        Me.cmbHyear.Name = "cmbHyear"
        Me.cmbHyear.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHyear.Size = New System.Drawing.Size(83, 24)
        Me.cmbHyear.TabIndex = 18
        '
        'cmbHmonth
        '
        Me.cmbHmonth.BackColor = System.Drawing.Color.White
        Me.cmbHmonth.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmbHmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbHmonth.FormattingEnabled = True
        Me.cmbHmonth.Location = New System.Drawing.Point(111, 0)
        Me.cmbHmonth.Name = "cmbHmonth"
        Me.cmbHmonth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbHmonth.Size = New System.Drawing.Size(85, 24)
        Me.cmbHmonth.TabIndex = 19
        '
        'cmbLmonth
        '
        Me.cmbLmonth.BackColor = System.Drawing.Color.White
        Me.cmbLmonth.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmbLmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbLmonth.FormattingEnabled = True
        Me.cmbLmonth.Location = New System.Drawing.Point(31, 0)
        Me.cmbLmonth.Name = "cmbLmonth"
        Me.cmbLmonth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbLmonth.Size = New System.Drawing.Size(71, 24)
        Me.cmbLmonth.TabIndex = 21
        '
        'pnlMonth
        '
        Me.pnlMonth.BackColor = System.Drawing.Color.White
        Me.pnlMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMonth.Controls.Add(Me.PnlLeft)
        Me.pnlMonth.Controls.Add(Me.pnlRight)
        Me.pnlMonth.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMonth.Location = New System.Drawing.Point(0, 34)
        Me.pnlMonth.Name = "pnlMonth"
        Me.pnlMonth.Size = New System.Drawing.Size(872, 26)
        Me.pnlMonth.TabIndex = 21
        '
        'PnlLeft
        '
        Me.PnlLeft.Controls.Add(Me.cmbLyear)
        Me.PnlLeft.Controls.Add(Me.Panel2)
        Me.PnlLeft.Controls.Add(Me.cmbLmonth)
        Me.PnlLeft.Controls.Add(Me.Panel1)
        Me.PnlLeft.Controls.Add(Me.btnNowLeft)
        Me.PnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.PnlLeft.Name = "PnlLeft"
        Me.PnlLeft.Size = New System.Drawing.Size(213, 22)
        Me.PnlLeft.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(102, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(4, 22)
        Me.Panel2.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(27, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(4, 22)
        Me.Panel1.TabIndex = 23
        '
        'btnNowLeft
        '
        Me.btnNowLeft.BackColor = System.Drawing.SystemColors.Control
        Me.btnNowLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNowLeft.Location = New System.Drawing.Point(0, 0)
        Me.btnNowLeft.Name = "btnNowLeft"
        Me.btnNowLeft.Size = New System.Drawing.Size(27, 22)
        Me.btnNowLeft.TabIndex = 22
        Me.btnNowLeft.Text = "C"
        Me.ToolTip1.SetToolTip(Me.btnNowLeft, "Current Date")
        Me.btnNowLeft.UseVisualStyleBackColor = False
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.cmbHyear)
        Me.pnlRight.Controls.Add(Me.Panel3)
        Me.pnlRight.Controls.Add(Me.cmbHmonth)
        Me.pnlRight.Controls.Add(Me.Panel4)
        Me.pnlRight.Controls.Add(Me.btnNowRight)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(643, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(225, 22)
        Me.pnlRight.TabIndex = 22
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(107, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(4, 22)
        Me.Panel3.TabIndex = 25
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(196, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(4, 22)
        Me.Panel4.TabIndex = 26
        '
        'btnNowRight
        '
        Me.btnNowRight.BackColor = System.Drawing.SystemColors.Control
        Me.btnNowRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNowRight.Location = New System.Drawing.Point(200, 0)
        Me.btnNowRight.Name = "btnNowRight"
        Me.btnNowRight.Size = New System.Drawing.Size(25, 22)
        Me.btnNowRight.TabIndex = 23
        Me.btnNowRight.Text = "C"
        Me.btnNowRight.UseVisualStyleBackColor = False
        '
        'rbnCivil
        '
        Me.rbnCivil.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnCivil.BackColor = System.Drawing.SystemColors.Control
        Me.rbnCivil.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnCivil.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.rbnCivil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.rbnCivil.Location = New System.Drawing.Point(180, 4)
        Me.rbnCivil.Name = "rbnCivil"
        Me.rbnCivil.Size = New System.Drawing.Size(68, 26)
        Me.rbnCivil.TabIndex = 95
        Me.rbnCivil.Text = "לועזי"
        Me.rbnCivil.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.rbnCivil, "הצג לוח לועזי")
        Me.rbnCivil.UseVisualStyleBackColor = False
        '
        'rbnHebrw
        '
        Me.rbnHebrw.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbnHebrw.BackColor = System.Drawing.SystemColors.Control
        Me.rbnHebrw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbnHebrw.Checked = True
        Me.rbnHebrw.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.rbnHebrw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.rbnHebrw.Location = New System.Drawing.Point(254, 3)
        Me.rbnHebrw.Margin = New System.Windows.Forms.Padding(0)
        Me.rbnHebrw.Name = "rbnHebrw"
        Me.rbnHebrw.Size = New System.Drawing.Size(74, 26)
        Me.rbnHebrw.TabIndex = 16
        Me.rbnHebrw.TabStop = True
        Me.rbnHebrw.Text = "עברי"
        Me.rbnHebrw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.rbnHebrw, "הצג לוח עברי")
        Me.rbnHebrw.UseVisualStyleBackColor = False
        '
        'pnlCalendarType
        '
        Me.pnlCalendarType.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCalendarType.Controls.Add(Me.lblCounter)
        Me.pnlCalendarType.Controls.Add(Me.chkTimer)
        Me.pnlCalendarType.Controls.Add(Me.rbnCivil)
        Me.pnlCalendarType.Controls.Add(Me.rbnHebrw)
        Me.pnlCalendarType.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCalendarType.Location = New System.Drawing.Point(0, 0)
        Me.pnlCalendarType.Name = "pnlCalendarType"
        Me.pnlCalendarType.Size = New System.Drawing.Size(880, 34)
        Me.pnlCalendarType.TabIndex = 144
        '
        'lblCounter
        '
        Me.lblCounter.BackColor = System.Drawing.SystemColors.Control
        Me.lblCounter.Enabled = False
        Me.lblCounter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblCounter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblCounter.Location = New System.Drawing.Point(328, 3)
        Me.lblCounter.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(93, 26)
        Me.lblCounter.TabIndex = 97
        Me.lblCounter.Text = "Counter"
        Me.lblCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkTimer
        '
        Me.chkTimer.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkTimer.BackColor = System.Drawing.Color.Green
        Me.chkTimer.Checked = True
        Me.chkTimer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTimer.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.chkTimer.ForeColor = System.Drawing.Color.White
        Me.chkTimer.Location = New System.Drawing.Point(140, 4)
        Me.chkTimer.Name = "chkTimer"
        Me.chkTimer.Size = New System.Drawing.Size(36, 26)
        Me.chkTimer.TabIndex = 96
        Me.chkTimer.Text = "ON"
        Me.chkTimer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkTimer.UseVisualStyleBackColor = False
        '
        'pnlDays
        '
        Me.pnlDays.BackColor = System.Drawing.Color.Transparent
        Me.pnlDays.Controls.Add(Me.lbl7)
        Me.pnlDays.Controls.Add(Me.lbl1)
        Me.pnlDays.Controls.Add(Me.lbl2)
        Me.pnlDays.Controls.Add(Me.lbl3)
        Me.pnlDays.Controls.Add(Me.lbl6)
        Me.pnlDays.Controls.Add(Me.lbl4)
        Me.pnlDays.Controls.Add(Me.lbl5)
        Me.pnlDays.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDays.Location = New System.Drawing.Point(0, 60)
        Me.pnlDays.Name = "pnlDays"
        Me.pnlDays.Size = New System.Drawing.Size(872, 32)
        Me.pnlDays.TabIndex = 145
        '
        'tmrCalendar
        '
        Me.tmrCalendar.Interval = 1000
        '
        'pnlRightMargin
        '
        Me.pnlRightMargin.BackColor = System.Drawing.SystemColors.Control
        Me.pnlRightMargin.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRightMargin.Location = New System.Drawing.Point(872, 34)
        Me.pnlRightMargin.Name = "pnlRightMargin"
        Me.pnlRightMargin.Size = New System.Drawing.Size(8, 487)
        Me.pnlRightMargin.TabIndex = 146
        '
        'ntfINewVersion
        '
        Me.ntfINewVersion.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ntfINewVersion.BalloonTipText = "יש גירסא חדשה להורדה"
        Me.ntfINewVersion.Icon = CType(resources.GetObject("ntfINewVersion.Icon"), System.Drawing.Icon)
        '
        'ucMonthlyCal_A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlDays)
        Me.Controls.Add(Me.pnlMonth)
        Me.Controls.Add(Me.txtBrowseKeys)
        Me.Controls.Add(Me.pnlRightMargin)
        Me.Controls.Add(Me.pnlCalendarType)
        Me.Name = "ucMonthlyCal_A"
        Me.Size = New System.Drawing.Size(880, 521)
        Me.pnlMonth.ResumeLayout(False)
        Me.PnlLeft.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlCalendarType.ResumeLayout(False)
        Me.pnlDays.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents txtBrowseKeys As System.Windows.Forms.TextBox
    Friend WithEvents cmbHmonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHyear As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLyear As System.Windows.Forms.ComboBox
    Friend WithEvents pnlMonth As System.Windows.Forms.Panel
    Friend WithEvents cmbLmonth As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents btnNowLeft As System.Windows.Forms.Button
    Friend WithEvents btnNowRight As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlCalendarType As System.Windows.Forms.Panel
    Friend WithEvents rbnCivil As System.Windows.Forms.RadioButton
    Friend WithEvents rbnHebrw As System.Windows.Forms.RadioButton
    Friend WithEvents pnlDays As System.Windows.Forms.Panel
    Friend WithEvents tmrCalendar As System.Windows.Forms.Timer
    Friend WithEvents pnlRightMargin As System.Windows.Forms.Panel
    Friend WithEvents ntfINewVersion As System.Windows.Forms.NotifyIcon
    Public WithEvents chkTimer As System.Windows.Forms.CheckBox
    Friend WithEvents lblCounter As System.Windows.Forms.Label

End Class
