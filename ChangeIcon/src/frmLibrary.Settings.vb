Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' The folder of the system's own icons that frmLibrary lists in its WindowsIcons style;
        ''' a relative path is under the program's folder. Here it names the stand-in that the
        ''' build copies from stubs/WindowsIcons.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("WindowsIcons")>
        Public ReadOnly Property WindowsIconsFolder() As String
            Get
                Return CType(Me("WindowsIconsFolder"), String)
            End Get
        End Property
    End Class
End Namespace
