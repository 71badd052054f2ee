<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTimePickerNew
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
        Me.dtpTime = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'dtpTime
        '
        Me.dtpTime.CustomFormat = "HH:mm:ss"
        Me.dtpTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime.Location = New System.Drawing.Point(0, 0)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(100, 22)
        Me.dtpTime.TabIndex = 0
        Me.dtpTime.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'ucTimePickerNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtpTime)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucTimePickerNew"
        Me.Size = New System.Drawing.Size(100, 22)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker

End Class
