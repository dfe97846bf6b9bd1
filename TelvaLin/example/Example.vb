''' <summary>
''' The library's example: the licence is refused, so ShowMessage shows the trial alert.
''' </summary>
Module Example
    Sub Main()
        Dim _licenser As New TelvaLin.Licenser.Licenser
        _licenser.Software = "TelvaLin Example"
        _licenser.Version = "1.0"
        _licenser.ShowMessage()
    End Sub
End Module
