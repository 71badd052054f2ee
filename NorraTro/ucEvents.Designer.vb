<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEvents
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
        Me.tsEvents = New System.Windows.Forms.ToolStrip()
        Me.tsbAddEvent = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditEvent = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteEvent = New System.Windows.Forms.ToolStripButton()
        Me.tsbEqual = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.dgEvents = New System.Windows.Forms.DataGridView()
        Me.colEventText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStartView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDuration_Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDaysOfWeek = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAudioInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsEvents.SuspendLayout()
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
        Me.lblTitle.Size = New System.Drawing.Size(600, 30)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tsEvents
        '
        Me.tsEvents.BackColor = System.Drawing.SystemColors.Control
        Me.tsEvents.Enabled = False
        Me.tsEvents.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsEvents.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddEvent, Me.tsbEditEvent, Me.tsbDeleteEvent, Me.tsbEqual, Me.tsbSave})
        Me.tsEvents.Location = New System.Drawing.Point(0, 30)
        Me.tsEvents.Name = "tsEvents"
        Me.tsEvents.Size = New System.Drawing.Size(600, 29)
        Me.tsEvents.TabIndex = 1
        '
        'tsbAddEvent
        '
        Me.tsbAddEvent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAddEvent.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tsbAddEvent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbAddEvent.Name = "tsbAddEvent"
        Me.tsbAddEvent.Size = New System.Drawing.Size(40, 26)
        Me.tsbAddEvent.Text = "הוסף"
        '
        'tsbEditEvent
        '
        Me.tsbEditEvent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbEditEvent.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tsbEditEvent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbEditEvent.Name = "tsbEditEvent"
        Me.tsbEditEvent.Size = New System.Drawing.Size(40, 26)
        Me.tsbEditEvent.Text = "ערוך"
        '
        'tsbDeleteEvent
        '
        Me.tsbDeleteEvent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDeleteEvent.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tsbDeleteEvent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbDeleteEvent.Name = "tsbDeleteEvent"
        Me.tsbDeleteEvent.Size = New System.Drawing.Size(40, 26)
        Me.tsbDeleteEvent.Text = "מחק"
        '
        'tsbEqual
        '
        Me.tsbEqual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbEqual.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.tsbEqual.ForeColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.tsbEqual.Name = "tsbEqual"
        Me.tsbEqual.Size = New System.Drawing.Size(40, 26)
        Me.tsbEqual.Text = "השווה אירועים"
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
        'dgEvents
        '
        Me.dgEvents.AutoGenerateColumns = False
        Me.dgEvents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEventText, Me.colStartView, Me.colDuration_Time, Me.colDaysOfWeek, Me.colAudioInfo})
        Me.dgEvents.AllowUserToAddRows = False
        Me.dgEvents.AllowUserToDeleteRows = False
        Me.dgEvents.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgEvents.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgEvents.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.dgEvents.Location = New System.Drawing.Point(0, 59)
        Me.dgEvents.Name = "dgEvents"
        Me.dgEvents.ReadOnly = True
        Me.dgEvents.RowHeadersVisible = False
        Me.dgEvents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEvents.Size = New System.Drawing.Size(600, 341)
        Me.dgEvents.TabIndex = 2
        '
        'colEventText
        '
        Me.colEventText.DataPropertyName = "EventText"
        Me.colEventText.Name = "EventText"
        Me.colEventText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colStartView
        '
        Me.colStartView.DataPropertyName = "StartView"
        Me.colStartView.Name = "StartView"
        Me.colStartView.ReadOnly = True
        Me.colStartView.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDuration_Time
        '
        Me.colDuration_Time.DataPropertyName = "Duration_Time"
        Me.colDuration_Time.Name = "Duration_Time"
        Me.colDuration_Time.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDaysOfWeek
        '
        Me.colDaysOfWeek.Name = "DaysOfWeek"
        Me.colDaysOfWeek.ReadOnly = True
        Me.colDaysOfWeek.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colAudioInfo
        '
        Me.colAudioInfo.DataPropertyName = "AudioInfo"
        Me.colAudioInfo.Name = "AudioInfo"
        Me.colAudioInfo.ReadOnly = True
        Me.colAudioInfo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ucEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgEvents)
        Me.Controls.Add(Me.tsEvents)
        Me.Controls.Add(Me.lblTitle)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucEvents"
        Me.Size = New System.Drawing.Size(600, 400)
        CType(Me.dgEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsEvents.ResumeLayout(False)
        Me.tsEvents.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tsEvents As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddEvent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditEvent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteEvent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEqual As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgEvents As System.Windows.Forms.DataGridView
    Friend WithEvents colEventText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStartView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDuration_Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysOfWeek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAudioInfo As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
