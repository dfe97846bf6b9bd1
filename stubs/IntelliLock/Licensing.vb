' Stand-in for the IntelliLock licensing library (namespace IntelliLock.Licensing), which no registry
' serves. It keeps a real evaluation (days since the first run and runs counted, in a file beside the
' program) and reads a licence file it is given, but it holds no key to verify one: it never reports
' Licensed, whatever file, key, setting or date it is given.
Namespace Licensing

''' <summary>
''' The states a licence can be in. Licensed is never reported by this stand-in.
''' </summary>
Public Enum LicenseStatus
    NotChecked
    Licensed
    EvaluationMode
    EvaluationExpired
    FullVersionExpired
End Enum

''' <summary>
''' The current licence: the evaluation counts, and the bytes of a loaded licence file if any.
''' </summary>
Public Class LicenseData
    Dim _FileBytes As Byte()

    Friend Sub New(ByVal _bytes As Byte())
        _FileBytes = _bytes
    End Sub

    ''' <summary>
    ''' Days the evaluation lasts.
    ''' </summary>
    Public ReadOnly Property ExpirationDays() As Integer
        Get
            Return 30
        End Get
    End Property

    ''' <summary>
    ''' Runs the evaluation allows.
    ''' </summary>
    Public ReadOnly Property Executions() As Integer
        Get
            Return 100
        End Get
    End Property

    ''' <summary>
    ''' Days since the first run.
    ''' </summary>
    Public Function ToDay() As Integer
        Return (Date.Today - Trial.FirstRun).Days
    End Function

    ''' <summary>
    ''' Runs counted so far, this one included.
    ''' </summary>
    Public Function ExecutionsDone() As Integer
        Return Trial.Runs
    End Function

    ''' <summary>
    ''' A loaded file cannot be verified without the key, so it stays NotChecked; without a file the
    ''' evaluation state is given by the days and runs.
    ''' </summary>
    Public Function GetLicenseState() As LicenseStatus
        If _FileBytes IsNot Nothing Then Return LicenseStatus.NotChecked
        If ToDay() >= ExpirationDays OrElse ExecutionsDone() > Executions Then Return LicenseStatus.EvaluationExpired
        Return LicenseStatus.EvaluationMode
    End Function
End Class

''' <summary>
''' Loads a licence file and gives the current licence.
''' </summary>
Public NotInheritable Class Licensing
    Shared _Data As LicenseData

    ''' <summary>
    ''' Reads the licence file; it becomes the current licence.
    ''' </summary>
    Public Shared Function Load(ByVal _path As String) As LicenseData
        _Data = New LicenseData(IO.File.ReadAllBytes(_path))
        Return _Data
    End Function

    ''' <summary>
    ''' The licence last loaded, or the evaluation when none was.
    ''' </summary>
    Public Shared Function GetLicenseData() As LicenseData
        If _Data Is Nothing Then _Data = New LicenseData(Nothing)
        Return _Data
    End Function
End Class

''' <summary>
''' The evaluation record, a file beside the program holding the first run's date and the runs
''' counted. Read once per process, which counts one run.
''' </summary>
Friend Module Trial
    Friend FirstRun As Date
    Friend Runs As Integer

    Sub New()
        Dim _file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IntelliLock.trial")
        FirstRun = Date.Today
        If IO.File.Exists(_file) Then
            Dim _lines() As String = IO.File.ReadAllLines(_file)
            FirstRun = Date.ParseExact(_lines(0), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            Runs = CInt(_lines(1))
        End If
        Runs += 1
        IO.File.WriteAllLines(_file, {FirstRun.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture), CStr(Runs)})
    End Sub
End Module

End Namespace
