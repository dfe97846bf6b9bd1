' Wraps the license check in a designer component, with most property grid settings writing
' through to the shared mduGeneralParameters module, so every Licenser instance and the licensing
' forms see the same name, logo, icon, version, extension, description and start-up flag. The lock
' mode and the four advertisement images stay on each instance instead. ShowMessage reads the
' license state through _GetLicenseState and then opens either the license information window or a
' trial alert in the module's chosen language. When the information window's activation form
' raises SoftwareActivated, the component re-raises it to the host as ProductActivated.
Imports IntelliLock.Licensing

Namespace TelvaLin.Licenser
<System.Drawing.ToolboxBitmap(GetType(Licenser), "TelvaLinLicenseMng.bmp")> _
Public Class Licenser
    Inherits System.ComponentModel.Component

#Region "Design Properties"



    '_______________window options
    <System.ComponentModel.Category("Window Options"), _
   System.ComponentModel.Description("Lock Base Mode")> _
    Public Property LockMode() As mduGeneralParameters.LockModes
        Get
            Return _LockMode
        End Get
        Set(ByVal value As mduGeneralParameters.LockModes)
            _LockMode = value
        End Set
    End Property
    ''' <summary>
    ''' Kept on this instance rather than in the shared module, unlike the other window options; it
    ''' starts as Custom.
    ''' </summary>
    Dim _LockMode As mduGeneralParameters.LockModes = mduGeneralParameters.LockModes.Custom

    <System.ComponentModel.Category("Window Options"), _
    System.ComponentModel.Description("Software Logo")> _
    Public Property Logo() As Image
        Get
            ' Reads the module-wide SoftwareLogo, so setting Logo on one Licenser changes it for
            ' all of them; ShowMessage copies it onto the alert form's logo box.
            Return SoftwareLogo
        End Get
        Set(ByVal value As Image)
            SoftwareLogo = value
        End Set
    End Property


    <System.ComponentModel.Category("Window Options"), _
  System.ComponentModel.Description("Software Icon")> _
    Public Property Icon() As Icon
        Get
            ' Shared through the module's SoftwareIcon, like the other window options except
            ' LockMode.
            Return SoftwareIcon
        End Get
        Set(ByVal value As Icon)
            SoftwareIcon = value
        End Set
    End Property

    <System.ComponentModel.Category("Window Options"), _
    System.ComponentModel.Description("Software Name")> _
    Public Property Software() As String
        Get
            Return SoftwareName
        End Get
        Set(ByVal value As String)
            SoftwareName = value
        End Set
    End Property

    <System.ComponentModel.Category("Window Options"), _
System.ComponentModel.Description("Software Version")> _
    Public Property Version() As String
        Get
            Return SoftwareVersion
        End Get
        Set(ByVal value As String)
            SoftwareVersion = value
        End Set
    End Property

    <System.ComponentModel.Category("Window Options"), _
System.ComponentModel.Description("License File Extension (e.g. *.fib_license)")> _
    Public Property Extension() As String
        Get
            Return LicenseExtension
        End Get
        Set(ByVal value As String)
            ' Stored in the module's LicenseExtension; _GetLicenseState builds its file name from
            ' mduConstants._LicenseName and a fixed "_license" suffix, not from this property.
            LicenseExtension = value
        End Set
    End Property

    <System.ComponentModel.Category("Window Options"), _
System.ComponentModel.Description("Software Description - Old Lock Not Usable")> _
    Public Property Description() As String
        Get
            Return SoftwareDescription
        End Get
        Set(ByVal value As String)
            SoftwareDescription = value
        End Set
    End Property


    '_________________
    '____________images
    <System.ComponentModel.Category("Advertisement"), _
    System.ComponentModel.Description("Image Size 328;248")> _
    Public Property Advertise_0() As Image
        Get
            Return _Advertise_0
        End Get
        Set(value As Image)
            _Advertise_0 = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the first advertisement slot. Like the other three slots it belongs to
    ''' this instance, and ShowMessage copies all four onto both alert forms on every call.
    ''' </summary>
    Dim _Advertise_0 As Image = Nothing

    <System.ComponentModel.Category("Advertisement"),
System.ComponentModel.Description("Image Size 328;122")> _
    Public Property Advertise_1() As Image
        Get
            Return _Advertise_1
        End Get
        Set(value As Image)
            _Advertise_1 = value
        End Set
    End Property
    Dim _Advertise_1 As Image = Nothing


    <System.ComponentModel.Category("Advertisement"),
System.ComponentModel.Description("Image Size 328;122")> _
    Public Property Advertise_2() As Image
        Get
            Return _Advertise_2
        End Get
        Set(value As Image)
            _Advertise_2 = value
        End Set
    End Property
    Dim _Advertise_2 As Image = Nothing


    <System.ComponentModel.Category("Advertisement"), _
