' Holds the licensing settings and status as module-level state, shared by everything in the
' process that uses this library, so a value set through one Licenser component is seen by all of
' them. The enums define the language choice, the lock modes, the results ShowMessage returns and
' the form styles. Most members are plain get/set pairs over private fields with fixed defaults.
' The two helper functions instead compute remaining days and remaining executions from the
' licensing data each time they are called.
Namespace TelvaLin.Licenser
Public Module mduGeneralParameters

    ''' <summary>
    ''' Licenser.ShowMessage compares only against English, so any other value picks the Farsi
    ''' alert.
    ''' </summary>
    Enum Languages
        English
        Persian
    End Enum

    ''' <summary>
    ''' Type of Licenser.LockMode, which defaults to Custom.
    ''' </summary>
    Enum LockModes
        Custom
        Days
        Dates
        Executions
        TotalTime
        DaysExe
    End Enum
    ''' <summary>
    ''' The implicit values are ExitApplication = 0 and ExitWindow = 1. Licenser.ShowMessage can
    ''' also return 2, which has no name here.
    ''' </summary>
    Enum CustomDialogResults
        ExitApplication
        ExitWindow
    End Enum
    Enum FormStyle
        Evaluation
        Expired
        Actived
        WrongDate
    End Enum


#Region "Software Parameters"
    'header text
    Public Property SoftwareIcon() As Icon
        Get
            Return _SoftwareIcon
        End Get
        Set(value As Icon)
            _SoftwareIcon = value
        End Set
    End Property
    ''' <summary>
    ''' Filled through Licenser.Icon and stays Nothing until it is set.
    ''' </summary>
    Dim _SoftwareIcon As Icon = Nothing
    'logo
    Public Property SoftwareLogo() As Image
        Get
            Return _SoftwareLogo
        End Get
        Set(value As Image)
            _SoftwareLogo = value
        End Set
    End Property
    Dim _SoftwareLogo As Image = Nothing
    'name
    Public Property SoftwareName() As String
        Get
            Return _SoftwareName
        End Get
        Set(value As String)
            _SoftwareName = value
        End Set
    End Property
    ''' <summary>
    ''' The string settings start empty rather than Nothing, so string comparisons on them do not
    ''' need a null check.
    ''' </summary>
    Dim _SoftwareName As String = ""
    'version
    Public Property SoftwareVersion() As String
        Get
            Return _SoftwareVersion
        End Get
        Set(value As String)
            _SoftwareVersion = value
        End Set
    End Property
    Dim _SoftwareVersion As String = ""

    Public Property SoftwareDescription() As String
        Get
            Return _SoftwareDescription
        End Get
        Set(value As String)
            _SoftwareDescription = value
        End Set
    End Property
    Dim _SoftwareDescription As String = ""
    'Lic Ecxt
    Public Property LicenseExtension() As String
        Get
            Return _LicenseExtension
        End Get
        Set(value As String)
            _LicenseExtension = value
        End Set
    End Property

    Dim _LicenseExtension As String = ""
    'base path
    Public Property BasePath() As String
        Get
            Return _BasePath
        End Get
        Set(value As String)
            _BasePath = value
        End Set
    End Property

    ''' <summary>
    ''' Evaluated once, when the module is first used, so it holds the application directory from
    ''' that moment; after that it changes only through the setter.
    ''' </summary>
    Dim _BasePath As String = My.Application.Info.DirectoryPath

