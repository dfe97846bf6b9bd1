
Namespace TelvaLin.Licenser
''' <summary>
''' Names the licence code shares.
''' </summary>
Public Module mduConstants
    ''' <summary>
    ''' The licence file's name, put straight after the program folder and followed by "_license".
    ''' </summary>
    Public Const _LicenseName As String = "\TelvaLin"
End Module
End Namespace
