<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOneDay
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
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.c1 = New System.Windows.Forms.Label
        Me.c0 = New System.Windows.Forms.Label
        Me.r1 = New System.Windows.Forms.Label
        Me.r0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'c1
        '
        Me.c1.BackColor = System.Drawing.Color.Blue
        Me.c1.Dock = System.Windows.Forms.DockStyle.Right
        Me.c1.Location = New System.Drawing.Point(371, 1)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(1, 200)
        Me.c1.TabIndex = 15
        Me.c1.Visible = False
        '
        'c0
        '
        Me.c0.BackColor = System.Drawing.Color.Blue
        Me.c0.Dock = System.Windows.Forms.DockStyle.Left
        Me.c0.Location = New System.Drawing.Point(0, 1)
        Me.c0.Name = "c0"
        Me.c0.Size = New System.Drawing.Size(1, 200)
        Me.c0.TabIndex = 14
        Me.c0.Visible = False
        '
        'r1
        '
        Me.r1.BackColor = System.Drawing.Color.Blue
        Me.r1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.r1.Location = New System.Drawing.Point(0, 201)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(372, 1)
        Me.r1.TabIndex = 13
        Me.r1.Visible = False
        '
        'r0
        '
        Me.r0.BackColor = System.Drawing.Color.Blue
        Me.r0.Dock = System.Windows.Forms.DockStyle.Top
        Me.r0.Location = New System.Drawing.Point(0, 0)
        Me.r0.Name = "r0"
        Me.r0.Size = New System.Drawing.Size(372, 1)
        Me.r0.TabIndex = 12
        Me.r0.Visible = False
        '
        'ucOneDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CausesValidation = False
        Me.Controls.Add(Me.c1)
        Me.Controls.Add(Me.c0)
        Me.Controls.Add(Me.r1)
        Me.Controls.Add(Me.r0)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Name = "ucOneDay"
        Me.Size = New System.Drawing.Size(372, 202)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents c1 As System.Windows.Forms.Label
    Friend WithEvents c0 As System.Windows.Forms.Label
    Friend WithEvents r1 As System.Windows.Forms.Label
    Friend WithEvents r0 As System.Windows.Forms.Label

End Class