System.ComponentModel.Description("Image Size 326;118")> _
    Public Property Advertise_3() As Image
        Get
            Return _Advertise_3
        End Get
        Set(value As Image)
            _Advertise_3 = value
        End Set
    End Property
    Dim _Advertise_3 As Image = Nothing

    <System.ComponentModel.Category("Load Mode")>
    Public Property StartUp() As Boolean
        Get
            ' Maps to the module's IsStartUp, which defaults to True.
            Return IsStartUp
        End Get
        Set(ByVal value As Boolean)
            IsStartUp = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Raised only by _Activated, which relays the activation form's SoftwareActivated event.
    ''' </summary>
    Public Event ProductActivated()

    ''' <summary>
    ''' Returns the state as Object, and ShowMessage compares it against LicenseStatus values.
    ''' </summary>
    Function _GetLicenseState(Optional ByVal _path As String = "") As Object
        ' With no argument, the search starts in the application's directory.
        If _path = "" Then _path = My.Application.Info.DirectoryPath
        ' The path, the license name and "_license" are joined with no separator added between
        ' them, so the caller's path text is used exactly as given.
        If FileIO.FileSystem.FileExists((_path & mduConstants._LicenseName & "_license")) Then

            ' When the license file exists, it is loaded first and the state comes from ClsLicense
            ' rather than from the embedded licensing data.
            Licensing.Load(_path & mduConstants._LicenseName & "_license")
            Return ClsLicense.GetLicense().GetLicenseState()
        Else
            Return Licensing.GetLicenseData().GetLicenseState()
        End If

    End Function
    ''' <summary>
    ''' WithEvents lets _Activated handle this form's SoftwareActivated event; the field stays
    ''' Nothing until ShowLicenseInfo assigns it.
    ''' </summary>
    Private WithEvents _frmMain As frmMain

    Sub _Activated() Handles _frmMain.SoftwareActivated
        RaiseEvent ProductActivated()
    End Sub


    ''' <summary>
    ''' The result of the trial alert dialog is never read, because every non-licensed state returns
    ''' ExitApplication once the alert closes. The Licensed branch and the Case Else branch both
    ''' return the raw value 2.
    ''' </summary>
    Function ShowMessage(Optional ByVal _owner As Object = Nothing) As mduGeneralParameters.CustomDialogResults
        ' Both language versions are built on every call, even though at most one of them is
        ' shown.
        Dim EnglishTrialAlert As New frmTrialAlert
        Dim FarsiTrialAlert As New frmTrialAlertFa

        With EnglishTrialAlert
            .Advertise_0 = Advertise_0
            .Advertise_1 = Advertise_1
            .Advertise_2 = Advertise_2
            .Advertise_3 = Advertise_3

        End With

        ' The Farsi form gets the same four images, so either language shows identical
        ' advertising.
        With FarsiTrialAlert
            .Advertise_0 = Advertise_0
            .Advertise_1 = Advertise_1
            .Advertise_2 = Advertise_2
            .Advertise_3 = Advertise_3


        End With
        Select Case _GetLicenseState()
            ' A valid license opens the information window first and returns only after that modal
            ' dialog closes.
            Case LicenseStatus.Licensed
                ShowLicenseInfo()
                ' The raw value 2 is distinct from both named members, ExitApplication (0) and
                ' ExitWindow (1).
                Return CType(2, mduGeneralParameters.CustomDialogResults)
            Case LicenseStatus.EvaluationMode
                ' Only English is tested here, so Persian or any other Languages value falls
                ' through to the Farsi form.
                If Language = mduGeneralParameters.Languages.English Then
                    EnglishTrialAlert.pbLogo.Image = Logo
                    EnglishTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                Else
                    FarsiTrialAlert.pbLogo.Image = Logo
                    FarsiTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                End If

            ' An unchecked state is treated like an evaluation: the alert is shown and the
            ' application is told to exit.
            Case LicenseStatus.NotChecked

                If Language = mduGeneralParameters.Languages.English Then
                    EnglishTrialAlert.pbLogo.Image = Logo
                    EnglishTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                Else
                    FarsiTrialAlert.pbLogo.Image = Logo
                    FarsiTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                End If

            Case LicenseStatus.EvaluationExpired

                If Language = mduGeneralParameters.Languages.English Then
                    EnglishTrialAlert.pbLogo.Image = Logo
                    EnglishTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                Else
                    FarsiTrialAlert.pbLogo.Image = Logo
                    FarsiTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                End If
            ' An expired full license gets the same trial alert as an expired evaluation.
            Case LicenseStatus.FullVersionExpired
                If Language = mduGeneralParameters.Languages.English Then
                    EnglishTrialAlert.pbLogo.Image = Logo
                    EnglishTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                Else
                    FarsiTrialAlert.pbLogo.Image = Logo
                    FarsiTrialAlert.ShowDialog()

                    Return mduGeneralParameters.CustomDialogResults.ExitApplication
                End If
            ' Any state not listed above, including one that matches none of the LicenseStatus
            ' cases, returns the raw value 2, the same as Licensed.
            Case Else
                Return CType(2, mduGeneralParameters.CustomDialogResults)

        End Select


    End Function
    Sub ShowLicenseInfo()
        ' The state is discarded; the call is made so that a license file present in the
        ' application directory is loaded before the window opens.
        _GetLicenseState()
        Dim infoForm As New LicenseInfo
        ' The activation form must be assigned before ShowDialog, because activation happens while
        ' the dialog is open and only a form held in _frmMain has its event relayed.
        _frmMain = infoForm.ActivationForm
        infoForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the about window modally and returns when the user closes it.
    ''' </summary>
    Sub ShowAbout()
        Dim about As New SoftwareAbout.AboutForm
        about.ShowDialog()
    End Sub
End Class

End Namespace
