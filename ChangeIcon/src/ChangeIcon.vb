' Sets the thread culture from the saved language, reads the command line, and either opens a
' dialog or hands a folder path, a source type and a code to RunCommand. RunCommand opens a picker
' form for most source types, removes an existing folder icon, or calls one of the two Change
' overloads, which differ only in where the icon bytes come from. Each Change clears the folder's
' current icon and writes a desktop.ini into the user temp folder. It stages that file twice in
' the configured temp directory with a randomly named .ico, then copies both into the target
' folder and marks them hidden and system. The shared _CanExit flag carries the result of Change
' back to RunCommand, which counts a change only when it is True.
Imports TelvaLin.Message
Imports System.IO
Imports IconLib
Imports System.Drawing.Imaging
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.Threading
Imports System.Data.SQLite
''' <summary>
''' Applies or removes a custom folder icon by writing a hidden desktop.ini and .ico into the
''' folder. Main reads the command line and either opens a dialog or calls RunCommand.
''' </summary>
Public Module ChangeIcon
    ''' <summary>
    ''' Set to True at the end of RemoveFolderIcon and of a Change that reached the target folder,
    ''' and to False when Change fails or the folder does not exist. Change calls RemoveFolderIcon
    ''' first, which may set it True, so only its value after Change returns is meaningful.
    ''' </summary>
    Public _CanExit As Boolean = False

#Region "Check"
    ''' <summary>
    ''' Chooses fa-IR when the language setting contains the same marker Main tests, and en-US for
    ''' any other value, so unlike Main it always sets a culture. It then saves My.Settings;
    ''' RunCommand calls it before every action except Settings and RemoveIcon.
    ''' </summary>
    Public Sub Check()
        If mduCodes.Settings.Language.Contains("فار") Then
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fa-IR") : Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("fa-IR") : Else : Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US") : Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
        End If
        My.Settings.Save()
    End Sub
