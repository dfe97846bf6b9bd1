''' <summary>
''' ChangeIcon's direct jobs through ChangeIcon.RunCommand, and Main's wrong input through ChangeIcon.exe.
''' The icon database is the one the build makes beside the tests (Settings.IconPath and DBName).
''' </summary>
Public Class ChangeIconTests
    Implements IDisposable
    ''' <summary>
    ''' Each test instance gets its own folder under the temp directory, named with a fresh GUID in
    ''' "N" form, so no test sees another's desktop.ini or icon files.
    ''' </summary>
    Private ReadOnly _Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "ChangeIconTests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The same bytes go into the database row and the .ico file, and are later compared byte for
    ''' byte with the file desktop.ini names, so any change to them on the way fails the test.
    ''' </summary>
    Private ReadOnly _Icon As Byte() = {0, 0, 1, 0, 1, 0, 16, 16, 0, 0, 1, 0, 32, 0, 4, 0, 0, 0, 22, 0, 0, 0, 1, 2, 3, 4}

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts with an existing, empty
    ''' folder.
    ''' </summary>
    Public Sub New()
        IO.Directory.CreateDirectory(_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deleting recursively also takes away desktop.ini and any icon copied into the folder.
        IO.Directory.Delete(_Folder, True)
        ' The sibling .ico exists only after the IconFile tests; File.Delete does nothing when the
        ' file is absent.
        IO.File.Delete(_Folder & ".ico")
    End Sub

    ''' <summary>
    ''' Runs a SQL text with one @Icon parameter against the icon database.
    ''' </summary>
    Private Sub RunSql(ByVal _Sql As String)
        ' IconPath and DBName are joined with no separator, so IconPath has to end with one for
        ' the database to be found inside that folder.
        Using _cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & TelmeTo.mduCodes.Settings.IconPath & TelmeTo.mduCodes.Settings.DBName)
            _cn.Open()
            Dim _cmd As New System.Data.SQLite.SQLiteCommand(_Sql, _cn)
            ' @Icon is bound for every statement, including the delete that never uses it.
            _cmd.Parameters.AddWithValue("@Icon", _Icon)
            _cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The bytes of the .ico that the folder's desktop.ini names.
    ''' </summary>
    Private Function AppliedIcon() As Byte()
        ' Takes the first line starting with FileFolderShellIcon= and reads everything after the
        ' first "=" as a name inside the folder; First throws when there is no such line, and
        ' ReadAllLines throws without desktop.ini, so either case fails the test.
        Dim _line As String = IO.File.ReadAllLines(IO.Path.Combine(_Folder, "desktop.ini")).First(Function(l) l.StartsWith("FileFolderShellIcon="))
        Return IO.File.ReadAllBytes(IO.Path.Combine(_Folder, _line.Substring(_line.IndexOf("=") + 1)))
    End Function

    ''' <summary>
    ''' Calls RunCommand while a timer records the title of every window that opens and closes it.
    ''' </summary>
    Private Function ShownWhile(ByVal _Type As TelmeTo.mduCodes.IconSourceType, ByVal _Code As String, ByVal _Path As String) As String
        Dim _shown As String = ""
        ' A Windows Forms timer ticks only while messages are pumped, so it still fires while
        ' RunCommand sits in a modal message loop; every 200 ms it records and closes each open
        ' form.
        Using _timer As New Timer With {.Interval = 200}
            AddHandler _timer.Tick, Sub()
                                        ' ToArray copies the forms first, because closing one
                                        ' removes it from Application.OpenForms during the loop.
                                        For Each _form As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                            ' Titles are joined with line feeds, so callers can
                                            ' check one with Contains.
                                            _shown &= _form.Text & vbLf
                                            _form.Close()
                                        Next
                                    End Sub
            _timer.Start()
            ' End Using disposes the timer once RunCommand returns, so no tick comes after it.
            ChangeIcon.ChangeIcon.RunCommand(_Path, _Type, _Code)
        End Using
        Return _shown
    End Function

    ''' <summary>
    ''' Starts ChangeIcon.exe with one argument; True when it ends by itself, without an error,
    ''' within 30 seconds.
    ''' </summary>
    Private Function MainEnds(ByVal _Argument As String) As Boolean
        ' The exe path and the single argument are each quoted, so a space in the temp path or in
        ' " |2|" stays inside one argument.
        Dim _start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ChangeIcon.exe") & """ """ & _Argument & """") With {.UseShellExecute = False}
        ' MONO_IOMAP=all makes Mono match file paths case-insensitively and accept backslashes.
        _start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using _p As Process = Process.Start(_start)
            ' A non-zero exit, or no exit within 30000 ms, counts as a failure; a process still
            ' running is killed so it cannot outlive the test.
            If _p.WaitForExit(30000) Then Return _p.ExitCode = 0
            _p.Kill()
            Return False
        End Using
    End Function

    <Fact>
    Public Sub DataBase_AppliesTheRowsIconAndCountsIt()
        ' The row is inserted before RunCommand and deleted in Finally even when an assert fails,
        ' so the shared database ends as it began.
        RunSql("insert into IconsTable (RowNumber, Icon) values (900001, @Icon)")
        Try
            ' ChangeCount is read first, so the test checks a rise of exactly one rather than a
            ' value that earlier runs have moved.
            Dim _count As Integer = TelmeTo.mduCodes.Settings.ChangeCount
            ChangeIcon.ChangeIcon.RunCommand(_Folder, TelmeTo.mduCodes.IconSourceType.DataBase, "900001")
            Assert.Equal(_Icon, AppliedIcon())
            Assert.Equal(_count + 1, TelmeTo.mduCodes.Settings.ChangeCount)
        Finally
            RunSql("delete from IconsTable where RowNumber=900001")
        End Try
    End Sub

    <Fact>
    Public Sub DataBase_UnknownRowChangesNothing()
        Dim _count As Integer = TelmeTo.mduCodes.Settings.ChangeCount
        ' Row 900002 is never inserted: no desktop.ini may be written and the count must stay the
        ' same.
        ChangeIcon.ChangeIcon.RunCommand(_Folder, TelmeTo.mduCodes.IconSourceType.DataBase, "900002")
        Assert.False(IO.File.Exists(IO.Path.Combine(_Folder, "desktop.ini")))
        Assert.Equal(_count, TelmeTo.mduCodes.Settings.ChangeCount)
    End Sub

    <Fact>
    Public Sub IconFile_AppliesTheFilesIconAndCountsIt()
        ' The icon file lies beside the folder, not in it, so the folder starts empty; Dispose
        ' deletes the file.
        Dim _file As String = _Folder & ".ico"
        IO.File.WriteAllBytes(_file, _Icon)
        Dim _count As Integer = TelmeTo.mduCodes.Settings.ChangeCount
        ChangeIcon.ChangeIcon.RunCommand(_Folder, TelmeTo.mduCodes.IconSourceType.IconFile, _file)
        Assert.Equal(_Icon, AppliedIcon())
        Assert.Equal(_count + 1, TelmeTo.mduCodes.Settings.ChangeCount)
        ' The source must still hold its bytes afterwards, so the icon is copied, not moved or
        ' rewritten.
        Assert.Equal(_Icon, IO.File.ReadAllBytes(_file))
    End Sub

    <Fact>
    Public Sub IconFile_MissingFolderShowsInvalidPath()
        Dim _file As String = _Folder & ".ico"
        IO.File.WriteAllBytes(_file, _Icon)
        ' The target folder does not exist, and RunCommand must show a message rather than create
        ' it.
        Dim _shown As String = ShownWhile(TelmeTo.mduCodes.IconSourceType.IconFile, _file, _Folder & "-missing")
        ' A new frmMes is built only to read the caption of msgInvalidPath, which must be among
        ' the titles ShownWhile recorded.
        Assert.Contains(New ChangeIcon.frmMes().msgInvalidPath.Caption, _shown)
        Assert.False(IO.Directory.Exists(_Folder & "-missing"))
    End Sub

    <Fact>
    Public Sub RemoveIcon_TakesDesktopIniAway()
        ' This desktop.ini names a 1-2.ico that does not exist and uses LF line ends; removing it
        ' must still work.
        IO.File.WriteAllText(IO.Path.Combine(_Folder, "desktop.ini"), "[.ShellClassInfo]" & vbLf & "FileFolderShellIcon=1-2.ico" & vbLf)
        ChangeIcon.ChangeIcon.RunCommand(_Folder, TelmeTo.mduCodes.IconSourceType.RemoveIcon, "")
        Assert.False(IO.File.Exists(IO.Path.Combine(_Folder, "desktop.ini")))
    End Sub

    <Fact>
    Public Sub RemoveIcon_DeletesTheIconThatTheWindowsFormNames()
        ' Here the icon is named by IconResource with CRLF line ends, and the file exists; both it
        ' and desktop.ini must go.
        IO.File.WriteAllText(IO.Path.Combine(_Folder, "desktop.ini"), "[.ShellClassInfo]" & vbCrLf & "IconResource=1-2.ico" & vbCrLf)
        IO.File.WriteAllBytes(IO.Path.Combine(_Folder, "1-2.ico"), _Icon)
        ChangeIcon.ChangeIcon.RunCommand(_Folder, TelmeTo.mduCodes.IconSourceType.RemoveIcon, "")
        Assert.Empty(IO.Directory.GetFiles(_Folder))
    End Sub

    <Fact>
    Public Sub Main_TooFewPartsEndsAndChangesNothing()
        ' Only two pipe-separated parts are given; Main must exit with code 0 and touch nothing.
        Assert.True(MainEnds(_Folder & "|1"))
        Assert.Empty(IO.Directory.GetFiles(_Folder))
    End Sub

    <Fact>
    Public Sub Main_BlankFolderPartEndsAndChangesNothing()
        ' Three parts, the folder being a single space; Main must treat that as no folder and exit
        ' cleanly.
        Assert.True(MainEnds(" |2|"))
        Assert.Empty(IO.Directory.GetFiles(_Folder))
    End Sub
End Class
