''' <summary>
''' Stands in for RunBoo.exe, the helper program that ChangeIcon starts from its own folder to make
''' the Windows shell refresh its icon cache. This machine has no Windows shell and no icon cache, so
''' it shows nothing and exits.
''' </summary>
Public Module RunBoo
    Public Sub Main()
    End Sub
End Module
