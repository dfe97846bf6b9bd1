Namespace TelmeTo
''' <summary>
''' The desktop and the drives with their folders; subfolders are read when a node opens.
''' </summary>
Public Class UC_TreeView
    Inherits UserControl

    Public Property CurrentPath As String = "" 'Current Path

    ''' <summary>
    ''' Event SelectedPathChanged
    ''' </summary>
    Public Event SelectedPathChanged(NewPath As String)
    ''' <summary>
    ''' Event RemoveIcon
    ''' </summary>
    Public Event RemoveIcon()

    Friend WithEvents tvFolders As New TreeView
    Friend WithEvents mnuRemoveIcon As New ToolStripMenuItem("Remove icon")

    Sub New()
        Dim _Images As New ImageList
        _Images.Images.Add(AppResources.Resources.Desktop_16px)
        _Images.Images.Add(AppResources.Resources.Workstation_16px)
        _Images.Images.Add(AppResources.Resources.SSD_16px)
        _Images.Images.Add(AppResources.Resources.Folder_16px)
        tvFolders.ImageList = _Images
        tvFolders.Dock = DockStyle.Fill
        tvFolders.ContextMenuStrip = New ContextMenuStrip
        tvFolders.ContextMenuStrip.Items.Add(mnuRemoveIcon)
        Controls.Add(tvFolders)
        AddFolder(tvFolders.Nodes, Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "Desktop", 0)
        Dim _Computer As TreeNode = tvFolders.Nodes.Add(Environment.MachineName, Environment.MachineName, 1, 1)
        For Each _Drive As IO.DriveInfo In IO.DriveInfo.GetDrives()
            AddFolder(_Computer.Nodes, _Drive.Name, _Drive.Name, 2)
        Next
        _Computer.Expand()
    End Sub

    ''' <summary>
    ''' Adds a folder node with a placeholder child, so it can be opened.
    ''' </summary>
    Private Sub AddFolder(ByVal _Nodes As TreeNodeCollection, ByVal _Path As String, ByVal _Text As String, ByVal _Image As Integer)
        Dim _Node As TreeNode = _Nodes.Add(_Path, _Text, _Image, _Image)
        _Node.Tag = _Path
        _Node.Nodes.Add("")
    End Sub

    ''' <summary>
    ''' Reads the subfolders of an opened node; a folder that can't be read stays empty.
    ''' </summary>
    Private Sub tvFolders_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles tvFolders.BeforeExpand
        If e.Node.Tag Is Nothing OrElse e.Node.Nodes.Count <> 1 OrElse e.Node.Nodes(0).Text <> "" Then Exit Sub
        e.Node.Nodes.Clear()
        Try
            For Each _Folder As String In IO.Directory.GetDirectories(CStr(e.Node.Tag))
                AddFolder(e.Node.Nodes, _Folder, IO.Path.GetFileName(_Folder), 3)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tvFolders_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvFolders.AfterSelect
        If e.Node.Tag Is Nothing Then Exit Sub
        CurrentPath = CStr(e.Node.Tag)
        RaiseEvent SelectedPathChanged(CurrentPath)
    End Sub

    ''' <summary>
    ''' A right click selects the node, so the context menu acts on it.
    ''' </summary>
    Private Sub tvFolders_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvFolders.NodeMouseClick
        tvFolders.SelectedNode = e.Node
    End Sub

    Private Sub mnuRemoveIcon_Click(sender As Object, e As EventArgs) Handles mnuRemoveIcon.Click
        If tvFolders.SelectedNode IsNot Nothing AndAlso tvFolders.SelectedNode.Tag IsNot Nothing Then RaiseEvent RemoveIcon()
    End Sub

End Class
End Namespace
