' Stand-in for the DevExpress WinForms controls (DevExpress.XtraLayout), written on WinForms from
' what the project's files call.

Namespace XtraLayout.Utils
''' <summary>
''' Imitates the DevExpress layout control on plain WinForms. LayoutControl hands its client
''' rectangle to its Root group. Each group turns its items' designed Location and Size into bounds:
''' it lets a hidden item's neighbour take its place, stretches items at the right or bottom edge,
''' and mirrors them when RightToLeft is Yes. Each LayoutControlItem then places its caption and
''' sets its Control's bounds and visibility. Most property setters, changes to a group's items,
''' resizing, EndInit and RightToLeft changes all lay everything out again. Painting draws only
''' captions and simple group frames.
''' </summary>
Public Enum LayoutVisibility
    Always
    Never
    OnlyInCustomization
    OnlyInRuntime
End Enum

''' <summary>
''' Space inside a layout item or group.
''' </summary>
Public Structure Padding
    Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
        Me.Left = left
        Me.Right = right
        Me.Top = top
        Me.Bottom = bottom
    End Sub
    Public Property Left As Integer
    Public Property Right As Integer
    Public Property Top As Integer
    Public Property Bottom As Integer
End Structure
End Namespace

Namespace XtraLayout
Public Enum SizeConstraintsType
    [Default]
    Custom
    SupportHorzAlignment
End Enum

Public Class OptionsView
    Public Property RightToLeftMirroringApplied As Boolean
End Class

Public Class OptionsCustomizationForm
    Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
End Class

Public Class OptionsItemText
    Public Property TextToControlDistance As Integer = 5
End Class

