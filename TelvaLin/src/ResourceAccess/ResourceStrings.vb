Namespace ResourceAccess

Partial Public Module ResourceStrings

    ''' <summary>
    ''' The string stored under the given number in the resources, or Nothing when they hold none.
    ''' </summary>
    Public Function GetString(ByVal _number As Integer) As String
        Return ResourceManager.GetString(CStr(_number), resourceCulture)
    End Function

End Module
End Namespace
