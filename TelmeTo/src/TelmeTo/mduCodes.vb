Namespace TelmeTo
''' <summary>
''' Codes and settings shared by TelmeTo and ChangeIcon. The settings live in one file beside the
''' programs, so a value saved by one program is what the other reads at its next start.
''' </summary>
Public Module mduCodes

    ''' <summary>
    ''' The type part of ChangeIcon's "folder|type|code" argument, in the order ChangeIcon.RunCommand lists them.
    ''' </summary>
    Public Enum IconSourceType
        DataBase
        IconFile
        RemoveIcon
        FromDB
        FromWindows
        FromFile
        FromBasic
        FromAdvanced
        FromQuick
        Settings
    End Enum

    Public ReadOnly Settings As New SettingsFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Settings.ini"))

    ''' <summary>
    ''' Key=Value lines in one file; every change is written at once.
    ''' </summary>
    Public Class SettingsFile
        Private ReadOnly _file As String
        Private ReadOnly _values As New Dictionary(Of String, String)

        Sub New(ByVal _path As String)
            _file = _path
            If IO.File.Exists(_file) Then
                For Each _line As String In IO.File.ReadAllLines(_file)
                    Dim _at As Integer = _line.IndexOf("=")
                    If _at > 0 Then _values(_line.Substring(0, _at)) = _line.Substring(_at + 1)
                Next
            End If
        End Sub

        Private Function Read(ByVal _key As String, ByVal _default As String) As String
            If _values.ContainsKey(_key) AndAlso _values(_key) <> "" Then Return _values(_key)
            Return _default
        End Function

        Private Sub Write(ByVal _key As String, ByVal _value As String)
            _values(_key) = _value
            IO.File.WriteAllLines(_file, _values.Select(Function(v) v.Key & "=" & v.Value))
        End Sub

        ''' <summary>
        ''' "English" or "فارسی"; the programs test it for "فار".
        ''' </summary>
        Public Property Language As String
            Get
                Return Read("Language", "English")
            End Get
            Set(value As String)
                Write("Language", value)
            End Set
        End Property

        ''' <summary>
        ''' Ends with a separator: DBName is appended to it directly.
        ''' </summary>
        Public Property IconPath As String
            Get
                Return Read("IconPath", My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar)
            End Get
            Set(value As String)
                Write("IconPath", value)
            End Set
        End Property

        Public Property DBName As String
            Get
                Return Read("DBName", "Icons.db")
            End Get
            Set(value As String)
                Write("DBName", value)
            End Set
        End Property

        Public Property TempDirectory As String
            Get
                Return Read("TempDirectory", IO.Path.Combine(IO.Path.GetTempPath(), "TelmeTo"))
            End Get
            Set(value As String)
                Write("TempDirectory", value)
            End Set
        End Property

        Public ReadOnly Property ChangeCount As Integer
            Get
                Return CInt(Read("ChangeCount", "0"))
            End Get
        End Property

        ''' <summary>
        ''' Adds one to the stored count of icon changes.
        ''' </summary>
        Public Sub CountChange()
            Write("ChangeCount", CStr(ChangeCount + 1))
        End Sub
    End Class

End Module
End Namespace
