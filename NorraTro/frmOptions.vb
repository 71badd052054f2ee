' Declares the form's controls as WithEvents fields, keeps two private state fields, and disposes
' the components container before the base form disposes itself.
Imports System.Management
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rbnCleverSign As System.Windows.Forms.RadioButton
    Friend WithEvents tpCleverSign As System.Windows.Forms.TabPage
    Friend WithEvents pctCleverSign As System.Windows.Forms.PictureBox
    Friend WithEvents pctCleverSignLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectMediaFolder As System.Windows.Forms.Button
    Friend WithEvents lblMediaFolder As System.Windows.Forms.Label
    Friend WithEvents chkUnique_Media_Path As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSupportPhone As System.Windows.Forms.TextBox

   ''' <summary>
   ''' Byte holds only 0 to 255 and starts at 0 until assigned.
   ''' </summary>
   Private InterfaceLanguage As Byte

   ''' <summary>
   ''' A class-level Dim is Private and starts as Nothing.
   ''' </summary>
   Dim LastMessage As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form still disposes even if components.Dispose throws.
        Try
            ' Managed components are released only on an explicit Dispose, and only if the
            ' container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
