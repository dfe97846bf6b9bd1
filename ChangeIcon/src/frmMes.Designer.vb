<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMes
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.msgInvalidPath = New TelvaLin.Message.Message()
        Me.msgError = New TelvaLin.Message.Message()
        '
        'msgInvalidPath
        '
        Me.msgInvalidPath.Buttons = System.Windows.Forms.MessageBoxButtons.OK
        Me.msgInvalidPath.Caption = "Invalid folder"
        Me.msgInvalidPath.FormLocation = New System.Drawing.Point(0, 0)
        Me.msgInvalidPath.ParentForm = Nothing
        Me.msgInvalidPath.Text = "This folder does not exist. Choose a folder that exists and try again."
        Me.msgInvalidPath.WinLocation = System.Windows.Forms.FormStartPosition.CenterScreen
        '
        'msgError
        '
        Me.msgError.Buttons = System.Windows.Forms.MessageBoxButtons.OK
        Me.msgError.Caption = "Error"
        Me.msgError.FormLocation = New System.Drawing.Point(0, 0)
        Me.msgError.ParentForm = Nothing
        Me.msgError.Text = "The folder icon could not be changed. Make sure you have permission to change this folder and try again."
        Me.msgError.WinLocation = System.Windows.Forms.FormStartPosition.CenterScreen
        '
        'frmMes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Name = "frmMes"
        Me.Text = "frmMes"
    End Sub

    Friend WithEvents msgInvalidPath As TelvaLin.Message.Message
    Friend WithEvents msgError As TelvaLin.Message.Message
End Class
