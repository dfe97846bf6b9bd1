''' <summary>
''' TelmeTo: the folder browser with its two views, CheckDir and the shared settings.
''' </summary>
Public Class TelmeToTests

    ''' <summary>
    ''' A folder under a drive, read when the drive's node opens, chosen in the tree.
    ''' </summary>
    <Fact>
    Public Sub TreeViewPathReachesBrowser()
        ' The browser is disposed at the end of the Using block. SelectedPathChanged passes the
        ' new path, and the handler keeps the last value so it can be compared with SelectedPath.
        Using _Browser As New TelmeTo.UC_Browser
            Dim _Raised As String = Nothing
            AddHandler _Browser.SelectedPathChanged, Sub(p) _Raised = p
            ' The test treats the first child of the second root node as a drive, and expects its
            ' Tag to hold the drive's path as a string.
            Dim _Drive As TreeNode = _Browser.ucTreeView.tvFolders.Nodes(1).Nodes(0)
            _Drive.Expand()
            ' Selecting the first child should set SelectedPath to the drive's Tag joined with the
            ' child's text. For example, a Tag of C:\ and a child named Data give C:\Data.
            _Browser.ucTreeView.tvFolders.SelectedNode = _Drive.Nodes(0)
            Assert.Equal(IO.Path.Combine(CStr(_Drive.Tag), _Drive.Nodes(0).Text), _Browser.SelectedPath)
            Assert.Equal(_Browser.SelectedPath, _Raised)
        End Using
    End Sub

    ''' <summary>
    ''' The test builds a folder called Sub inside TelmeToList under the temp folder, opens the list
    ''' view on TelmeToList, and expects selecting the second item to report Sub's full path.
    ''' </summary>
    <Fact>
    Public Sub ListViewPathReachesBrowser()
        ' CreateDirectory makes any missing parent folders and leaves existing ones alone.
        ' FullName gives the absolute path that SelectedPath is compared against.
        Dim _Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "TelmeToList", "Sub")).FullName
        Using _Browser As New TelmeTo.UC_Browser
            ' This forces the control's handle to exist, so selecting a list item raises the list
            ' view's selection events.
            _Browser.CreateControl()
            Dim _Raised As String = Nothing
            AddHandler _Browser.SelectedPathChanged, Sub(p) _Raised = p
            _Browser.ucListView.CurrentPath = IO.Path.GetDirectoryName(_Folder)
            _Browser.ucListView.lvFolders.Items(1).Selected = True
            Assert.Equal(_Folder, _Browser.SelectedPath)
            Assert.Equal(_Folder, _Raised)
        End Using
    End Sub

    ''' <summary>
    ''' A folder that can't be read is not entered: the list stays where it was.
    ''' </summary>
    <Fact>
    Public Sub ListViewSkipsUnreadableFolder()
        Using _Browser As New TelmeTo.UC_Browser
            _Browser.ucListView.CurrentPath = IO.Path.GetTempPath()
            Dim _Count As Integer = _Browser.ucListView.lvFolders.Items.Count
            ' The test never creates TelmeToMissing, so listing it fails. The view must then keep
            ' both its previous path and its previous items.
            _Browser.ucListView.CurrentPath = IO.Path.Combine(IO.Path.GetTempPath(), "TelmeToMissing")
            ' GetTempPath ends with a separator, so this checks that the path stays exactly as it
            ' was set, not just that it is equivalent.
            Assert.Equal(IO.Path.GetTempPath(), _Browser.ucListView.CurrentPath)
            Assert.Equal(_Count, _Browser.ucListView.lvFolders.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Each view's Remove Icon menu item must be forwarded to the browser's RemoveIcon event. One
    ''' click in the tree and one in the list should give a count of 2.
    ''' </summary>
    <Fact>
    Public Sub RemoveIconFromEachViewReachesBrowser()
        Using _Browser As New TelmeTo.UC_Browser
            _Browser.CreateControl()
            Dim _Count As Integer = 0
            AddHandler _Browser.RemoveIcon, Sub() _Count += 1
            Dim _Tree As TreeView = _Browser.ucTreeView.tvFolders
            _Tree.SelectedNode = _Tree.Nodes(1).Nodes(0)
            _Browser.ucTreeView.mnuRemoveIcon.PerformClick()
            ' This makes sure the temp folder has at least this subfolder, so the list shows an
            ' item at index 1.
            IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "TelmeToList"))
            _Browser.ucListView.CurrentPath = IO.Path.GetTempPath()
            _Browser.ucListView.lvFolders.Items(1).Selected = True
            _Browser.ucListView.mnuRemoveIcon.PerformClick()
            Assert.Equal(2, _Count)
        End Using
    End Sub

    <Fact>
    Public Sub RadioOptionSwapsViews()
        ' The browser is hosted in a shown form because a control reports Visible as False while
        ' its parent is not on screen.
        Using _Form As New Form
            Dim _Browser As New TelmeTo.UC_Browser With {.Dock = DockStyle.Fill}
            _Form.Controls.Add(_Browser)
            _Form.Show()
            _Browser.chkListView.Checked = True
            Assert.True(_Browser.ucListView.Visible)
            Assert.False(_Browser.ucTreeView.Visible)
            _Browser.chkTreeView.Checked = True
            Assert.True(_Browser.ucTreeView.Visible)
            Assert.False(_Browser.ucListView.Visible)
            ' After the tree view is chosen, this layout item must also be hidden with Never.
            Assert.Equal(DevExpress.XtraLayout.Utils.LayoutVisibility.Never, _Browser.LayoutControlItem3.Visibility)
        End Using
    End Sub

    ''' <summary>
    ''' Persian turns the browser right-to-left; English leaves it.
    ''' </summary>
    <Fact>
    Public Sub CheckDirFollowsLanguage()
        ' Settings is shared by every browser, so the test saves the language and restores it in
        ' Finally, even if an assertion fails.
        Dim _Language As String = TelmeTo.mduCodes.Settings.Language
        Try
            TelmeTo.mduCodes.Settings.Language = "فارسی"
            ' RightToLeft is checked on a new browser each time, so it must be set from the
            ' language when the browser is built.
            Using _Browser As New TelmeTo.UC_Browser
                Assert.Equal(RightToLeft.Yes, _Browser.RightToLeft)
            End Using
            TelmeTo.mduCodes.Settings.Language = "English"
            Using _Browser As New TelmeTo.UC_Browser
                Assert.Equal(RightToLeft.No, _Browser.RightToLeft)
            End Using
        Finally
            TelmeTo.mduCodes.Settings.Language = _Language
        End Try
    End Sub

    ''' <summary>
    ''' Defaults on a new machine, then a value and the change count read back from the file.
    ''' </summary>
    <Fact>
    Public Sub SettingsSurviveReload()
        ' GetTempFileName creates an empty file, and deleting it leaves a unique path with no file
        ' behind it. This is how the test stands in for a new machine.
        Dim _File As String = IO.Path.GetTempFileName()
        IO.File.Delete(_File)
        Dim _Settings As New TelmeTo.mduCodes.SettingsFile(_File)
        Assert.Equal("English", _Settings.Language)
        Assert.EndsWith(IO.Path.DirectorySeparatorChar, _Settings.IconPath)
        _Settings.Language = "فارسی"
        ' After two calls the reloaded instance reads 2. So the language and each count change
        ' must be written to the file without any explicit save.
        _Settings.CountChange()
        _Settings.CountChange()
        Dim _Reloaded As New TelmeTo.mduCodes.SettingsFile(_File)
        Assert.Equal("فارسی", _Reloaded.Language)
        Assert.Equal(2, _Reloaded.ChangeCount)
        IO.File.Delete(_File)
    End Sub

End Class