''' <summary>
''' A container that places its controls by the items of its Root group and draws their captions
''' and group frames. It lays out again when an item changes, at EndInit and when it resizes.
''' With RightToLeft Yes the layout is mirrored: captions stand right of their controls.
''' </summary>
Public Class LayoutControl
    Inherits Control
    Implements ISupportInitialize
    Dim _root As LayoutControlGroup
    Dim _initializing As Boolean
    Dim _arranging As Boolean

    Public Sub New()
        DoubleBuffered = True
        SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' AllowCustomization is only stored here, and this stub offers no runtime customization menu
    ''' or form, whereas the DevExpress control lets the user rearrange the layout while it is True.
    ''' </summary>
    Public Property AllowCustomization As Boolean = True
    Public ReadOnly Property OptionsView As New OptionsView
    Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm

    Public Property Root As LayoutControlGroup
        Get
            Return _root
        End Get
        Set(ByVal value As LayoutControlGroup)
            _root = value
            If value IsNot Nothing Then value._owner = Me
            Arrange()
        End Set
    End Property

    ''' <summary>
    ''' Places every item of Root in the client area.
    ''' </summary>
    Friend Sub Arrange()
        If _root Is Nothing OrElse _initializing OrElse _arranging Then Return
        _arranging = True
        Try
            _root.Arrange(ClientRectangle, True)
        Finally
            _arranging = False
        End Try
        Invalidate()
    End Sub

    Friend ReadOnly Property Mirrored As Boolean
        Get
            Return RightToLeft = RightToLeft.Yes
        End Get
    End Property

    ''' <summary>
    ''' How captions are drawn: from the right when mirrored.
    ''' </summary>
    Friend ReadOnly Property TextFlags As TextFormatFlags
        Get
            Return TextFormatFlags.EndEllipsis Or If(Mirrored, TextFormatFlags.Right Or TextFormatFlags.RightToLeft, TextFormatFlags.Left)
        End Get
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        _initializing = True
    End Sub
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        _initializing = False
        Arrange()
    End Sub

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Arrange()
    End Sub
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        Arrange()
    End Sub
    Protected Overrides Sub OnRightToLeftChanged(ByVal e As EventArgs)
        MyBase.OnRightToLeftChanged(e)
        Arrange()
    End Sub
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        Arrange()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _root IsNot Nothing Then _root.Paint(e.Graphics, Font, ForeColor)
    End Sub
End Class

''' <summary>
''' An item of a layout: its Location and Size are in its group's inner area.
''' </summary>
Public Class BaseLayoutItem
    Inherits Component
    Implements ISupportInitialize
    Friend _parent As LayoutControlGroup
    Friend _bounds As Rectangle
    Friend _shown As Boolean
    Dim _location As Point
    Dim _size As Size
    Dim _text As String = ""
    Dim _textVisible As Boolean = True
    Dim _textSize As Size
    Dim _textLocation As Global.DevExpress.Utils.Locations
    Dim _visibility As Utils.LayoutVisibility
    Dim _enabled As Boolean = True
    Dim _padding As New Utils.Padding(2, 2, 2, 2)

    Public Property Name As String
    ''' <summary>
    ''' MinSize is never read in this stub, and MaxSize only decides whether an edge item moves
    ''' instead of stretching; DevExpress enforces both limits on the item's size when
    ''' SizeConstraintsType is Custom.
    ''' </summary>
    Public Property MinSize As Size
    Public Property MaxSize As Size
    Public Property SizeConstraintsType As SizeConstraintsType
    Public Property AllowHotTrack As Boolean = True
    Public ReadOnly Property AppearanceItemCaption As New Global.DevExpress.Utils.AppearanceObject

    Public Property Location As Point
        Get
            Return _location
        End Get
        Set(ByVal value As Point)
            _location = value
            OnChanged()
        End Set
    End Property
    Public Property Size As Size
        Get
            Return _size
        End Get
        Set(ByVal value As Size)
            _size = value
            OnChanged()
        End Set
    End Property
    Public Property Text As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = If(value, "")
            OnChanged()
        End Set
    End Property
    Public Property TextVisible As Boolean
        Get
            Return _textVisible
        End Get
        Set(ByVal value As Boolean)
            _textVisible = value
            OnChanged()
        End Set
    End Property
    ''' <summary>
    ''' The room for the caption; empty measures the caption.
    ''' </summary>
    Public Property TextSize As Size
        Get
            Return _textSize
        End Get
        Set(ByVal value As Size)
            _textSize = value
            OnChanged()
        End Set
    End Property
    Public Property TextLocation As Global.DevExpress.Utils.Locations
        Get
            Return _textLocation
        End Get
        Set(ByVal value As Global.DevExpress.Utils.Locations)
            _textLocation = value
            OnChanged()
        End Set
    End Property
    Public Property Padding As Utils.Padding
        Get
            Return _padding
        End Get
        Set(ByVal value As Utils.Padding)
            _padding = value
            OnChanged()
        End Set
    End Property
    ''' <summary>
    ''' Never (or OnlyInCustomization) hides the item and its control; its place goes to a
    ''' neighbour of the same width or height.
    ''' </summary>
    Public Property Visibility As Utils.LayoutVisibility
        Get
            Return _visibility
        End Get
        Set(ByVal value As Utils.LayoutVisibility)
            _visibility = value
            OnChanged()
        End Set
    End Property
    ''' <summary>
    ''' Enables or disables the item's control (a group's: those of all its items).
    ''' </summary>
    Public Property Enabled As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal value As Boolean)
            _enabled = value
            ApplyEnabled(value)
            OnChanged()
        End Set
    End Property

    Friend ReadOnly Property Hidden As Boolean
        Get
            Return _visibility = Utils.LayoutVisibility.Never OrElse _visibility = Utils.LayoutVisibility.OnlyInCustomization
        End Get
    End Property

    Friend Overridable ReadOnly Property Owner As LayoutControl
        Get
            Return If(_parent Is Nothing, Nothing, _parent.Owner)
        End Get
    End Property

    Friend Sub OnChanged()
        Dim _owner = Owner
        If _owner IsNot Nothing Then _owner.Arrange()
    End Sub

    Protected Overridable Sub ApplyEnabled(ByVal value As Boolean)
    End Sub

    ''' <summary>
    ''' Takes the place the group gives the item (in LayoutControl coordinates).
    ''' </summary>
    Friend Overridable Sub Arrange(ByVal bounds As Rectangle, ByVal shown As Boolean)
        _bounds = bounds
        _shown = shown
    End Sub

    Friend Overridable Sub Paint(ByVal g As Graphics, ByVal font As Font, ByVal foreColor As Color)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        OnChanged()
    End Sub
End Class

