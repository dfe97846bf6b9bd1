Namespace TelmeTo
''' <summary>
''' Text direction by the language setting.
''' </summary>
Public Module mduDirection

    ''' <summary>
    ''' Turns a control right-to-left when the language setting is Persian; its layout controls
    ''' with RightToLeftMirroringApplied mirror with it. Any other language leaves it as it is.
    ''' </summary>
    Public Sub CheckDir(ByVal _Control As Control)
        If mduCodes.Settings.Language.Contains("فار") Then _Control.RightToLeft = RightToLeft.Yes
    End Sub

End Module
End Namespace
