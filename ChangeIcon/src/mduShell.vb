''' <summary>
''' The Windows shell's change notice, which RemoveFolderIcon sends so that folder icons are read
''' again. Only the values the program sends are declared.
''' </summary>
Public Module mduShell
    Public Declare Sub SHChangeNotify Lib "shell32.dll" (ByVal wEventId As HChangeNotifyEventID, ByVal uFlags As HChangeNotifyFlags, ByVal dwItem1 As IntPtr, ByVal dwItem2 As IntPtr)

    Public Enum HChangeNotifyEventID
        ''' <summary>
        ''' A file type association changed: the shell refreshes every icon.
        ''' </summary>
        SHCNE_ASSOCCHANGED = &H8000000
    End Enum

    Public Enum HChangeNotifyFlags
        ''' <summary>
        ''' The two items are ITEMIDLIST pointers (here both are null).
        ''' </summary>
        SHCNF_IDLIST = &H0
    End Enum
End Module