''' <summary>
''' Places its Control, with its caption left of it or above it (TextLocation Top).
''' </summary>
Public Class LayoutControlItem
    Inherits BaseLayoutItem
    Dim _control As System.Windows.Forms.Control
    Dim _captionBounds As Rectangle

    Public Property Control As System.Windows.Forms.Control
        Get
            Return _control
        End Get
        Set(ByVal value As System.Windows.Forms.Control)
            _control = value
            OnChanged()
        End Set
    End Property

    Protected Overrides Sub ApplyEnabled(ByVal value As Boolean)
        If _control IsNot Nothing Then _control.Enabled = value
    End Sub

    Friend Overrides Sub Arrange(ByVal bounds As Rectangle, ByVal shown As Boolean)
        MyBase.Arrange(bounds, shown)
        _captionBounds = Rectangle.Empty
        If _control Is Nothing Then Return
        Dim _owner = Owner
        If _control.Parent IsNot _owner Then _owner.Controls.Add(_control)
        Dim _area As New Rectangle(bounds.X + Padding.Left, bounds.Y + Padding.Top, bounds.Width - Padding.Left - Padding.Right, bounds.Height - Padding.Top - Padding.Bottom)
        ' An editor keeps its designed height when the item grows taller.
        If TypeOf _control Is XtraEditors.BaseEdit AndAlso Size.Height > 0 AndAlso bounds.Height > Size.Height Then _area.Height -= bounds.Height - Size.Height
        If TextVisible Then
            Dim _textSize = If(TextSize.IsEmpty, TextRenderer.MeasureText(Text, _owner.Font), TextSize)
            Dim _gap = If(_parent Is Nothing, 5, _parent.OptionsItemText.TextToControlDistance)
            If TextLocation = Global.DevExpress.Utils.Locations.Top Then
                _captionBounds = New Rectangle(_area.X, _area.Y, _area.Width, _textSize.Height)
                _area = New Rectangle(_area.X, _area.Y + _textSize.Height + _gap, _area.Width, _area.Height - _textSize.Height - _gap)
            Else
                _captionBounds = New Rectangle(If(_owner.Mirrored, _area.Right - _textSize.Width, _area.X), _area.Y, _textSize.Width, _area.Height)
                _area = New Rectangle(If(_owner.Mirrored, _area.X, _area.X + _textSize.Width + _gap), _area.Y, _area.Width - _textSize.Width - _gap, _area.Height)
            End If
        End If
        _control.SetBounds(_area.X, _area.Y, Math.Max(0, _area.Width), Math.Max(0, _area.Height))
        _control.Visible = shown
    End Sub

    Friend Overrides Sub Paint(ByVal g As Graphics, ByVal font As Font, ByVal foreColor As Color)
        If Not _shown OrElse _captionBounds.IsEmpty Then Return
        Dim _flags = Owner.TextFlags Or If(AppearanceItemCaption.TextOptions.VAlignment = Global.DevExpress.Utils.VertAlignment.Top, TextFormatFlags.Top, TextFormatFlags.VerticalCenter)
        TextRenderer.DrawText(g, Text, If(AppearanceItemCaption.Font, font), _captionBounds, If(_control.Enabled, foreColor, SystemColors.GrayText), _flags)
    End Sub
End Class

''' <summary>
''' Empty room in a layout.
''' </summary>
Public Class EmptySpaceItem
    Inherits BaseLayoutItem
End Class

