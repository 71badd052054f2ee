<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTables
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.tsTables = New System.Windows.Forms.ToolStrip()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.dgTables = New System.Windows.Forms.DataGridView()
        Me.pnlPeriod = New System.Windows.Forms.Panel()
        Me.lblCalendarType = New System.Windows.Forms.Label()
        Me.cmbCalendarType = New System.Windows.Forms.ComboBox()
        Me.lblPriority = New System.Windows.Forms.Label()
        Me.nudPriority = New System.Windows.Forms.NumericUpDown()
        Me.chkEnable = New System.Windows.Forms.CheckBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.cmbDayStart = New System.Windows.Forms.ComboBox()
        Me.cmbMonthStart = New System.Windows.Forms.ComboBox()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.cmbDayEnd = New System.Windows.Forms.ComboBox()
        Me.cmbMonthEnd = New System.Windows.Forms.ComboBox()
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsTables.SuspendLayout()
        Me.pnlPeriod.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(400, 30)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "טבלאות"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tsTables
        '
        Me.tsTables.BackColor = System.Drawing.SystemColors.Control
        Me.tsTables.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsTables.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbImport, Me.tsbSave})
        Me.tsTables.Location = New System.Drawing.Point(0, 30)
        Me.tsTables.Name = "tsTables"
        Me.tsTables.Size = New System.Drawing.Size(400, 29)
        Me.tsTables.TabIndex = 1
        '
        'tsbNew
        '
        Me.tsbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNew.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tsbNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(40, 26)
        Me.tsbNew.Text = "חדש"
        '
        'tsbImport
        '
        Me.tsbImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbImport.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tsbImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(40, 26)
        Me.tsbImport.Text = "טען"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSave.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tsbSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(40, 26)
        Me.tsbSave.Text = "שמור"
        '
        'dgTables
        '
        Me.dgTables.AllowUserToAddRows = False
        Me.dgTables.AllowUserToDeleteRows = False
        Me.dgTables.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgTables.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTables.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.dgTables.Location = New System.Drawing.Point(0, 59)
        Me.dgTables.MultiSelect = False
        Me.dgTables.Name = "dgTables"
        Me.dgTables.ReadOnly = True
        Me.dgTables.RowHeadersVisible = False
        Me.dgTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTables.Size = New System.Drawing.Size(400, 195)
        Me.dgTables.TabIndex = 2
        '
        'pnlPeriod
        '
        Me.pnlPeriod.Controls.Add(Me.lblCalendarType)
        Me.pnlPeriod.Controls.Add(Me.cmbCalendarType)
        Me.pnlPeriod.Controls.Add(Me.lblPriority)
        Me.pnlPeriod.Controls.Add(Me.nudPriority)
        Me.pnlPeriod.Controls.Add(Me.chkEnable)
        Me.pnlPeriod.Controls.Add(Me.lblStart)
        Me.pnlPeriod.Controls.Add(Me.cmbDayStart)
        Me.pnlPeriod.Controls.Add(Me.cmbMonthStart)
        Me.pnlPeriod.Controls.Add(Me.lblEnd)
        Me.pnlPeriod.Controls.Add(Me.cmbDayEnd)
        Me.pnlPeriod.Controls.Add(Me.cmbMonthEnd)
        Me.pnlPeriod.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPeriod.Location = New System.Drawing.Point(0, 254)
        Me.pnlPeriod.Name = "pnlPeriod"
        Me.pnlPeriod.Size = New System.Drawing.Size(400, 96)
        Me.pnlPeriod.TabIndex = 3
        '
        'lblCalendarType
        '
        Me.lblCalendarType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblCalendarType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblCalendarType.Location = New System.Drawing.Point(6, 6)
        Me.lblCalendarType.Name = "lblCalendarType"
        Me.lblCalendarType.Size = New System.Drawing.Size(80, 22)
        Me.lblCalendarType.Text = "לוח שנה"
        Me.lblCalendarType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCalendarType
        '
        Me.cmbCalendarType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalendarType.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmbCalendarType.FormattingEnabled = True
        Me.cmbCalendarType.Items.AddRange(New Object() {"עברי", "לועזי"})
        Me.cmbCalendarType.Location = New System.Drawing.Point(90, 5)
        Me.cmbCalendarType.Name = "cmbCalendarType"
        Me.cmbCalendarType.Size = New System.Drawing.Size(90, 24)
        '
        'lblPriority
        '
        Me.lblPriority.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPriority.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblPriority.Location = New System.Drawing.Point(190, 6)
        Me.lblPriority.Name = "lblPriority"
        Me.lblPriority.Size = New System.Drawing.Size(60, 22)
        Me.lblPriority.Text = "עדיפות"
        Me.lblPriority.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPriority
        '
        Me.nudPriority.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.nudPriority.Location = New System.Drawing.Point(252, 5)
        Me.nudPriority.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPriority.Name = "nudPriority"
        Me.nudPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nudPriority.Size = New System.Drawing.Size(40, 22)
        '
        'chkEnable
        '
        Me.chkEnable.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkEnable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkEnable.Location = New System.Drawing.Point(298, 5)
        Me.chkEnable.Name = "chkEnable"
        Me.chkEnable.Size = New System.Drawing.Size(80, 24)
        Me.chkEnable.Text = "פעילה"
        '
        'lblStart
        '
        Me.lblStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblStart.Location = New System.Drawing.Point(6, 36)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(80, 22)
        Me.lblStart.Text = "התחלה"
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDayStart
        '
        Me.cmbDayStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayStart.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmbDayStart.FormattingEnabled = True
        Me.cmbDayStart.Location = New System.Drawing.Point(90, 35)
        Me.cmbDayStart.Name = "cmbDayStart"
        Me.cmbDayStart.Size = New System.Drawing.Size(50, 24)
        '
        'cmbMonthStart
        '
        Me.cmbMonthStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthStart.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmbMonthStart.FormattingEnabled = True
        Me.cmbMonthStart.Location = New System.Drawing.Point(145, 35)
        Me.cmbMonthStart.Name = "cmbMonthStart"
        Me.cmbMonthStart.Size = New System.Drawing.Size(100, 24)
        '
        'lblEnd
        '
        Me.lblEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblEnd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.lblEnd.Location = New System.Drawing.Point(6, 66)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(80, 22)
        Me.lblEnd.Text = "סיום"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDayEnd
        '
        Me.cmbDayEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDayEnd.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmbDayEnd.FormattingEnabled = True
        Me.cmbDayEnd.Location = New System.Drawing.Point(90, 65)
        Me.cmbDayEnd.Name = "cmbDayEnd"
        Me.cmbDayEnd.Size = New System.Drawing.Size(50, 24)
        '
        'cmbMonthEnd
        '
        Me.cmbMonthEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthEnd.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cmbMonthEnd.FormattingEnabled = True
        Me.cmbMonthEnd.Location = New System.Drawing.Point(145, 65)
        Me.cmbMonthEnd.Name = "cmbMonthEnd"
        Me.cmbMonthEnd.Size = New System.Drawing.Size(100, 24)
        '
        'ucTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgTables)
        Me.Controls.Add(Me.pnlPeriod)
        Me.Controls.Add(Me.tsTables)
        Me.Controls.Add(Me.lblTitle)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucTables"
        Me.Size = New System.Drawing.Size(400, 350)
        CType(Me.dgTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPriority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsTables.ResumeLayout(False)
        Me.tsTables.PerformLayout()
        Me.pnlPeriod.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tsTables As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgTables As System.Windows.Forms.DataGridView
    Friend WithEvents pnlPeriod As System.Windows.Forms.Panel
    Friend WithEvents lblCalendarType As System.Windows.Forms.Label
    Friend WithEvents cmbCalendarType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPriority As System.Windows.Forms.Label
    Friend WithEvents nudPriority As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkEnable As System.Windows.Forms.CheckBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents cmbDayStart As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMonthStart As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents cmbDayEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMonthEnd As System.Windows.Forms.ComboBox

End Class
