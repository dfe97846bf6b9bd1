''' <summary>
''' Holds the messages that Change shows: msgInvalidPath when the folder does not exist, msgError
''' when applying the icon fails.
''' </summary>
Public Class frmMes

End Class