#End Region
#Region "Main Change"

    ''' <summary>
    ''' Main sets a culture only for languages matching one of its two tests; any other setting
    ''' leaves the thread's default culture.
    ''' </summary>
    Public Sub Main()
        Dim _Language As String = mduCodes.Settings.Language
        If _Language.Contains("en") Then
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
        ElseIf _Language.Contains("فار") Then
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fa-IR")
            Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("fa-IR")
        End If
        ' Any exception from parsing or from RunCommand ends here with no message, so malformed
        ' arguments simply end the program.
        Try
            ' Only the last argument's ending selects the mode, so a -Settings flag anywhere else
            ' falls through to the command parsing below.
            If Environment.GetCommandLineArgs.Last.EndsWith("-Settings") Then
                Dim _frmSettings As New frmSettings
                _frmSettings.ShowDialog()
            ElseIf Environment.GetCommandLineArgs.Last.EndsWith("-ChangeBackground") Then
                ' All arguments, the executable path included, are joined with "* * *", and each
                ' occurrence of the text built from the application directory and a fixed suffix
                ' is removed, leaving the caller's text.
                Dim _FullCode As String = ( _
            (Join(Environment.GetCommandLineArgs, "* * *").Replace((My.Application.Info.DirectoryPath & "UNREADABLE_STRING"), "")))

                ' Only the text before the first "/" is used as the folder; anything after it is
                ' ignored.
                Dim _Path As String() = _FullCode.Split("/"c)

                Dim _frmChangeBack As New frmChangebackground
                _frmChangeBack.SelectedPath = _Path(0).Trim
                _frmChangeBack.ShowDialog()
            Else
                ' The remaining text must hold three "|" separated fields: folder, numeric source
                ' type, code. For example "D:\Photos|1|57" gives folder "D:\Photos", type number 1
                ' and code "57"; fewer than three fields or a non-numeric type throws into the
                ' empty Catch.
                Dim _FullCode As String() = ( _
            (Join(Environment.GetCommandLineArgs, "* * *").Replace((My.Application.Info.DirectoryPath & "UNREADABLE_STRING"), ""))).Split("|"c)
                ' An empty or blank folder field exits without doing anything.
                If Not (_FullCode(0).Trim = "") Then
                    RunCommand(_FullCode(0).Trim, CType(CInt(_FullCode(1).Trim), mduCodes.IconSourceType), _FullCode(2).Trim)
                Else
                    Application.Exit()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Code means a database row number for DataBase and an icon file path for IconFile, and is
    ''' ignored by every other type; a type value with no matching Case does nothing.
    ''' </summary>
    Public Sub RunCommand(ByVal _FolderPath As String, ByVal Type As mduCodes.IconSourceType, ByVal Code As String)
        Select Case Type
            Case mduCodes.IconSourceType.DataBase
                Check()
                ' The row check takes the code as Long but Change takes it as Integer, so a number
                ' past Integer range passes the check and then throws on CInt, which reaches the
                ' caller; from Main that is the empty Catch.
                If _CheckRowNumber(CLng(Code)) Then
                    Change(_FolderPath, CInt(Code))
                    ' Change reports its own errors and never throws; _CanExit tells whether it
                    ' reached its end, and only then is the change counted.
                    If _CanExit Then mduCodes.Settings.CountChange()
                End If
            Case mduCodes.IconSourceType.IconFile
                Check()
                ' Code is passed as a String, which selects the file-path overload of Change.
                Change(_FolderPath, Code)
                If _CanExit Then mduCodes.Settings.CountChange()
            Case mduCodes.IconSourceType.RemoveIcon
                Try
                    ' RemoveFolderIcon throws only when deleting desktop.ini fails; this case
                    ' shows the message and exits, and never counts a change.
                    RemoveFolderIcon(_FolderPath)
                Catch ex As Exception
                    XtraMessageBox.Show("Can not remove this icon. Make sure you are using admin permission, But if not try to reboot you system.", ex.Message)
                    Application.Exit()
                    Exit Sub
                End Try
            ' This and the next three cases hand the folder to frmLibrary with a different Style,
            ' wait for the modal dialog to close and then exit the application.
            Case mduCodes.IconSourceType.FromDB
                Check()
                Dim _frmLibrary As New frmLibrary
                _frmLibrary.SelectedPath = _FolderPath
                _frmLibrary.Style = frmLibrary.WindowStyle.DataBase
                _frmLibrary.ShowDialog()
                Application.Exit()
            Case mduCodes.IconSourceType.FromWindows
                Check()
                Dim _frmLibrary As New frmLibrary
                _frmLibrary.SelectedPath = _FolderPath
                _frmLibrary.Style = frmLibrary.WindowStyle.WindowsIcons
                _frmLibrary.ShowDialog()
                Application.Exit()
            Case mduCodes.IconSourceType.FromFile
                Check()
                Dim _frmLibrary As New frmLibrary
                _frmLibrary.SelectedPath = _FolderPath
                _frmLibrary.Style = frmLibrary.WindowStyle.FromCustom
                _frmLibrary.ShowDialog()
                Application.Exit()
            Case mduCodes.IconSourceType.FromBasic
                Check()
                Dim _frmLibrary As New frmLibrary
                _frmLibrary.SelectedPath = _FolderPath
                _frmLibrary.Style = frmLibrary.WindowStyle.Basic
                _frmLibrary.ShowDialog()
                Application.Exit()
            Case mduCodes.IconSourceType.FromAdvanced
                Check()
                Dim _frmLibrary As New frmLibrary
                _frmLibrary.SelectedPath = _FolderPath
                _frmLibrary.Style = frmLibrary.WindowStyle.Advanced
                _frmLibrary.ShowDialog()
                Application.Exit()
            Case mduCodes.IconSourceType.FromQuick
                ' Unlike the library cases, failures here are shown with the plain Windows Forms
                ' MessageBox instead of being left to Main's empty Catch.
                Try
                    Check()
                    Dim _frmQuick As New frmQuickChange
                    _frmQuick.SelectedPath = _FolderPath
                    _frmQuick.ShowDialog()
                    Application.Exit()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Case mduCodes.IconSourceType.Settings
                ' Check is not called here, so the culture stays as Main set it.
                Dim _frmSettings As New frmSettings
                _frmSettings.ShowDialog()
                Application.Exit()
        End Select
    End Sub