#End Region
    'variables
    Dim _SoftwareActivated As Boolean = False
    Public Property SoftwareActivated() As Boolean
        Get
            Return _SoftwareActivated
        End Get
        Set(value As Boolean)
            _SoftwareActivated = value
        End Set
    End Property


    ''' <summary>
    ''' Like the other Is* flags, this starts as False. The exceptions are IsStartUp and
    ''' IsTrialAvailable, which start as True. The module only stores these flags and derives
    ''' nothing from them.
    ''' </summary>
    Dim _IsExpirationDays As Boolean = False
    Public Property IsExpirationDays() As Boolean
        Get
            Return _IsExpirationDays
        End Get
        Set(value As Boolean)
            _IsExpirationDays = value
        End Set
    End Property

    Dim _IsExpirationDate As Boolean = False
    Public Property IsExpirationDate() As Boolean
        Get
            Return _IsExpirationDate
        End Get
        Set(value As Boolean)
            _IsExpirationDate = value
        End Set
    End Property

    Dim _IsExecutions As Boolean = False
    Public Property IsExecutions() As Boolean
        Get
            Return _IsExecutions
        End Get
        Set(value As Boolean)
            _IsExecutions = value
        End Set
    End Property
    Dim _IsRunTime As Boolean = False

    Public Property IsRunTime() As Boolean
        Get
            Return _IsRunTime
        End Get
        Set(value As Boolean)
            _IsRunTime = value
        End Set
    End Property

    Dim _IsGlobalTime As Boolean = False

    Public Property IsGlobalTime() As Boolean
        Get
            Return _IsGlobalTime
        End Get
        Set(value As Boolean)
            _IsGlobalTime = value
        End Set
    End Property
    Dim _IsInstances As Boolean = False

    Public Property IsInstances() As Boolean
        Get
            Return _IsInstances
        End Get
        Set(value As Boolean)
            _IsInstances = value
        End Set
    End Property

    Dim _IsCustom As Boolean = False
    Public Property IsCustom() As Boolean
        Get
            Return _IsCustom
        End Get
        Set(value As Boolean)
            _IsCustom = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed in the designer as Licenser.StartUp.
    ''' </summary>
    Dim _IsStartUp As Boolean = True
    Public Property IsStartUp() As Boolean
        Get
            Return _IsStartUp
        End Get
        Set(value As Boolean)
            _IsStartUp = value
        End Set
    End Property

    ''' <summary>
    ''' ExpirationDays is backed by _ExpirationTime. This setting is separate from the licensing
    ''' data's own ExpirationDays, which is what _GetRemaingDays reads.
    ''' </summary>
    Dim _ExpirationTime As Integer = 0
    Public Property ExpirationDays() As Integer
        Get
            Return _ExpirationTime
        End Get
        Set(value As Integer)
            _ExpirationTime = value
        End Set
    End Property
    ''' <summary>
    ''' Subtracts the licensing data's ToDay() from its ExpirationDays, fetching the data object
    ''' once for each value. For example, ExpirationDays 30 and ToDay() 12 give 18. Nothing clamps
    ''' the result, so it turns negative once ToDay() exceeds ExpirationDays.
    ''' </summary>
    Function _GetRemaingDays() As Integer
        Dim tBox As Integer = Licensing.GetLicenseData().ExpirationDays
        Dim con As Integer = Licensing.GetLicenseData().ToDay()
        Dim _TotalDays As Integer = tBox - con
        Return _TotalDays
    End Function

    ''' <summary>
    ''' Works the same way for run counts: Executions 50 and ExecutionsDone() 20 give 30. The result
    ''' goes below zero if more runs were done than allowed.
    ''' </summary>
    Function _GetRemaingExecution() As Integer
        Dim all As Integer = Licensing.GetLicenseData().Executions
        Dim con As Integer = Licensing.GetLicenseData().ExecutionsDone()
        Dim _TotalDays As Integer = all - con
        Return _TotalDays
    End Function

    ''' <summary>
    ''' For a Date, Nothing gives the type's default value, Date.MinValue, not a null reference.
    ''' </summary>
    Dim _ExpirationDate As Date = Nothing
    Public Property ExpirationDate() As Date
        Get
            Return _ExpirationDate
        End Get
        Set(value As Date)
            _ExpirationDate = value
        End Set
    End Property
    ''' <summary>
    ''' The numeric limits all start at 0 and are only stored here; the remaining-count helpers read
    ''' their figures from the licensing data instead.
    ''' </summary>
    Dim _Executions As Integer = 0
    Public Property Executions() As Integer
        Get
            Return _Executions
        End Get
        Set(value As Integer)
            _Executions = value
        End Set
    End Property
    Dim _Runtime As Integer = 0
    Public Property Runtime() As Integer
        Get
            Return _Runtime
        End Get
        Set(value As Integer)
            _Runtime = value
        End Set
    End Property
    Dim _GlobalTime As Integer = 0
    Public Property GlobalTime() As Integer
        Get
            Return _GlobalTime
        End Get
        Set(value As Integer)
            _GlobalTime = value
        End Set
    End Property
    Dim _Instances As Integer = 0
    Public Property Instances() As Integer
        Get
            Return _Instances
        End Get
        Set(value As Integer)
            _Instances = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as True, so a trial is considered available until something clears it.
    ''' </summary>
    Dim _IsTrialAvailable As Boolean = True
    Public Property IsTrialAvailable() As Boolean
        Get
            Return _IsTrialAvailable
        End Get
        Set(value As Boolean)
            _IsTrialAvailable = value
        End Set
    End Property

    Dim _IsExpired As Boolean = False
    Public Property IsExpired() As Boolean
        Get
            Return _IsExpired
        End Get
        Set(value As Boolean)
            _IsExpired = value
        End Set
    End Property

    Public Property CustomResults() As CustomDialogResults
        Get
            Return _CustomResults
        End Get
        Set(value As CustomDialogResults)
            _CustomResults = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as ExitWindow, the value 1.
    ''' </summary>
    Dim _CustomResults As CustomDialogResults = CustomDialogResults.ExitWindow

    Public Property Background() As Image
        Get

            Return _Background
        End Get
        Set(value As Image)
            _Background = value
        End Set
    End Property
    Dim _Background As Image = Nothing
    Public Property Language() As Languages
        Get

            Return _Language
        End Get
        Set(value As Languages)
            _Language = value
        End Set
    End Property
    ''' <summary>
    ''' English by default, which makes ShowMessage show the English alert unless the language is
    ''' changed.
    ''' </summary>
    Dim _Language As Languages = Languages.English


    ''' <summary>
    ''' Starts empty, with no country chosen.
    ''' </summary>
    Dim _DefaultCountry As String = ""
    Public Property DefaultCountry() As String
        Get

            Return _DefaultCountry
        End Get
        Set(value As String)
            _DefaultCountry = value
        End Set
    End Property

End Module
End Namespace
