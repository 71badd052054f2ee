<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditEmergencySoundEvent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditEmergencySoundEvent))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlAll = New System.Windows.Forms.Panel()
        Me.lblRepeat = New System.Windows.Forms.Label()
        Me.nudLoop = New System.Windows.Forms.NumericUpDown()
        Me.txtAlarmAllFileNames = New System.Windows.Forms.TextBox()
        Me.pnlAudio = New System.Windows.Forms.Panel()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.btnSetAudio = New System.Windows.Forms.Button()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.lblMusic = New System.Windows.Forms.Label()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.txtEventText = New System.Windows.Forms.TextBox()
        Me.lblEventName = New System.Windows.Forms.Label()
        Me.pnlAll.SuspendLayout()
        CType(Me.nudLoop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAudio.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(115, 216)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(76, 28)
        Me.btnOK.TabIndex = 210
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pnlAll
        '
        Me.pnlAll.AutoSize = True
        Me.pnlAll.BackColor = System.Drawing.Color.White
        Me.pnlAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlAll.Controls.Add(Me.lblRepeat)
        Me.pnlAll.Controls.Add(Me.nudLoop)
        Me.pnlAll.Controls.Add(Me.btnOK)
        Me.pnlAll.Controls.Add(Me.txtAlarmAllFileNames)
        Me.pnlAll.Controls.Add(Me.pnlAudio)
        Me.pnlAll.Controls.Add(Me.pnlName)
        Me.pnlAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAll.Location = New System.Drawing.Point(0, 0)
        Me.pnlAll.Name = "pnlAll"
        Me.pnlAll.Size = New System.Drawing.Size(324, 256)
        Me.pnlAll.TabIndex = 211
        '
        'lblRepeat
        '
        Me.lblRepeat.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblRepeat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblRepeat.Location = New System.Drawing.Point(10, 138)
        Me.lblRepeat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRepeat.Name = "lblRepeat"
        Me.lblRepeat.Size = New System.Drawing.Size(301, 24)
        Me.lblRepeat.TabIndex = 212
        Me.lblRepeat.Text = "חזרות"
        Me.lblRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoop
        '
        Me.nudLoop.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.nudLoop.Location = New System.Drawing.Point(115, 165)
        Me.nudLoop.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudLoop.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoop.Name = "nudLoop"
        Me.nudLoop.Size = New System.Drawing.Size(76, 30)
        Me.nudLoop.TabIndex = 211
        Me.nudLoop.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtAlarmAllFileNames
        '
        Me.txtAlarmAllFileNames.BackColor = System.Drawing.Color.White
        Me.txtAlarmAllFileNames.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtAlarmAllFileNames.Enabled = False
        Me.txtAlarmAllFileNames.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtAlarmAllFileNames.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAlarmAllFileNames.Location = New System.Drawing.Point(0, 135)
        Me.txtAlarmAllFileNames.Multiline = True
        Me.txtAlarmAllFileNames.Name = "txtAlarmAllFileNames"
        Me.txtAlarmAllFileNames.ReadOnly = True
        Me.txtAlarmAllFileNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlarmAllFileNames.Size = New System.Drawing.Size(324, 2)
        Me.txtAlarmAllFileNames.TabIndex = 168
        Me.txtAlarmAllFileNames.Text = "Shir.mp3"
        '
        'pnlAudio
        '
        Me.pnlAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlAudio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAudio.Controls.Add(Me.txtFileName)
        Me.pnlAudio.Controls.Add(Me.btnSetAudio)
        Me.pnlAudio.Controls.Add(Me.btnPlay)
        Me.pnlAudio.Controls.Add(Me.lblMusic)
        Me.pnlAudio.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAudio.Location = New System.Drawing.Point(0, 67)
        Me.pnlAudio.Name = "pnlAudio"
        Me.pnlAudio.Size = New System.Drawing.Size(324, 68)
        Me.pnlAudio.TabIndex = 188
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtFileName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtFileName.Location = New System.Drawing.Point(113, 26)
        Me.txtFileName.MaxLength = 16
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(198, 24)
        Me.txtFileName.TabIndex = 192
        '
        'btnSetAudio
        '
        Me.btnSetAudio.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSetAudio.BackgroundImage = CType(resources.GetObject("btnSetAudio.BackgroundImage"), System.Drawing.Image)
        Me.btnSetAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSetAudio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSetAudio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSetAudio.Location = New System.Drawing.Point(16, 27)
        Me.btnSetAudio.Name = "btnSetAudio"
        Me.btnSetAudio.Size = New System.Drawing.Size(52, 23)
        Me.btnSetAudio.TabIndex = 178
        Me.btnSetAudio.Text = "בחר"
        Me.btnSetAudio.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnSetAudio.UseVisualStyleBackColor = False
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
        Me.btnPlay.Location = New System.Drawing.Point(71, 27)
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
        Me.lblMusic.Location = New System.Drawing.Point(10, 0)
        Me.lblMusic.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMusic.Name = "lblMusic"
        Me.lblMusic.Size = New System.Drawing.Size(301, 24)
        Me.lblMusic.TabIndex = 185
        Me.lblMusic.Text = "קובץ האודיו"
        Me.lblMusic.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlName
        '
        Me.pnlName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlName.Controls.Add(Me.txtEventText)
        Me.pnlName.Controls.Add(Me.lblEventName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 0)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(324, 67)
        Me.pnlName.TabIndex = 183
        '
        'txtEventText
        '
        Me.txtEventText.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtEventText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtEventText.Location = New System.Drawing.Point(113, 25)
        Me.txtEventText.MaxLength = 16
        Me.txtEventText.Name = "txtEventText"
        Me.txtEventText.Size = New System.Drawing.Size(198, 24)
        Me.txtEventText.TabIndex = 183
        '
        'lblEventName
        '
        Me.lblEventName.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblEventName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblEventName.Location = New System.Drawing.Point(10, 0)
        Me.lblEventName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEventName.Name = "lblEventName"
        Me.lblEventName.Size = New System.Drawing.Size(301, 24)
        Me.lblEventName.TabIndex = 182
        Me.lblEventName.Text = "שם האירוע"
        Me.lblEventName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEditEmergencySoundEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(324, 256)
        Me.Controls.Add(Me.pnlAll)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditEmergencySoundEvent"
        Me.Text = "  הוסף אירוע "
        Me.pnlAll.ResumeLayout(False)
        Me.pnlAll.PerformLayout()
        CType(Me.nudLoop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAudio.ResumeLayout(False)
        Me.pnlAudio.PerformLayout()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlAll As System.Windows.Forms.Panel
    Friend WithEvents txtAlarmAllFileNames As System.Windows.Forms.TextBox
    Friend WithEvents pnlAudio As System.Windows.Forms.Panel
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents lblMusic As System.Windows.Forms.Label
    Friend WithEvents btnSetAudio As System.Windows.Forms.Button
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txtEventText As System.Windows.Forms.TextBox
    Friend WithEvents lblEventName As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblRepeat As System.Windows.Forms.Label
    Friend WithEvents nudLoop As System.Windows.Forms.NumericUpDown
End Class
