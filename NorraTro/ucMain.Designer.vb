<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMain))
        Me.SC1 = New System.Windows.Forms.SplitContainer()
        Me.pnlAllTables = New System.Windows.Forms.Panel()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.pnlEmergency = New System.Windows.Forms.Panel()
        Me.pnlTables = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbEmergency = New System.Windows.Forms.ToolStripButton()
        Me.tsbTables = New System.Windows.Forms.ToolStripButton()
        Me.pnlCalendar = New System.Windows.Forms.Panel()
        Me.lblCalendarTitle = New System.Windows.Forms.Label()
        Me.pnlOneTable = New System.Windows.Forms.Panel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblAudioDevices = New System.Windows.Forms.Label()
        CType(Me.SC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SC1.Panel1.SuspendLayout()
        Me.SC1.Panel2.SuspendLayout()
        Me.SC1.SuspendLayout()
        Me.pnlAllTables.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SC1
        '
        Me.SC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SC1.Location = New System.Drawing.Point(0, 0)
        Me.SC1.Name = "SC1"
        '
        'SC1.Panel1
        '
        Me.SC1.Panel1.Controls.Add(Me.pnlAllTables)
        Me.SC1.Panel1.Controls.Add(Me.pnlCalendar)
        Me.SC1.Panel1.Controls.Add(Me.lblCalendarTitle)
        Me.SC1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SC1.Panel2
        '
        Me.SC1.Panel2.Controls.Add(Me.pnlOneTable)
        Me.SC1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SC1.Size = New System.Drawing.Size(1024, 779)
        Me.SC1.SplitterDistance = 271
        Me.SC1.SplitterWidth = 8
        Me.SC1.TabIndex = 26
        '
        'pnlAllTables
        '
        Me.pnlAllTables.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAllTables.Controls.Add(Me.pnlEmergency)
        Me.pnlAllTables.Controls.Add(Me.pnlTables)
        Me.pnlAllTables.Controls.Add(Me.ToolStrip1)
        Me.pnlAllTables.Controls.Add(Me.lblFileName)
        Me.pnlAllTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAllTables.Location = New System.Drawing.Point(0, 247)
        Me.pnlAllTables.Name = "pnlAllTables"
        Me.pnlAllTables.Size = New System.Drawing.Size(269, 530)
        Me.pnlAllTables.TabIndex = 0
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.Black
        Me.lblFileName.Location = New System.Drawing.Point(0, 472)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(267, 56)
        Me.lblFileName.TabIndex = 149
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlEmergency
        '
        Me.pnlEmergency.AutoScroll = True
        Me.pnlEmergency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmergency.Location = New System.Drawing.Point(0, 44)
        Me.pnlEmergency.Name = "pnlEmergency"
        Me.pnlEmergency.Size = New System.Drawing.Size(267, 428)
        Me.pnlEmergency.TabIndex = 152
        Me.pnlEmergency.Visible = False
        '
        'pnlTables
        '
        Me.pnlTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTables.Location = New System.Drawing.Point(0, 44)
        Me.pnlTables.Name = "pnlTables"
        Me.pnlTables.Size = New System.Drawing.Size(267, 428)
        Me.pnlTables.TabIndex = 151
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.upper_sample
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEmergency, Me.tsbTables})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(267, 44)
        Me.ToolStrip1.TabIndex = 150
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbEmergency
        '
        Me.tsbEmergency.CheckOnClick = True
        Me.tsbEmergency.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tsbEmergency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbEmergency.Image = My.Resources.Resources.emergency
        Me.tsbEmergency.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbEmergency.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEmergency.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmergency.Name = "tsbEmergency"
        Me.tsbEmergency.Size = New System.Drawing.Size(74, 41)
        Me.tsbEmergency.Text = "חירום"
        Me.tsbEmergency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsbTables
        '
        Me.tsbTables.Checked = True
        Me.tsbTables.CheckOnClick = True
        Me.tsbTables.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbTables.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tsbTables.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbTables.Image = My.Resources.Resources.Z_Tab2
        Me.tsbTables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbTables.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbTables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTables.Name = "tsbTables"
        Me.tsbTables.Size = New System.Drawing.Size(77, 41)
        Me.tsbTables.Text = "טבלאות"
        Me.tsbTables.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCalendar
        '
        Me.pnlCalendar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCalendar.Location = New System.Drawing.Point(0, 34)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Size = New System.Drawing.Size(269, 213)
        Me.pnlCalendar.TabIndex = 133
        '
        'lblCalendarTitle
        '
        Me.lblCalendarTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblCalendarTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCalendarTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalendarTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCalendarTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblCalendarTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblCalendarTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblCalendarTitle.Name = "lblCalendarTitle"
        Me.lblCalendarTitle.Size = New System.Drawing.Size(269, 34)
        Me.lblCalendarTitle.TabIndex = 137
        Me.lblCalendarTitle.Text = "תאריך ושעה"
        Me.lblCalendarTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlOneTable
        '
        Me.pnlOneTable.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlOneTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOneTable.Location = New System.Drawing.Point(0, 0)
        Me.pnlOneTable.Name = "pnlOneTable"
        Me.pnlOneTable.Size = New System.Drawing.Size(743, 777)
        Me.pnlOneTable.TabIndex = 135
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1346242204_emergency.png")
        Me.ImageList1.Images.SetKeyName(1, "Z_Tab2.png")
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(0, 779)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(1024, 35)
        Me.lblStatus.TabIndex = 150
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAudioDevices
        '
        Me.lblAudioDevices.BackColor = System.Drawing.SystemColors.Control
        Me.lblAudioDevices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAudioDevices.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAudioDevices.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAudioDevices.ForeColor = System.Drawing.Color.Black
        Me.lblAudioDevices.Location = New System.Drawing.Point(0, 814)
        Me.lblAudioDevices.Name = "lblAudioDevices"
        Me.lblAudioDevices.Size = New System.Drawing.Size(1024, 35)
        Me.lblAudioDevices.TabIndex = 151
        Me.lblAudioDevices.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SC1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblAudioDevices)
        Me.Name = "ucMain"
        Me.Size = New System.Drawing.Size(1024, 849)
        Me.SC1.Panel1.ResumeLayout(False)
        Me.SC1.Panel2.ResumeLayout(False)
        CType(Me.SC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC1.ResumeLayout(False)
        Me.pnlAllTables.ResumeLayout(False)
        Me.pnlAllTables.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAllTables As System.Windows.Forms.Panel
    Friend WithEvents pnlCalendar As System.Windows.Forms.Panel
    Friend WithEvents pnlOneTable As System.Windows.Forms.Panel
    Friend WithEvents SC1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblCalendarTitle As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEmergency As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTables As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlEmergency As System.Windows.Forms.Panel
    Friend WithEvents pnlTables As System.Windows.Forms.Panel
    Friend WithEvents lblAudioDevices As System.Windows.Forms.Label

End Class
