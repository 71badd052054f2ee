<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEqual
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEqual))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.chkFileName = New System.Windows.Forms.CheckBox()
        Me.chkVolume = New System.Windows.Forms.CheckBox()
        Me.chkDuration = New System.Windows.Forms.CheckBox()
        Me.btnSelectAudio = New System.Windows.Forms.Button()
        Me.nudVolume = New System.Windows.Forms.NumericUpDown()
        Me.nudDuration = New System.Windows.Forms.NumericUpDown()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nudVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(52, 164)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'chkFileName
        '
        Me.chkFileName.Location = New System.Drawing.Point(12, 18)
        Me.chkFileName.Name = "chkFileName"
        Me.chkFileName.Size = New System.Drawing.Size(107, 20)
        Me.chkFileName.TabIndex = 1
        Me.chkFileName.Text = "FileName"
        Me.chkFileName.UseVisualStyleBackColor = True
        '
        'chkVolume
        '
        Me.chkVolume.Location = New System.Drawing.Point(12, 68)
        Me.chkVolume.Name = "chkVolume"
        Me.chkVolume.Size = New System.Drawing.Size(107, 20)
        Me.chkVolume.TabIndex = 2
        Me.chkVolume.Text = "Volume"
        Me.chkVolume.UseVisualStyleBackColor = True
        '
        'chkDuration
        '
        Me.chkDuration.Location = New System.Drawing.Point(12, 114)
        Me.chkDuration.Name = "chkDuration"
        Me.chkDuration.Size = New System.Drawing.Size(107, 20)
        Me.chkDuration.TabIndex = 3
        Me.chkDuration.Text = "Duration"
        Me.chkDuration.UseVisualStyleBackColor = True
        '
        'btnSelectAudio
        '
        Me.btnSelectAudio.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.btnSelectAudio.BackgroundImage = CType(resources.GetObject("btnSelectAudio.BackgroundImage"), System.Drawing.Image)
        Me.btnSelectAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSelectAudio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSelectAudio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnSelectAudio.Location = New System.Drawing.Point(136, 16)
        Me.btnSelectAudio.Name = "btnSelectAudio"
        Me.btnSelectAudio.Size = New System.Drawing.Size(55, 23)
        Me.btnSelectAudio.TabIndex = 189
        Me.btnSelectAudio.Text = "בחר"
        Me.btnSelectAudio.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnSelectAudio.UseVisualStyleBackColor = False
        '
        'nudVolume
        '
        Me.nudVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.nudVolume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.nudVolume.Location = New System.Drawing.Point(136, 68)
        Me.nudVolume.Name = "nudVolume"
        Me.nudVolume.Size = New System.Drawing.Size(55, 24)
        Me.nudVolume.TabIndex = 190
        Me.nudVolume.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudDuration
        '
        Me.nudDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.nudDuration.Location = New System.Drawing.Point(136, 111)
        Me.nudDuration.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.nudDuration.Minimum = New Decimal(New Integer() {86400, 0, 0, -2147483648})
        Me.nudDuration.Name = "nudDuration"
        Me.nudDuration.Size = New System.Drawing.Size(55, 24)
        Me.nudDuration.TabIndex = 191
        Me.nudDuration.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Location = New System.Drawing.Point(140, 42)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(59, 13)
        Me.lblFilename.TabIndex = 192
        Me.lblFilename.Text = "lblFilename"
        '
        'frmEqual
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(228, 199)
        Me.Controls.Add(Me.lblFilename)
        Me.Controls.Add(Me.btnSelectAudio)
        Me.Controls.Add(Me.nudVolume)
        Me.Controls.Add(Me.nudDuration)
        Me.Controls.Add(Me.chkDuration)
        Me.Controls.Add(Me.chkVolume)
        Me.Controls.Add(Me.chkFileName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEqual"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Make Equal"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.nudVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkFileName As System.Windows.Forms.CheckBox
    Friend WithEvents chkVolume As System.Windows.Forms.CheckBox
    Friend WithEvents chkDuration As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelectAudio As System.Windows.Forms.Button
    Friend WithEvents nudVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFilename As System.Windows.Forms.Label

End Class
