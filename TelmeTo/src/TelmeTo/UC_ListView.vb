Namespace TelmeTo
''' <summary>
''' The folders of CurrentPath ("" lists the drives); a double click enters a folder, ".." goes back up.
''' </summary>
Public Class UC_ListView
    Inherits UserControl

    Private _CurrentPath As String = ""

    ''' <summary>
    ''' Event SelectedPathChanged
    ''' </summary>
    Public Event SelectedPathChanged(NewPath As String)
    ''' <summary>
    ''' Event RemoveIcon
    ''' </summary>
    Public Event RemoveIcon()

    ''' <summary>
    ''' Each item's Tag holds the full path it opens; the ".." item holds the parent path, or "" to
    ''' go back to the drive list.
    ''' </summary>
    Friend WithEvents lvFolders As New ListView
    Friend WithEvents mnuRemoveIcon As New ToolStripMenuItem("Remove icon")

    Sub New()
        lvFolders.SmallImageList = New ImageList
        lvFolders.SmallImageList.Images.Add(AppResources.Resources.Folder_16px)
        lvFolders.View = View.List
        lvFolders.MultiSelect = False
        lvFolders.Dock = DockStyle.Fill
        lvFolders.ContextMenuStrip = New ContextMenuStrip
        lvFolders.ContextMenuStrip.Items.Add(mnuRemoveIcon)
        Controls.Add(lvFolders)
    End Sub

    ''' <summary>
    ''' The listed folder; setting it lists its folders; a folder that can't be read is not entered.
    ''' </summary>
    Public Property CurrentPath As String
        Get
            Return _CurrentPath
        End Get
        Set(value As String)
            Dim _Folders As String()
            Try
                ' The folders are read before anything else changes, so a path that is missing or
                ' can't be read throws here and leaves the old path and list untouched.
                _Folders = If(value = "", IO.DriveInfo.GetDrives().Select(Function(d) d.Name).ToArray(), IO.Directory.GetDirectories(value))
            Catch ex As Exception
                Exit Property
            End Try
            _CurrentPath = value
            lvFolders.Items.Clear()
            If value <> "" Then
                ' GetParent returns Nothing for a drive root such as C:\, so ".." there leads to
                ' the drive list.
                Dim _Parent As IO.DirectoryInfo = IO.Directory.GetParent(value)
                lvFolders.Items.Add(New ListViewItem("..", 0) With {.Tag = If(_Parent Is Nothing, "", _Parent.FullName)})
            End If
            For Each _Folder As String In _Folders
                ' Drives are shown by their full name (C:\), other folders by their last path part
                ' only.
                lvFolders.Items.Add(New ListViewItem(If(value = "", _Folder, IO.Path.GetFileName(_Folder)), 0) With {.Tag = _Folder})
            Next
        End Set
    End Property

    Private Sub lvFolders_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvFolders.SelectedIndexChanged
        ' The ".." item does not count as a selection, and the cleared selection that comes before
        ' a new one raises nothing.
        If lvFolders.SelectedItems.Count = 0 OrElse lvFolders.SelectedItems(0).Text = ".." Then Exit Sub
        RaiseEvent SelectedPathChanged(CStr(lvFolders.SelectedItems(0).Tag))
    End Sub

    Private Sub lvFolders_DoubleClick(sender As Object, e As EventArgs) Handles lvFolders.DoubleClick
        If lvFolders.SelectedItems.Count = 0 Then Exit Sub
        ' Unlike a single click, this also follows "..", which is how the list moves up a level.
        CurrentPath = CStr(lvFolders.SelectedItems(0).Tag)
    End Sub

    Private Sub mnuRemoveIcon_Click(sender As Object, e As EventArgs) Handles mnuRemoveIcon.Click
        ' The event carries no path, and it is raised only when exactly one real folder is
        ' selected.
        If lvFolders.SelectedItems.Count = 1 AndAlso lvFolders.SelectedItems(0).Text <> ".." Then RaiseEvent RemoveIcon()
    End Sub

End Class
End Namespace
