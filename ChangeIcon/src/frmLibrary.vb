''' <summary>
''' The icon library window for one folder, in the style RunCommand asks for. The user picks or makes an
''' icon and Apply hands it to Change for SelectedPath.
''' </summary>
Public Class frmLibrary
    Inherits System.Windows.Forms.Form

    Public Enum WindowStyle
        DataBase
        WindowsIcons
        FromCustom
        Basic
        Advanced
    End Enum

    Public Property SelectedPath As String
    Public Property Style As WindowStyle

    Friend WithEvents lvIcons As New ListView With {.Dock = DockStyle.Fill, .MultiSelect = False, .HideSelection = False}
    Friend pbPreview As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.CenterImage}
    Friend ucAdvanced As TelmeTo.UC_CreateNewIconAdvanced
    Friend WithEvents btnChoose As New Button With {.Text = "Choose file...", .Dock = DockStyle.Left, .Width = 110}
    Friend WithEvents btnApply As New Button With {.Text = "Apply", .Dock = DockStyle.Right}
    ''' <summary>
    ''' The file chosen in the FromCustom and Basic styles; "" while none is.
    ''' </summary>
    Private _File As String = ""

    Private Sub frmLibrary_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = "Icon library - " & SelectedPath
        Dim _Bar As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        _Bar.Controls.Add(btnApply)
        Select Case Style
            Case WindowStyle.DataBase
                FillFromDataBase(lvIcons)
                Controls.Add(lvIcons)
            Case WindowStyle.WindowsIcons
                FillFromWindowsIcons()
                Controls.Add(lvIcons)
            Case WindowStyle.FromCustom, WindowStyle.Basic
                _Bar.Controls.Add(btnChoose)
                Controls.Add(pbPreview)
            Case WindowStyle.Advanced
                ucAdvanced = New TelmeTo.UC_CreateNewIconAdvanced With {.Dock = DockStyle.Fill}
                Controls.Add(ucAdvanced)
                Size = New Size(720, 570)
        End Select
        Controls.Add(_Bar)
    End Sub

    ''' <summary>
    ''' Fills the list with the icons of the database's IconsTable; each item's Tag is its
    ''' RowNumber. frmQuickChange shows the same list.
    ''' </summary>
    Friend Shared Sub FillFromDataBase(ByVal _List As ListView)
        Dim _SQLitecn As New SQLiteConnection("Data Source=" & mduCodes.Settings.IconPath & mduCodes.Settings.DBName)
        Dim _Adapter As New SQLiteDataAdapter("select RowNumber, Icon from IconsTable", _SQLitecn)
        Dim _DT As New DataTable
        _Adapter.Fill(_DT)
        For Each _Row As DataRow In _DT.Rows
            AddIcon(_List, CType(_Row("Icon"), Byte()), CStr(_Row("RowNumber")), _Row("RowNumber"))
        Next
    End Sub

    ''' <summary>
    ''' Fills the list with the .ico files of the folder that My.Settings.WindowsIconsFolder names
    ''' (under the program's folder when relative); each item's Tag is its file. A blank setting
    ''' or a missing folder lists nothing.
    ''' </summary>
    Private Sub FillFromWindowsIcons()
        Dim _Folder As String = IO.Path.Combine(My.Application.Info.DirectoryPath, My.Settings.WindowsIconsFolder)
        If My.Settings.WindowsIconsFolder = "" OrElse Not IO.Directory.Exists(_Folder) Then Exit Sub
        For Each _Icon As String In IO.Directory.GetFiles(_Folder, "*.ico")
            AddIcon(lvIcons, IO.File.ReadAllBytes(_Icon), IO.Path.GetFileNameWithoutExtension(_Icon), _Icon)
        Next
    End Sub

    Private Shared Sub AddIcon(ByVal _List As ListView, ByVal _Icon As Byte(), ByVal _Text As String, ByVal _Tag As Object)
        If _List.LargeImageList Is Nothing Then _List.LargeImageList = New ImageList With {.ImageSize = New Size(48, 48), .ColorDepth = ColorDepth.Depth32Bit}
        _List.LargeImageList.Images.Add(ImageFromData(_Icon))
        _List.Items.Add(New ListViewItem(_Text, _List.LargeImageList.Images.Count - 1) With {.Tag = _Tag})
    End Sub

    Private Sub btnChoose_Click(sender As Object, e As EventArgs) Handles btnChoose.Click
        Using _Dialog As New OpenFileDialog
            _Dialog.Filter = If(Style = WindowStyle.FromCustom, "Icons|*.ico", "Pictures|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.ico")
            If _Dialog.ShowDialog() = DialogResult.OK Then ChooseFile(_Dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Takes the file the user chose and shows it: an .ico in FromCustom, a picture in Basic. A
    ''' file that is not one leaves nothing chosen.
    ''' </summary>
    Public Sub ChooseFile(ByVal _Path As String)
        _File = ""
        pbPreview.Image = Nothing
        Try
            Dim _Data As Byte() = IO.File.ReadAllBytes(_Path)
            If Style = WindowStyle.FromCustom AndAlso BitConverter.ToInt32(_Data, 0) <> &H10000 Then Exit Sub
            pbPreview.Image = ImageFromData(_Data)
            _File = _Path
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ApplyIcon()
    End Sub

    ''' <summary>
    ''' Applies the current choice to SelectedPath through Change and closes; with nothing chosen
    ''' nothing happens. An icon that is no database row goes to Change as a temp .ico, deleted
    ''' after it is applied.
    ''' </summary>
    Public Sub ApplyIcon()
        If Style = WindowStyle.DataBase Then
            If lvIcons.SelectedItems.Count = 0 Then Exit Sub
            Change(SelectedPath, CInt(lvIcons.SelectedItems(0).Tag))
        Else
            Dim _Icon As Byte() = ChosenIcon()
            If _Icon Is Nothing Then Exit Sub
            Dim _TempIcon As String = IO.Path.GetTempFileName()
            IO.File.WriteAllBytes(_TempIcon, _Icon)
            Change(SelectedPath, _TempIcon)
            IO.File.Delete(_TempIcon)
        End If
        Close()
    End Sub

    ''' <summary>
    ''' The .ico bytes of the current choice: the listed icon file, the chosen .ico, the chosen
    ''' picture made into an icon, or the icon maker's; Nothing while none is chosen.
    ''' </summary>
    Private Function ChosenIcon() As Byte()
        Select Case Style
            Case WindowStyle.WindowsIcons
                If lvIcons.SelectedItems.Count > 0 Then Return IO.File.ReadAllBytes(CStr(lvIcons.SelectedItems(0).Tag))
            Case WindowStyle.FromCustom
                If _File <> "" Then Return IO.File.ReadAllBytes(_File)
            Case WindowStyle.Basic
                If _File <> "" Then Return ImageFromData(IO.File.ReadAllBytes(_File)).ToIconBytes()
            Case WindowStyle.Advanced
                Return ucAdvanced.SelectedIcon
        End Select
        Return Nothing
    End Function
End Class
