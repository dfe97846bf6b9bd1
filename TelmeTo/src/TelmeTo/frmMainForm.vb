Namespace TelmeTo
''' <summary>
''' The main window: the folder browser and the chosen folder; removing or changing its icon is
''' handed on to ChangeIcon.exe beside this program.
''' </summary>
Public Class frmMainForm
    Inherits Form

    Friend WithEvents ucBrowser As New UC_Browser
    Friend WithEvents lblPath As New Label
    Friend WithEvents btnChangeIcon As New Button

    Sub New()
        Text = "TelmeTo"
        Icon = AppResources.Resources.Icon
        ClientSize = New System.Drawing.Size(320, 520)
        ucBrowser.Dock = DockStyle.Fill
        lblPath.Dock = DockStyle.Bottom
        btnChangeIcon.Dock = DockStyle.Bottom
        btnChangeIcon.Text = "Change icon..."
        Controls.AddRange({ucBrowser, lblPath, btnChangeIcon})
    End Sub

    Private Sub ucBrowser_SelectedPathChanged(NewPath As String) Handles ucBrowser.SelectedPathChanged
        lblPath.Text = NewPath
    End Sub

    Private Sub ucBrowser_RemoveIcon() Handles ucBrowser.RemoveIcon
        StartChangeIcon(mduCodes.IconSourceType.RemoveIcon)
    End Sub

    Private Sub btnChangeIcon_Click(sender As Object, e As EventArgs) Handles btnChangeIcon.Click
        StartChangeIcon(mduCodes.IconSourceType.FromDB)
    End Sub

    ''' <summary>
    ''' Starts ChangeIcon.exe with one argument "folder|type|code" for the chosen folder.
    ''' </summary>
    Private Sub StartChangeIcon(ByVal _Type As mduCodes.IconSourceType)
        If ucBrowser.SelectedPath = "" Then Exit Sub
        Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "ChangeIcon.exe"), """" & ucBrowser.SelectedPath & "|" & CInt(_Type) & "|""")
    End Sub

End Class
End Namespace
