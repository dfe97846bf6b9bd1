' Stand-in for the DevExpress WinForms controls (DevExpress.Utils), written on WinForms from what
' the project's files call.

Namespace Utils
''' <summary>
''' A three-state Boolean.
''' </summary>
Public Enum DefaultBoolean
    [True]
    [False]
    [Default]
End Enum

''' <summary>
''' Where a layout item shows its caption.
''' </summary>
Public Enum Locations
    [Default]
    Left
    Top
    Right
    Bottom
End Enum

''' <summary>
''' Vertical alignment of a text.
''' </summary>
Public Enum VertAlignment
    [Default]
    Top
    Center
    Bottom
End Enum

''' <summary>
''' A key combination for an editor button.
''' </summary>
Public Class KeyShortcut
    Public Sub New(ByVal key As Keys)
        Me.Key = key
    End Sub
    Public ReadOnly Property Key As Keys
End Class

''' <summary>
''' A tool tip; shown by nothing here.
''' </summary>
Public Class SuperToolTip
End Class

''' <summary>
''' Which appearance settings are in use.
''' </summary>
Public Class AppearanceOptions
    Public Property UseFont As Boolean
    Public Property UseTextOptions As Boolean
End Class

''' <summary>
''' Text alignment of an appearance.
''' </summary>
Public Class TextOptions
    Public Property VAlignment As VertAlignment
End Class

''' <summary>
''' Font and text settings of a control part; Changed tells its owner.
''' </summary>
Public Class AppearanceObject
    Dim _font As Font
    Public Event Changed As EventHandler

    Public Property Font As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Set
    End Property
    Public ReadOnly Property Options As New AppearanceOptions
    Public ReadOnly Property TextOptions As New TextOptions
End Class

''' <summary>
''' The appearance of an editor button.
''' </summary>
Public Class SerializableAppearanceObject
    Inherits AppearanceObject
End Class
End Namespace
