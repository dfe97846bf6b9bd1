''' <summary>
''' ChangeIcon's windows, shown as RunCommand shows them (without blocking) and driven through their
''' controls. A timer closes any modal message (msgInvalidPath, msgError) so none can hang a test.
''' </summary>
Public Class ChangeIconWindowsTests
    Implements IDisposable
    ''' <summary>
    ''' The folder the windows apply icons to, unique per test through a fresh GUID.
    ''' </summary>
    Private ReadOnly _Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "ChangeIconWindowsTests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Input files live in a sibling folder, so the target folder holds only what the windows write
    ''' into it.
    ''' </summary>
    Private ReadOnly _Input As String = _Folder & "-in"
    ''' <summary>
    ''' A modal message runs its own message loop, which keeps this Windows Forms timer ticking;
    ''' each 300 ms tick closes such messages and hands control back to the test.
    ''' </summary>
    Private ReadOnly _Closer As New Timer With {.Interval = 300}
    ''' <summary>
    ''' Every form a test shows is kept here so Dispose can dispose it, including forms the test
    ''' leaves open.
    ''' </summary>
    Private ReadOnly _Forms As New List(Of Form)

    Public Sub New()
        IO.Directory.CreateDirectory(_Folder)
        IO.Directory.CreateDirectory(_Input)
        AddHandler _Closer.Tick, Sub()
                                     ' Only modal forms are closed, so the non-modal windows under
                                     ' test stay open for the asserts; ToArray copies first
                                     ' because closing changes OpenForms.
                                     For Each _form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToArray()
                                         _form.Close()
                                     Next
                                 End Sub
        _Closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Closer.Dispose()
        ' Forms already disposed by Apply are in the list too; calling Dispose on them again does
        ' nothing.
        _Forms.ForEach(Sub(f) f.Dispose())
        ' Deletes rows 900101 and 900102 (@Row and @Row + 1) whether or not the test added them;
        ' @Icon goes unused here.
        RunSql("delete from IconsTable where RowNumber between @Row and @Row + 1", 900101, Nothing)
        IO.Directory.Delete(_Folder, True)
        IO.Directory.Delete(_Input, True)
    End Sub

    ''' <summary>
    ''' Show, not ShowDialog, keeps the test running as RunCommand does, and DoEvents lets Load and
    ''' the first paint finish before the test touches controls.
    ''' </summary>
    Private Function Shown(Of T As Form)(ByVal _form As T) As T
        _Forms.Add(_form)
        _form.Show()
        Application.DoEvents()
        Return _form
    End Function

    Private Function Library(ByVal _Style As ChangeIcon.frmLibrary.WindowStyle) As ChangeIcon.frmLibrary
        ' The object initializer sets SelectedPath and Style before Shown calls Show, so they are
        ' already set when the form loads.
        Return Shown(New ChangeIcon.frmLibrary With {.SelectedPath = _Folder, .Style = _Style})
    End Function

    ''' <summary>
    ''' A file in the input folder: a red 40x20 PNG, the .ico of a blank picture, or text.
    ''' </summary>
    Private Function Input(ByVal _Name As String) As String
        Dim _path As String = IO.Path.Combine(_Input, _Name)
        Using _bitmap As New Bitmap(40, 20)
            ' Every name gets the red bitmap, but only .png and .ico names write it; a .txt name
            ' writes text instead.
            Graphics.FromImage(_bitmap).Clear(Color.Red)
            If _Name.EndsWith(".png") Then _bitmap.Save(_path, Imaging.ImageFormat.Png)
            If _Name.EndsWith(".ico") Then IO.File.WriteAllBytes(_path, TelmeTo.Imaging.ToIconBytes(_bitmap))
            If _Name.EndsWith(".txt") Then IO.File.WriteAllText(_path, "not a picture")
        End Using
        Return _path
    End Function

    ''' <summary>
    ''' The bytes of the .ico that the folder's desktop.ini names; Nothing without desktop.ini.
    ''' </summary>
    Private Function AppliedIcon() As Byte()
        ' Returning Nothing lets tests assert that nothing was applied, where the other
        ' AppliedIcon would throw.
        If Not IO.File.Exists(IO.Path.Combine(_Folder, "desktop.ini")) Then Return Nothing
        Dim _line As String = IO.File.ReadAllLines(IO.Path.Combine(_Folder, "desktop.ini")).First(Function(l) l.StartsWith("FileFolderShellIcon="))
        Return IO.File.ReadAllBytes(IO.Path.Combine(_Folder, _line.Substring(_line.IndexOf("=") + 1)))
    End Function

    ''' <summary>
    ''' Runs a SQL text with the parameters @Row and @Icon against the icon database.
    ''' </summary>
    Private Sub RunSql(ByVal _Sql As String, ByVal _Row As Integer, ByVal _Icon As Byte())
        Using _cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & TelmeTo.mduCodes.Settings.IconPath & TelmeTo.mduCodes.Settings.DBName)
            _cn.Open()
            Dim _cmd As New System.Data.SQLite.SQLiteCommand(_Sql, _cn)
            _cmd.Parameters.AddWithValue("@Row", _Row)
            _cmd.Parameters.AddWithValue("@Icon", _Icon)
            _cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Puts a row holding a valid icon into the icon database (Dispose takes it away); returns
    ''' its bytes.
    ''' </summary>
    Private Function AddRow(ByVal _Row As Integer) As Byte()
        ' The row gets a real .ico made by Input, so the windows can decode it.
        Dim _icon As Byte() = IO.File.ReadAllBytes(Input("row.ico"))
        ' "insert or replace" keeps a row left over from an earlier failed run from breaking the
        ' insert on its key.
        RunSql("insert or replace into IconsTable (RowNumber, Icon) values (@Row, @Icon)", _Row, _icon)
        Return _icon
    End Function

    Private Sub Choose(ByVal _List As ListView, ByVal _Text As String)
        ' First throws when no item has that text, so a row missing from the list fails the test
        ' here.
        _List.Items.Cast(Of ListViewItem).First(Function(i) i.Text = _Text).Selected = True
    End Sub

    <Fact>
    Public Sub Library_DataBase_AppliesTheChosenRow()
        Dim _icon As Byte() = AddRow(900101)
        Dim _frm As ChangeIcon.frmLibrary = Library(ChangeIcon.frmLibrary.WindowStyle.DataBase)
        Choose(_frm.lvIcons, "900101")
        _frm.btnApply.PerformClick()
        Assert.Equal(_icon, AppliedIcon())
        ' Applying must close and dispose the window.
        Assert.True(_frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub Library_NothingChosen_ApplyDoesNothing()
        ' For each of these three styles, Apply with nothing chosen must leave the window open.
        For Each _style In {ChangeIcon.frmLibrary.WindowStyle.DataBase, ChangeIcon.frmLibrary.WindowStyle.FromCustom, ChangeIcon.frmLibrary.WindowStyle.Advanced}
            Dim _frm As ChangeIcon.frmLibrary = Library(_style)
            _frm.btnApply.PerformClick()
            Assert.False(_frm.IsDisposed)
        Next
        ' No desktop.ini may have been written by any of the three.
        Assert.Null(AppliedIcon())
    End Sub

    <Fact>
    Public Sub Library_WindowsIcons_ListsTheStandInAndAppliesACopy()
        Dim _frm As ChangeIcon.frmLibrary = Library(ChangeIcon.frmLibrary.WindowStyle.WindowsIcons)
        ' Exactly these three entries, sorted before comparing, so their order in the list does
        ' not matter.
        Assert.Equal({"Computer", "Drive", "Folder"}, _frm.lvIcons.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(t) t))
        Choose(_frm.lvIcons, "Folder")
        _frm.btnApply.PerformClick()
        ' The applied file must equal WindowsIcons\Folder.ico beside the tests byte for byte, a
        ' copy in the target folder.
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsIcons", "Folder.ico")), AppliedIcon())
    End Sub

    <Fact>
    Public Sub Library_WindowsIcons_EmptySettingListsNothing()
        ' The setting is emptied for this test and set back in Finally to "WindowsIcons", the
        ' folder the test above reads.
        ChangeIcon.My.MySettings.Default("WindowsIconsFolder") = ""
        Try
            Assert.Empty(Library(ChangeIcon.frmLibrary.WindowStyle.WindowsIcons).lvIcons.Items)
        Finally
            ChangeIcon.My.MySettings.Default("WindowsIconsFolder") = "WindowsIcons"
        End Try
    End Sub

    <Fact>
    Public Sub Library_FromCustom_AppliesACopyOfTheChosenIcon()
        Dim _file As String = Input("custom.ico")
        Dim _frm As ChangeIcon.frmLibrary = Library(ChangeIcon.frmLibrary.WindowStyle.FromCustom)
        ' ChooseFile takes the path directly, so no open-file dialog appears.
        _frm.ChooseFile(_file)
        _frm.btnApply.PerformClick()
        Assert.Equal(IO.File.ReadAllBytes(_file), AppliedIcon())
    End Sub

    <Fact>
    Public Sub Library_Basic_MakesThePictureAnIcon()
        Dim _frm As ChangeIcon.frmLibrary = Library(ChangeIcon.frmLibrary.WindowStyle.Basic)
        _frm.ChooseFile(Input("picture.png"))
        _frm.btnApply.PerformClick()
        ' The 40x20 PNG must come back as an icon 256 pixels wide whose centre pixel at 128,128 is
        ' red.
        Dim _applied As Bitmap = TelmeTo.Utils.ImageFromData(AppliedIcon())
        Assert.Equal(256, _applied.Width)
        Assert.Equal(Color.Red.ToArgb(), _applied.GetPixel(128, 128).ToArgb())
    End Sub

    <Fact>
    Public Sub Library_FileThatIsNoIconOrPicture_IsNotChosen()
        ' Each style gets a file it must refuse: a PNG for FromCustom and text for Basic; in both,
        ' Apply must keep the window open.
        For Each _case In {Tuple.Create(ChangeIcon.frmLibrary.WindowStyle.FromCustom, "picture.png"), Tuple.Create(ChangeIcon.frmLibrary.WindowStyle.Basic, "text.txt")}
            Dim _frm As ChangeIcon.frmLibrary = Library(_case.Item1)
            _frm.ChooseFile(Input(_case.Item2))
            _frm.btnApply.PerformClick()
            Assert.False(_frm.IsDisposed)
        Next
        Assert.Null(AppliedIcon())
    End Sub

    <Fact>
    Public Sub Library_Advanced_AppliesTheMakersIcon()
        Dim _frm As ChangeIcon.frmLibrary = Library(ChangeIcon.frmLibrary.WindowStyle.Advanced)
        ' The maker is driven through its own controls; SelectedIcon is read before Apply, and
        ' Apply must write exactly those bytes.
        _frm.ucAdvanced.chkImage.Checked = True
        _frm.ucAdvanced.txtImagePath.Text = Input("picture.png")
        Dim _icon As Byte() = _frm.ucAdvanced.SelectedIcon
        Assert.NotNull(_icon)
        _frm.btnApply.PerformClick()
        Assert.Equal(_icon, AppliedIcon())
    End Sub

    <Fact>
    Public Sub QuickChange_AppliesTheClickedRow()
        Dim _icon As Byte() = AddRow(900102)
        Dim _frm As ChangeIcon.frmQuickChange = Shown(New ChangeIcon.frmQuickChange With {.SelectedPath = _Folder})
        Choose(_frm.lvIcons, "900102")
        ' OnItemActivate is protected, so it is called by reflection to raise the ItemActivate
        ' event frmQuickChange responds to.
        GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(_frm.lvIcons, {EventArgs.Empty})
        Assert.Equal(_icon, AppliedIcon())
        Assert.True(_frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub Settings_OkSavesWhatTelmeToReads()
        ' Both settings are saved first and restored in Finally, because btnOK writes them to the
        ' shared Settings.ini.
        Dim _language As String = TelmeTo.mduCodes.Settings.Language, _temp As String = TelmeTo.mduCodes.Settings.TempDirectory
        Try
            Dim _frm As ChangeIcon.frmSettings = Shown(New ChangeIcon.frmSettings)
            _frm.cbLanguage.SelectedItem = "فارسی"
            _frm.txtTempDirectory.Text = _Folder
            _frm.btnOK.PerformClick()
            ' Settings.ini beside the program is read back with TelmeTo's SettingsFile, so the
            ' check covers the written file and not values held in memory.
            Dim _read As New TelmeTo.mduCodes.SettingsFile(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings.ini"))
            Assert.Equal("فارسی", _read.Language)
            Assert.Equal(_Folder, _read.TempDirectory)
        Finally
            TelmeTo.mduCodes.Settings.Language = _language
            TelmeTo.mduCodes.Settings.TempDirectory = _temp
        End Try
    End Sub

    <Fact>
    Public Sub Background_WrittenIntoDesktopIniKeepingItsOtherSections()
        Const _View As String = "[{BE098140-A513-11D0-A3A4-00C04FD706EC}]"
        ' desktop.ini starts with an icon line and a second section holding an old IconArea_Image
        ' line.
        IO.File.WriteAllLines(IO.Path.Combine(_Folder, "desktop.ini"), {"[.ShellClassInfo]", "FileFolderShellIcon=1-2.ico", _View, "IconArea_Image=old.png"})
        ' The form is built but never shown; ChangeBackground is called directly.
        Dim _frm As New ChangeIcon.frmChangebackground With {.SelectedPath = _Folder}
        _frm.ChangeBackground(Input("picture.png"))
        Dim _ini As String() = IO.File.ReadAllLines(IO.Path.Combine(_Folder, "desktop.ini"))
        Assert.Contains("FileFolderShellIcon=1-2.ico", _ini)
        ' The second section's header must appear exactly once: the section is rewritten in place,
        ' not added again.
        Assert.Equal({_View}, _ini.Where(Function(l) l = _View))
        ' IconArea_Image must be replaced, not duplicated, and name the picture by file name only.
        Assert.Equal({"IconArea_Image=picture.png"}, _ini.Where(Function(l) l.StartsWith("IconArea_Image=")))
        ' The picture must have been copied into the target folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(_Folder, "picture.png")))
    End Sub
End Class