''' <summary>
''' The items of a group; adding one makes the group its parent.
''' </summary>
Public Class LayoutGroupItemCollection
    Inherits Collection(Of BaseLayoutItem)
    Dim _group As LayoutControlGroup

    Friend Sub New(ByVal group As LayoutControlGroup)
        _group = group
    End Sub

    Public Sub AddRange(ByVal items As BaseLayoutItem())
        For Each _item In items
            Add(_item)
        Next
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseLayoutItem)
        item._parent = _group
        MyBase.InsertItem(index, item)
        _group.OnChanged()
    End Sub
    Protected Overrides Sub RemoveItem(ByVal index As Integer)
        Me(index)._parent = Nothing
        MyBase.RemoveItem(index)
        _group.OnChanged()
    End Sub
End Class

''' <summary>
''' A group of items. With GroupBordersVisible it draws a frame with its caption (when
''' TextVisible) at the top; its Padding lies inside the frame. Items touching the right or bottom
''' of the inner area stretch (or, with a custom MaxSize, move) when the group grows or shrinks.
''' </summary>
Public Class LayoutControlGroup
    Inherits BaseLayoutItem
    Friend _owner As LayoutControl
    Dim _groupBordersVisible As Boolean = True

    Public Sub New()
        Items = New LayoutGroupItemCollection(Me)
    End Sub

    Public ReadOnly Property Items As LayoutGroupItemCollection
    Public ReadOnly Property OptionsItemText As New OptionsItemText
    Public Property EnableIndentsWithoutBorders As Global.DevExpress.Utils.DefaultBoolean = Global.DevExpress.Utils.DefaultBoolean.Default
    Public Property GroupBordersVisible As Boolean
        Get
            Return _groupBordersVisible
        End Get
        Set(ByVal value As Boolean)
            _groupBordersVisible = value
            OnChanged()
        End Set
    End Property

    Friend Overrides ReadOnly Property Owner As LayoutControl
        Get
            Return If(_owner, MyBase.Owner)
        End Get
    End Property

    Protected Overrides Sub ApplyEnabled(ByVal value As Boolean)
        For Each _item In Items
            _item.Enabled = value
        Next
    End Sub

    Friend Overrides Sub Arrange(ByVal bounds As Rectangle, ByVal shown As Boolean)
        MyBase.Arrange(bounds, shown)
        Dim _side = If(_groupBordersVisible, 3, 0)
        Dim _top = If(_groupBordersVisible, If(TextVisible, 22, 3), 0)
        Dim _insetWidth = 2 * _side + Padding.Left + Padding.Right
        Dim _insetHeight = _top + _side + Padding.Top + Padding.Bottom
        Dim _inner As New Rectangle(bounds.X + _side + Padding.Left, bounds.Y + _top + Padding.Top, bounds.Width - _insetWidth, bounds.Height - _insetHeight)
        Dim _designed = If(Size.IsEmpty, _inner.Size, New Size(Size.Width - _insetWidth, Size.Height - _insetHeight))
        Dim _rects = Items.Select(Function(i) New Rectangle(i.Location, i.Size)).ToArray()
        ' A hidden item's place goes to the first visible item beside it with the same span.
        For i = 0 To Items.Count - 1
            If Not Items(i).Hidden Then Continue For
            For j = 0 To Items.Count - 1
                Dim a = _rects(j), b = _rects(i)
                If j <> i AndAlso Not Items(j).Hidden AndAlso ((a.X = b.X AndAlso a.Width = b.Width AndAlso (a.Bottom = b.Top OrElse a.Top = b.Bottom)) OrElse (a.Y = b.Y AndAlso a.Height = b.Height AndAlso (a.Right = b.Left OrElse a.Left = b.Right))) Then
                    _rects(j) = Rectangle.Union(a, b)
                    Exit For
                End If
            Next
        Next
        Dim _growWidth = _inner.Width - _designed.Width
        Dim _growHeight = _inner.Height - _designed.Height
        For i = 0 To Items.Count - 1
            Dim _item = Items(i)
            Dim _rect = _rects(i)
            Dim _custom = _item.SizeConstraintsType = SizeConstraintsType.Custom
            If _rect.Right >= _designed.Width Then
                If _custom AndAlso _item.MaxSize.Width > 0 Then _rect.X += _growWidth Else _rect.Width += _growWidth
            End If
            If _rect.Bottom >= _designed.Height Then
                If _custom AndAlso _item.MaxSize.Height > 0 Then _rect.Y += _growHeight Else _rect.Height += _growHeight
            End If
            If Owner.Mirrored Then _rect.X = _inner.Width - _rect.Right
            _rect.Offset(_inner.Location)
            _item.Arrange(_rect, shown AndAlso Not _item.Hidden)
        Next
    End Sub

    Friend Overrides Sub Paint(ByVal g As Graphics, ByVal font As Font, ByVal foreColor As Color)
        If Not _shown Then Return
        If _groupBordersVisible AndAlso _bounds.Width > 1 AndAlso _bounds.Height > 1 Then
            g.DrawRectangle(SystemPens.ControlDark, _bounds.X, _bounds.Y, _bounds.Width - 1, _bounds.Height - 1)
            If TextVisible Then
                Dim _header As New Rectangle(_bounds.X + 1, _bounds.Y + 1, _bounds.Width - 2, 20)
                g.FillRectangle(SystemBrushes.ControlLight, _header)
                _header.Inflate(-4, 0)
                TextRenderer.DrawText(g, Text, font, _header, If(Enabled, foreColor, SystemColors.GrayText), Owner.TextFlags Or TextFormatFlags.VerticalCenter)
            End If
        End If
        For Each _item In Items
            _item.Paint(g, font, foreColor)
        Next
    End Sub
End Class
End Namespace
