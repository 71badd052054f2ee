<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbSimulation = New System.Windows.Forms.ToolStripButton()
        Me.tsbRealTime = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmergency = New System.Windows.Forms.ToolStripButton()
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHolidays = New System.Windows.Forms.ToolStripButton()
        Me.tsbOptions = New System.Windows.Forms.ToolStripButton()
        Me.tsbRestart = New System.Windows.Forms.ToolStripButton()
        Me.ucMain1 = New NorraTro.ucMain()
        Me.tmrCheckSiren = New System.Windows.Forms.Timer(Me.components)
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEdit, Me.tsbSimulation, Me.tsbRealTime, Me.tsbEmergency, Me.tss1, Me.tsbHolidays, Me.tsbOptions, Me.tsbRestart})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1000, 25)
        Me.tsMain.TabIndex = 0
        '
        'tsbEdit
        '
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Text = "עריכה"
        '
        'tsbSimulation
        '
        Me.tsbSimulation.Name = "tsbSimulation"
        Me.tsbSimulation.Text = "סימולציה"
        Me.tsbSimulation.Visible = False
        '
        'tsbRealTime
        '
        Me.tsbRealTime.Name = "tsbRealTime"
        Me.tsbRealTime.Text = "זמן אמת"
        '
        'tsbEmergency
        '
        Me.tsbEmergency.Name = "tsbEmergency"
        Me.tsbEmergency.Text = "חירום"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        '
        'tsbHolidays
        '
        Me.tsbHolidays.Enabled = False
        Me.tsbHolidays.Name = "tsbHolidays"
        Me.tsbHolidays.Text = "רשימת החופשות"
        '
        'tsbOptions
        '
        Me.tsbOptions.Name = "tsbOptions"
        Me.tsbOptions.Text = "אפשרויות"
        '
        'tsbRestart
        '
        Me.tsbRestart.Name = "tsbRestart"
        Me.tsbRestart.Text = "אתחול"
        Me.tsbRestart.Visible = False
        '
        'ucMain1
        '
        Me.ucMain1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucMain1.Location = New System.Drawing.Point(0, 25)
        Me.ucMain1.Name = "ucMain1"
        Me.ucMain1.TabIndex = 1
        '
        'tmrCheckSiren
        '
        Me.tmrCheckSiren.Interval = 5000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.ucMain1)
        Me.Controls.Add(Me.tsMain)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSimulation As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRealTime As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEmergency As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHolidays As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRestart As System.Windows.Forms.ToolStripButton
    Friend WithEvents ucMain1 As NorraTro.ucMain
    Friend WithEvents tmrCheckSiren As System.Windows.Forms.Timer
End Class
