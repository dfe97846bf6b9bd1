''' <summary>
''' The quick icon change window for one folder: the database's icons, one click applies one.
''' </summary>
Public Class frmQuickChange
    Inherits System.Windows.Forms.Form

    Public Property SelectedPath As String

    Friend WithEvents lvIcons As New ListView With {.Dock = DockStyle.Fill, .MultiSelect = False, .Activation = ItemActivation.OneClick}

    Private Sub frmQuickChange_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = "Quick change - " & SelectedPath
        Controls.Add(lvIcons)
        frmLibrary.FillFromDataBase(lvIcons)
    End Sub

    ''' <summary>
    ''' The clicked icon's row is applied to SelectedPath, and the window closes.
    ''' </summary>
    Private Sub lvIcons_ItemActivate(sender As Object, e As EventArgs) Handles lvIcons.ItemActivate
        Change(SelectedPath, CInt(lvIcons.SelectedItems(0).Tag))
        Close()
    End Sub
End Class