#End Region
#Region "Remove Icon"
    ''' <summary>
    ''' Works in two phases: the first deletes the icon named by IconResource and swallows every
    ''' error, and the Finally always tries to delete desktop.ini, rethrowing if that fails. Only
    ''' IconResource lines are matched, so an icon listed under FileFolderShellIcon stays in the
    ''' folder while desktop.ini is removed.
    ''' </summary>
    Private Sub RemoveFolderIcon(ByVal _Folder As String)
        Try
            Try
                If FileIO.FileSystem.FileExists(_Folder & "\" & "desktop.ini") Then
                    ' CChar(vbNewLine) keeps only the carriage return, so each piece after the
                    ' first starts with a line feed; the Trim calls below strip it.
                    Dim _Lines As String() = FileIO.FileSystem.ReadAllText(_Folder & "\" & "desktop.ini").Split(CChar(vbNewLine))
                    For i As Integer = 0 To _Lines.Length - 1 Step 1
                        If _Lines(i).Trim.StartsWith("IconResource") Then
                            Dim _file As String = _Lines(i).Replace("IconResource=", "")
                            ' The part before the first comma is the file name. For example
                            ' "IconResource=422-1600.ico,0" gives "422-1600.ico".
                            Dim _IconParts As String() = _file.Split(","c)
                            Dim _baseDir As String = Path.GetFullPath(_Folder & "\")
                            Dim _target As String = Path.GetFullPath(_Folder & "\" & _IconParts(0).Trim)
                            ' Deletes only when the resolved name stays in the folder, where Change
                            ' writes the icon. For example, "..\..\x.ico" resolves outside it and is
                            ' skipped.
                            If _target.StartsWith(_baseDir, StringComparison.OrdinalIgnoreCase) Then
                                ' Deleted permanently, not sent to the Recycle Bin; dialogs appear
                                ' only on errors.
                                FileIO.FileSystem.DeleteFile(_Folder & "\" & _IconParts(0).Trim, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                            End If
                        End If
                    Next i
                End If
            Catch ex As Exception

            End Try
        Finally
            Try
                If FileIO.FileSystem.FileExists(_Folder & "\" & "desktop.ini") Then
                    FileIO.FileSystem.DeleteFile(_Folder & "\" & "desktop.ini", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                End If
            Catch ex As Exception
                Throw
            End Try
        End Try
        ' SHCNE_ASSOCCHANGED with no item asks the shell to refresh its icons, so a removed or
        ' replaced icon shows without reopening the folder.
        Call SHChangeNotify(HChangeNotifyEventID.SHCNE_ASSOCCHANGED, HChangeNotifyFlags.SHCNF_IDLIST, IntPtr.Zero, IntPtr.Zero)
        ' Set even when there was no desktop.ini to remove.
        _CanExit = True
    End Sub
#End Region
#Region "Get Pic From DataBase/Change"
    ''' <summary>
    ''' Returns the Icon column of the first row whose RowNumber equals ID. With no matching row,
    ''' Rows(0) throws; RunCommand checks _CheckRowNumber first, and Change catches the exception.
    ''' </summary>
    Public Function _GetIcon(ByVal ID As Integer) As Byte()
        ' The database path is IconPath and DBName joined with no separator, so IconPath must
        ' already end with one. Fill opens and closes the connection itself.
        Dim _SQLitecn As New SQLiteConnection("Data Source=" & mduCodes.Settings.IconPath & Settings.DBName)
        Dim _Adapter As New SQLiteDataAdapter("select * from IconsTable where RowNumber=@ID", _SQLitecn)
        _Adapter.SelectCommand.Parameters.AddWithValue("@ID", ID)
        Dim _DT As New DataTable
        _Adapter.Fill(_DT)
        Return CType(_DT.Rows(0).Item("Icon"), Byte())
    End Function
    ''' <summary>
    ''' Sets a folder icon from database row idx. Steps run in a fixed order: clear the old icon,
    ''' build a random name, stage the files, copy them into the folder, then mark the folder
    ''' read-only so the shell reads desktop.ini.
    ''' </summary>
    Public Sub Change(ByVal TheAdd As String, ByVal idx As Integer)
        Try

            ' Seeds Rnd from the system timer so runs produce different names.
            Randomize()
            ' Also clears the old desktop.ini, which must be gone before the non-overwriting copy
            ' into the folder further down. It runs before the folder is checked, so a missing
            ' folder still reaches the shell refresh.
            RemoveFolderIcon(TheAdd)
            ' TempDirectory comes from settings and is kept across runs; it holds the staged
            ' desktop.ini and icon.
            If Not Directory.Exists(mduCodes.Settings.TempDirectory) Then
                Directory.CreateDirectory(mduCodes.Settings.TempDirectory)
            End If
            ' Name is two rounded random numbers, 0–1000 and 0–2000. For example, Rnd values
            ' 0.4217 and 0.8 give "422-1600".
            Dim TheRes As String = CStr(CInt(Rnd() * 1000)) & "-" & CStr(CInt(Rnd() * 2000))
            ' A missing folder skips all file work and shows the invalid-path message with
            ' _CanExit False.
            If FileIO.FileSystem.DirectoryExists(TheAdd) Then
                Dim _SelectedIconPath As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & TheRes & ".ico" ' Get From DataBase And save it to "Temp + TheRes + .ico" file
                Dim _TheAddIconPath As String = TheAdd & "\" & TheRes & ".ico" ' Save it To "TheAdd + TheRes + .ico"
                ' append False replaces any existing file of that name in the user temp folder.
                FileIO.FileSystem.WriteAllBytes(_SelectedIconPath, _GetIcon(idx), False)
                Dim _SavedToTemp As String = mduCodes.Settings.TempDirectory & "\" & TheRes & ".ico" '' Save It To Temp/TheRes + .ico"
                Dim _FolderIniFile As String = TheAdd & "\" & "desktop.ini" ' Save it To "TheAdd + desktop.ini"

                Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder

                ' The key written depends on the OS name: IconResource when it contains "Win",
                ' FileFolderShellIcon otherwise. Only IconResource is later found by
                ' RemoveFolderIcon.
                If My.Computer.Info.OSFullName.Contains("Win") Then
                    sb.AppendLine("[.ShellClassInfo]")
                    sb.AppendLine("IconResource=" & TheRes & ".ico")
                    ' Written literally as one line, pipes included.
                    sb.AppendLine("System.IsPinnedToNameSpaceTree | System.FolderType= | InfoTip= | ConfirmFileOp= | OpenSelect= | ForceExpando | HostClassID=| Logo=")
                    sb.AppendLine()

                    sb.AppendLine("[ViewState]")
                    sb.AppendLine("Mode=")
                    sb.AppendLine("PidsHex=")
                    sb.AppendLine("Rev=")
                    sb.AppendLine()
                    ' Both branches write to the same fixed desktop.ini in the user temp folder,
                    ' replacing the one from the previous run.
                    FileIO.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", sb.ToString, False)
                Else
                    sb.AppendLine("[.ShellClassInfo]")
                    sb.AppendLine("FileFolderShellIcon=" & TheRes & ".ico")
                    sb.AppendLine()

                    sb.AppendLine("[ViewState]")
                    sb.AppendLine("Mode=")
                    sb.AppendLine("PidsHex=")
                    sb.AppendLine("Rev=")
                    sb.AppendLine()
                    FileIO.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", sb.ToString, False)
                End If

                ' Clears the previous run's staged desktop.ini and the icon it named, since the
                ' copy on the next line does not overwrite and would throw if desktop.ini were
                ' still there.
                RemoveFolderIcon(mduCodes.Settings.TempDirectory)

                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", mduCodes.Settings.TempDirectory & "\" & "desktop.ini") 'STEP = 1: COPY DESKTOP
                ' This copy does not overwrite either, so a random name equal to an icon still in
                ' TempDirectory throws and ends in msgError.
                FileIO.FileSystem.CopyFile(_SelectedIconPath, _SavedToTemp) ' STEP = 2: copy Real icon to Temp
                ' Resetting to Normal first drops ReadOnly and other bits; the next two lines add
                ' Hidden and then System, so the file ends Hidden|System.
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = IO.FileAttributes.Normal
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.Hidden
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.System
                ' The staged icon is set to Hidden only, replacing its other attributes.
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & TheRes & ".ico").Attributes = FileAttributes.Hidden
                ' A 300 ms pause before the second staging round.
                Thread.Sleep(300)
                ' The second round repeats the first against the same paths. This call clears the
                ' first copy's desktop.ini; the first copy's icon stays, so that copy overwrites.
                RemoveFolderIcon(mduCodes.Settings.TempDirectory)
                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", mduCodes.Settings.TempDirectory & "\" & "desktop.ini")
                FileIO.FileSystem.CopyFile(_SelectedIconPath, _SavedToTemp, True)
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = IO.FileAttributes.Normal
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.Hidden
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.System
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & TheRes & ".ico").Attributes = FileAttributes.Hidden
                ' RunBoo.exe beside the application is started hidden once here and again after
                ' the target folder's files are set; the code does not wait for it.
                Dim P As New Process()
                P.StartInfo.FileName = My.Application.Info.DirectoryPath & "\" & "RunBoo.exe"
                P.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                P.Start()
                ' Copies without overwrite, which relies on RemoveFolderIcon at the start of
                ' Change having deleted the folder's desktop.ini.
                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", _FolderIniFile)
                ' The folder's icon comes from the TempDirectory copy.
                FileIO.FileSystem.CopyFile(_SavedToTemp, _TheAddIconPath)
                ' Same Normal, Hidden, System sequence as the staged copy, applied to the folder's
                ' own desktop.ini.
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes = IO.FileAttributes.Normal
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes Or FileAttributes.Hidden
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes Or FileAttributes.System
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & TheRes & ".ico").Attributes = FileAttributes.Hidden
                P.Start()
                ' Removes only the user temp icon; the user temp desktop.ini and the TempDirectory
                ' copies stay until the next Change clears or replaces them.
                FileIO.FileSystem.DeleteFile(_SelectedIconPath, _
                Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                ' Attributes are replaced, not combined, so the last assignment leaves the folder
                ' ReadOnly|Directory and drops any other bits it had. Windows reads a folder's
                ' desktop.ini only when the folder is ReadOnly or System.
                Dim di As DirectoryInfo = New DirectoryInfo(TheAdd)
                di.Attributes = FileAttributes.Directory Or FileAttributes.Normal
                di.Attributes = FileAttributes.ReadOnly Or FileAttributes.Directory
                di.Attributes = FileAttributes.ReadOnly Or FileAttributes.System Or FileAttributes.Directory
                di.Attributes = FileAttributes.ReadOnly Or FileAttributes.Directory
                di.Refresh()
                ' Reaching here is the only path to True in this overload, and RunCommand then
                ' counts the change.
                _CanExit = True
            Else
                _CanExit = False
                frmMes.msgInvalidPath.Show()
            End If
        Catch ex As Exception
            ' Any failure, such as a missing row, a copy onto an existing file or a denied
            ' attribute change, leaves files already written in place and shows msgError.
            _CanExit = False
            frmMes.msgError.Show()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the database overload, but the icon comes from the file at _Path. A missing or
    ''' unreadable _Path throws on the first copy and ends in msgError, after the folder's old icon
    ''' has already been removed.
    ''' </summary>
    Public Sub Change(ByVal TheAdd As String, ByVal _Path As String)
        Try

            Randomize()
            RemoveFolderIcon(TheAdd)
            If Not Directory.Exists(mduCodes.Settings.TempDirectory) Then
                Directory.CreateDirectory(mduCodes.Settings.TempDirectory)
            End If
            Dim TheRes As String = CStr(CInt(Rnd() * 1000)) & "-" & CStr(CInt(Rnd() * 2000))
            If FileIO.FileSystem.DirectoryExists(TheAdd) Then
                Dim _SelectedIconPath As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & TheRes & ".ico" ' Copy the caller's file to "Temp + TheRes + .ico"
                ' Overwrite True, so an old temp file with the same random name is replaced
                ' instead of failing.
                FileIO.FileSystem.CopyFile(_Path, _SelectedIconPath, True)
                Dim _TheAddIconPath As String = TheAdd & "\" & TheRes & ".ico" ' Save it To "TheAdd + TheRes + .ico"
                Dim _SavedToTemp As String = mduCodes.Settings.TempDirectory & "\" & TheRes & ".ico" '' Save It To Temp/TheRes + .ico"
                Dim _FolderIniFile As String = TheAdd & "\" & "desktop.ini" ' Save it To "TheAdd + desktop.ini"

                Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder

                If My.Computer.Info.OSFullName.Contains("Win") Then
                    sb.AppendLine("[.ShellClassInfo]")
                    sb.AppendLine("IconResource=" & TheRes & ".ico")
                    sb.AppendLine("System.IsPinnedToNameSpaceTree | System.FolderType= | InfoTip= | ConfirmFileOp= | OpenSelect= | ForceExpando | HostClassID=| Logo=")
                    sb.AppendLine()

                    sb.AppendLine("[ViewState]")
                    sb.AppendLine("Mode=")
                    sb.AppendLine("PidsHex=")
                    sb.AppendLine("Rev=")
                    sb.AppendLine()
                    FileIO.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", sb.ToString, False)
                Else
                    sb.AppendLine("[.ShellClassInfo]")
                    sb.AppendLine("FileFolderShellIcon=" & TheRes & ".ico")
                    sb.AppendLine()

                    sb.AppendLine("[ViewState]")
                    sb.AppendLine("Mode=")
                    sb.AppendLine("PidsHex=")
                    sb.AppendLine("Rev=")
                    sb.AppendLine()
                    FileIO.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", sb.ToString, False)
                End If

                ' As in the other overload, clears the previous staged desktop.ini before the
                ' non-overwriting copy below.
                RemoveFolderIcon(mduCodes.Settings.TempDirectory)

                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", mduCodes.Settings.TempDirectory & "\" & "desktop.ini") 'STEP = 1: COPY DESKTOP
                FileIO.FileSystem.CopyFile(_SelectedIconPath, _SavedToTemp) ' STEP = 2: copy Real icon to Temp
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = IO.FileAttributes.Normal
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.Hidden
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.System
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & TheRes & ".ico").Attributes = FileAttributes.Hidden

                ' Clears the first round's desktop.ini so the copy below can succeed; the icon
                ' copy after it overwrites.
                RemoveFolderIcon(mduCodes.Settings.TempDirectory)
                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", mduCodes.Settings.TempDirectory & "\" & "desktop.ini")
                FileIO.FileSystem.CopyFile(_SelectedIconPath, _SavedToTemp, True)
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = IO.FileAttributes.Normal
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.Hidden
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & "desktop.ini").Attributes Or FileAttributes.System
                FileIO.FileSystem.GetFileInfo(mduCodes.Settings.TempDirectory & "\" & TheRes & ".ico").Attributes = FileAttributes.Hidden
                Dim P As New Process()
                P.StartInfo.FileName = My.Application.Info.DirectoryPath & "\" & "RunBoo.exe"
                P.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                ' RunBoo.exe is started twice, as in the database overload.
                P.Start()
                ' Relies on the RemoveFolderIcon call at the start having removed the folder's
                ' desktop.ini, since this copy does not overwrite.
                FileIO.FileSystem.CopyFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "desktop.ini", _FolderIniFile)
                ' Copies from the temp copy of the caller's file, not from the TempDirectory copy.
                FileIO.FileSystem.CopyFile(_SelectedIconPath, _TheAddIconPath)
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes = IO.FileAttributes.Normal
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes Or FileAttributes.Hidden
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes = FileIO.FileSystem.GetFileInfo(TheAdd & "\" & "desktop.ini").Attributes Or FileAttributes.System
                FileIO.FileSystem.GetFileInfo(TheAdd & "\" & TheRes & ".ico").Attributes = FileAttributes.Hidden
                P.Start()
                ' Removes the temp copy; the caller's file stays.
                FileIO.FileSystem.DeleteFile(_SelectedIconPath, _
                Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                ' Ends with the folder ReadOnly|Directory, as in the database overload, so the
                ' shell reads desktop.ini.
                Dim di As DirectoryInfo = New DirectoryInfo(TheAdd)
                di.Attributes = FileAttributes.Directory Or FileAttributes.Normal
                di.Attributes = FileAttributes.ReadOnly Or FileAttributes.Directory
                di.Attributes = FileAttributes.ReadOnly Or FileAttributes.System Or FileAttributes.Directory
                di.Attributes = FileAttributes.ReadOnly Or FileAttributes.Directory
                di.Refresh()
                _CanExit = True
            Else
                _CanExit = False
                frmMes.msgInvalidPath.Show()
            End If
        Catch ex As Exception
            _CanExit = False
            frmMes.msgError.Show()
            Exit Sub
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' True when at least one row has this RowNumber.
    ''' </summary>
    Public Function _CheckRowNumber(ByVal _ID As Long) As Boolean
        ' Same query as _GetIcon, so it loads every column, the Icon data included, only to count
        ' rows.
        Dim _SQLitecn As New SQLiteConnection("Data Source=" & mduCodes.Settings.IconPath & Settings.DBName)
        Dim _Adapter As New SQLiteDataAdapter("select * from IconsTable where RowNumber=@ID", _SQLitecn)
        _Adapter.SelectCommand.Parameters.AddWithValue("@ID", _ID)
        Dim _DT As New DataTable
        _Adapter.Fill(_DT)
        ' Several rows with the same RowNumber still return True; _GetIcon then uses the first.
        If _DT.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
