''' <summary>
''' The folder background window for one folder: the chosen picture becomes the background of
''' the folder's view.
''' </summary>
Public Class frmChangebackground
    Inherits System.Windows.Forms.Form

    Public Property SelectedPath As String

    Friend WithEvents btnChoose As New Button With {.Text = "Choose picture...", .Dock = DockStyle.Fill}

    Private Sub frmChangebackground_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = "Folder background - " & SelectedPath
        Size = New Size(360, 100)
        Controls.Add(btnChoose)
    End Sub

    Private Sub btnChoose_Click(sender As Object, e As EventArgs) Handles btnChoose.Click
        Using _Dialog As New OpenFileDialog With {.Filter = "Pictures|*.png;*.jpg;*.jpeg;*.bmp;*.gif"}
            If _Dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            ChangeBackground(_Dialog.FileName)
        End Using
        Close()
    End Sub

    ''' <summary>
    ''' Copies the picture into SelectedPath and names it in the folder's desktop.ini the way
    ''' Windows reads a folder background: [ExtShellFolderViews] and the
    ''' {BE098140-A513-11D0-A3A4-00C04FD706EC} section, which replace earlier ones; the file's
    ''' other sections stay. The folder is made ReadOnly, since only then is desktop.ini read. A
    ''' folder that does not exist shows msgInvalidPath, as Change does.
    ''' </summary>
    Public Sub ChangeBackground(ByVal _Picture As String)
        Const _View As String = "{BE098140-A513-11D0-A3A4-00C04FD706EC}"
        If Not IO.Directory.Exists(SelectedPath) Then frmMes.msgInvalidPath.Show() : Exit Sub
        Dim _Ini As String = IO.Path.Combine(SelectedPath, "desktop.ini")
        Dim _Lines As New List(Of String)
        Dim _Keep As Boolean = True
        If IO.File.Exists(_Ini) Then
            IO.File.SetAttributes(_Ini, IO.FileAttributes.Normal)
            For Each _Line As String In IO.File.ReadAllLines(_Ini)
                If _Line.StartsWith("[") Then _Keep = Not (_Line.Trim = "[ExtShellFolderViews]" OrElse _Line.Trim = "[" & _View & "]")
                If _Keep Then _Lines.Add(_Line)
            Next
        End If
        IO.File.Copy(_Picture, IO.Path.Combine(SelectedPath, IO.Path.GetFileName(_Picture)), True)
        _Lines.AddRange({"[ExtShellFolderViews]", "Default=" & _View, _View & "=" & _View, "", "[" & _View & "]", "Attributes=1",
            "IconArea_Image=" & IO.Path.GetFileName(_Picture), "IconArea_Text=0x00000000", ""})
        IO.File.WriteAllLines(_Ini, _Lines)
        IO.File.SetAttributes(_Ini, IO.FileAttributes.Hidden Or IO.FileAttributes.System)
        Dim di As New IO.DirectoryInfo(SelectedPath)
        di.Attributes = di.Attributes Or IO.FileAttributes.ReadOnly
    End Sub
End Class
