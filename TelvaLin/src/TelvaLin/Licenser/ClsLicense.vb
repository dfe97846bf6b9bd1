
Namespace TelvaLin.Licenser
''' <summary>
''' Gives the licence that Licensing.Load loaded.
''' </summary>
Public Class ClsLicense
    ''' <summary>
    ''' The current licence: the one last loaded, or the evaluation when none was.
    ''' </summary>
    Public Shared Function GetLicense() As LicenseData
        Return Licensing.GetLicenseData()
    End Function
End Class
End Namespace
