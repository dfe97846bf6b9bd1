' Stand-in for the DevExpress WinForms controls (DevExpress.XtraEditors), written on WinForms from
' what the project's files call.

Namespace XtraEditors.Controls
''' <summary>
''' The kind of an editor button; a button without caption or image shows a sign for its kind.
''' </summary>
Public Enum ButtonPredefines
    Glyph
    Ellipsis
    Combo
    DropDown
    Close
    Delete
    OK
    Plus
    Minus
    Undo
    Redo
    Up
    Down
    Left
    Right
    SpinUp
    SpinDown
    SpinLeft
    SpinRight
    Search
    Clear
End Enum

Public Enum CheckStyles
    Standard
    Radio
End Enum

''' <summary>
''' Standard lets the user type; the others allow only the buttons or the list.
''' </summary>
Public Enum TextEditStyles
    Standard
    DisableTextEditor
    HideTextEditor
End Enum

''' <summary>
''' A button of a ButtonEdit. Arguments that the resources lack arrive as Nothing and keep their
''' default (a button made from Nothing throughout is neither enabled nor visible).
''' </summary>
Public Class EditorButton
    Friend _collection As EditorButtonCollection

    Public Sub New()
        Me.New(ButtonPredefines.Ellipsis)
    End Sub

    Public Sub New(ByVal kind As ButtonPredefines)
        Me.Kind = kind
        Me.Enabled = True
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Only kind, caption, width, enabled, visible, left side, image and tag are kept. Here the
    ''' image location, shortcut, appearance, tool tip, super tip and transparency flag are dropped,
    ''' whereas DevExpress keeps them on the button and shows its tool tip.
    ''' </summary>
    Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As XtraEditors.ImageLocation, ByVal image As Image, ByVal shortcut As Utils.KeyShortcut, ByVal appearance As Utils.SerializableAppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As Utils.SuperToolTip, ByVal enableImageTransparency As Boolean)
        Me.Kind = kind
        Me.Caption = caption
        Me.Width = width
        Me.Enabled = enabled
        Me.Visible = visible
        Me.IsLeft = isLeft
        Me.Image = image
        Me.Tag = tag
    End Sub

    Public Property Kind As ButtonPredefines
    Public Property Caption As String
    Public Property Width As Integer
    Public Property Enabled As Boolean
    Public Property Visible As Boolean
    Public Property IsLeft As Boolean
    Public Property Image As Image
    Public Property Tag As Object

    ''' <summary>
    ''' Place in the editor's Buttons, -1 outside one.
    ''' </summary>
    Public ReadOnly Property Index As Integer
        Get
            Return If(_collection Is Nothing, -1, _collection.IndexOf(Me))
        End Get
    End Property
End Class

''' <summary>
''' A list that tells when it changes.
''' </summary>
Public Class NotifyingCollection(Of T)
    Inherits Collection(Of T)
    Public Event Changed As EventHandler

    Public Sub AddRange(ByVal items As T())
        For Each _item In items
            MyBase.InsertItem(Count, _item)
        Next
        OnChanged()
    End Sub
    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
        MyBase.InsertItem(index, item)
        OnChanged()
    End Sub
    Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
        MyBase.SetItem(index, item)
        OnChanged()
    End Sub
    Protected Overrides Sub RemoveItem(ByVal index As Integer)
        MyBase.RemoveItem(index)
        OnChanged()
    End Sub
    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        OnChanged()
    End Sub
    Protected Overridable Sub OnChanged()
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub
End Class

Public Class EditorButtonCollection
    Inherits NotifyingCollection(Of EditorButton)
    Protected Overrides Sub OnChanged()
        For Each _button In Me
            _button._collection = Me
        Next
        MyBase.OnChanged()
    End Sub
End Class

Public Class ComboBoxItemCollection
    Inherits NotifyingCollection(Of Object)
End Class

Public Class ButtonPressedEventArgs
    Inherits EventArgs
    Public Sub New(ByVal button As EditorButton)
        Me.Button = button
    End Sub
    Public ReadOnly Property Button As EditorButton
End Class

Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
End Namespace

Namespace XtraEditors.Mask
''' <summary>
''' Kinds of input mask; the masks are kept, not enforced.
''' </summary>
Public Enum MaskType
    None
    DateTime
    DateTimeAdvancingCaret
    Numeric
    RegEx
    Regular
    Simple
    Custom
End Enum

Public Class MaskProperties
    Public Property EditMask As String
    Public Property MaskType As MaskType
    Public Property UseMaskAsDisplayFormat As Boolean
End Class
End Namespace

Namespace XtraEditors.Repository
''' <summary>
''' The settings of an editor (its Properties). Changed tells the editor to apply them.
''' </summary>
Public Class RepositoryItem
    Implements ISupportInitialize
    Dim _readOnly As Boolean
    Friend Event Changed As EventHandler

    Public Sub New()
        AddHandler Appearance.Changed, Sub(sender, e) OnChanged()
    End Sub

    Public ReadOnly Property Appearance As New Utils.AppearanceObject
    ''' <summary>
    ''' This prompt is only stored here; nothing shows it in an empty editor, unlike DevExpress,
    ''' which draws it there.
    ''' </summary>
    Public Property NullValuePrompt As String
    Public Property NullValuePromptShowForEmptyValue As Boolean
    Public Property [ReadOnly] As Boolean
        Get
            Return _readOnly
        End Get
        Set(ByVal value As Boolean)
            _readOnly = value
            OnChanged()
        End Set
    End Property

    Protected Sub OnChanged()
        RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        OnChanged()
    End Sub
End Class

Public Class RepositoryItemTextEdit
    Inherits RepositoryItem
    Public ReadOnly Property Mask As New XtraEditors.Mask.MaskProperties
End Class

Public Class RepositoryItemButtonEdit
    Inherits RepositoryItemTextEdit
    Dim _textEditStyle As XtraEditors.Controls.TextEditStyles
    Public ReadOnly Property Buttons As New XtraEditors.Controls.EditorButtonCollection
    Public Property TextEditStyle As XtraEditors.Controls.TextEditStyles
        Get
            Return _textEditStyle
        End Get
        Set(ByVal value As XtraEditors.Controls.TextEditStyles)
            _textEditStyle = value
            OnChanged()
        End Set
    End Property
End Class

Public Class RepositoryItemComboBox
    Inherits RepositoryItemButtonEdit
    Public ReadOnly Property Items As New XtraEditors.Controls.ComboBoxItemCollection
End Class

''' <summary>
''' MinValue and MaxValue bound the value; both 0 means no bounds.
''' </summary>
Public Class RepositoryItemSpinEdit
    Inherits RepositoryItemButtonEdit
    Dim _minValue As Decimal
    Dim _maxValue As Decimal
    Public Property MinValue As Decimal
        Get
            Return _minValue
        End Get
        Set(ByVal value As Decimal)
            _minValue = value
            OnChanged()
        End Set
    End Property
    Public Property MaxValue As Decimal
        Get
            Return _maxValue
        End Get
        Set(ByVal value As Decimal)
            _maxValue = value
            OnChanged()
        End Set
    End Property
End Class

Public Class RepositoryItemColorEdit
    Inherits RepositoryItemButtonEdit
End Class

''' <summary>
''' Check edits that share a RadioGroupIndex (not -1) in one container act as radio buttons.
''' </summary>
Public Class RepositoryItemCheckEdit
    Inherits RepositoryItem
    Dim _caption As String = ""
    Dim _checkStyle As XtraEditors.Controls.CheckStyles
    Public Property Caption As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = If(value, "")
            OnChanged()
        End Set
    End Property
    Public Property CheckStyle As XtraEditors.Controls.CheckStyles
        Get
            Return _checkStyle
        End Get
        Set(ByVal value As XtraEditors.Controls.CheckStyles)
            _checkStyle = value
            OnChanged()
        End Set
    End Property
    Public Property RadioGroupIndex As Integer = -1
End Class
End Namespace

Namespace XtraEditors
Public Enum ImageLocation
    [Default]
    TopLeft
    TopCenter
    TopRight
    MiddleLeft
    MiddleCenter
    MiddleRight
    BottomLeft
    BottomCenter
    BottomRight
End Enum

Public Enum LabelAutoSizeMode
    [Default]
    None
    Horizontal
    Vertical
End Enum

''' <summary>
''' This adds nothing to Form here, whereas DevExpress's XtraForm paints its frame and colours with
''' the active skin.
''' </summary>
Public Class XtraForm
    Inherits Form
End Class

Public Class XtraUserControl
    Inherits UserControl
End Class

''' <summary>
''' Message boxes.
''' </summary>
Public NotInheritable Class XtraMessageBox
    Private Sub New()
    End Sub
    ''' <summary>
    ''' Each overload passes straight to the WinForms MessageBox, so the system dialog appears
    ''' instead of DevExpress's skinned message box.
    ''' </summary>
    Public Shared Function Show(ByVal text As String) As DialogResult
        Return MessageBox.Show(text)
    End Function
    Public Shared Function Show(ByVal text As String, ByVal caption As String) As DialogResult
        Return MessageBox.Show(text, caption)
    End Function
    Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

''' <summary>
''' A label. AutoSizeMode Default or Horizontal sizes it to its text; Vertical keeps the width and
''' wraps, fitting the height.
''' </summary>
Public Class LabelControl
    Inherits Label
    Dim _autoSizeMode As LabelAutoSizeMode

    Public Sub New()
        AutoSize = True
        AddHandler Appearance.Changed, Sub(sender, e) If Appearance.Font IsNot Nothing Then Font = Appearance.Font
    End Sub

    Public ReadOnly Property Appearance As New Utils.AppearanceObject
    Public Shadows Property AutoSizeMode As LabelAutoSizeMode
        Get
            Return _autoSizeMode
        End Get
        Set(ByVal value As LabelAutoSizeMode)
            _autoSizeMode = value
            AutoSize = value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal
            FitHeight()
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        FitHeight()
    End Sub
    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        FitHeight()
    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        FitHeight()
    End Sub

    Private Sub FitHeight()
        If _autoSizeMode <> LabelAutoSizeMode.Vertical Then Return
        Height = TextRenderer.MeasureText(Text, Font, New Size(Width - Padding.Horizontal, Integer.MaxValue), TextFormatFlags.WordBreak).Height + Padding.Vertical
    End Sub
End Class

''' <summary>
''' A button; ImageLocation places its Image.
''' </summary>
Public Class SimpleButton
    Inherits Button
    Dim _imageLocation As ImageLocation

    ''' <summary>
    ''' The value is kept but never read here, whereas in DevExpress a style controller gives the
    ''' button its appearance.
    ''' </summary>
    Public Property StyleController As Object
    Public Property ImageLocation As ImageLocation
        Get
            Return _imageLocation
        End Get
        Set(ByVal value As ImageLocation)
            _imageLocation = value
            ImageAlign = {ContentAlignment.MiddleCenter, ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight, ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}(value)
            TextImageRelation = If(value = ImageLocation.Default, TextImageRelation.Overlay, {TextImageRelation.ImageBeforeText, TextImageRelation.Overlay, TextImageRelation.TextBeforeImage}((value - 1) Mod 3))
        End Set
    End Property
End Class

''' <summary>
''' The base of the editors: a container holding the WinForms control that edits (Nothing for a
''' check edit), which passes on that control's mouse, key and text events as its own.
''' </summary>
Public Class BaseEdit
    Inherits Control
    Protected ReadOnly _editor As Control
    Protected ReadOnly _properties As Repository.RepositoryItem
    Public Event EditValueChanged As EventHandler

    Protected Sub New(ByVal editor As Control, ByVal properties As Repository.RepositoryItem)
        _editor = editor
        _properties = properties
        AddHandler _properties.Changed, Sub(sender, e) ApplyProperties()
        If editor Is Nothing Then Return
        Controls.Add(editor)
        AddHandler editor.TextChanged, Sub(sender, e) OnTextChanged(e)
        AddHandler editor.Click, Sub(sender, e) OnClick(e)
        AddHandler editor.DoubleClick, Sub(sender, e) OnDoubleClick(e)
        AddHandler editor.MouseClick, Sub(sender, e) OnMouseClick(e)
        AddHandler editor.MouseDown, Sub(sender, e) OnMouseDown(e)
        AddHandler editor.MouseUp, Sub(sender, e) OnMouseUp(e)
        AddHandler editor.KeyDown, Sub(sender, e) OnKeyDown(e)
        AddHandler editor.KeyUp, Sub(sender, e) OnKeyUp(e)
        AddHandler editor.KeyPress, Sub(sender, e) OnKeyPress(e)
    End Sub

    Public ReadOnly Property Properties As Repository.RepositoryItem
        Get
            Return _properties
        End Get
    End Property
    Public Property StyleController As Object

    Public Overrides Property Text As String
        Get
            Return If(_editor Is Nothing, MyBase.Text, _editor.Text)
        End Get
        Set(ByVal value As String)
            If _editor Is Nothing Then MyBase.Text = value Else _editor.Text = value
        End Set
    End Property

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            Return New Size(100, 20)
        End Get
    End Property

    Protected Overridable Sub ApplyProperties()
        If _properties.Appearance.Font IsNot Nothing Then Font = _properties.Appearance.Font
    End Sub

    Protected Sub OnEditValueChanged()
        RaiseEvent EditValueChanged(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        If _editor IsNot Nothing Then OnEditValueChanged()
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        If _editor IsNot Nothing Then _editor.Focus()
    End Sub

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        If _editor IsNot Nothing Then LayoutEditor(ClientRectangle)
    End Sub

    ''' <summary>
    ''' Centres the editing control vertically in the given area.
    ''' </summary>
    Protected Overridable Sub LayoutEditor(ByVal area As Rectangle)
        _editor.SetBounds(area.X, area.Y + Math.Max(0, (area.Height - _editor.Height) \ 2), area.Width, area.Height)
    End Sub
End Class

''' <summary>
''' A text box; Properties.ReadOnly holds.
''' </summary>
Public Class TextEdit
    Inherits BaseEdit

    Public Sub New()
        MyBase.New(New TextBox, New Repository.RepositoryItemTextEdit)
    End Sub
    Protected Sub New(ByVal editor As Control, ByVal properties As Repository.RepositoryItem)
        MyBase.New(editor, properties)
    End Sub

    Public Shadows ReadOnly Property Properties As Repository.RepositoryItemTextEdit
        Get
            Return DirectCast(_properties, Repository.RepositoryItemTextEdit)
        End Get
    End Property

    Protected Overrides Sub ApplyProperties()
        MyBase.ApplyProperties()
        Dim _box = TryCast(_editor, TextBoxBase)
        If _box IsNot Nothing Then _box.ReadOnly = _properties.ReadOnly
    End Sub
End Class

''' <summary>
''' A text box with the buttons of Properties.Buttons beside it; a click on one raises ButtonClick.
''' DisableTextEditor stops typing.
''' </summary>
Public Class ButtonEdit
    Inherits TextEdit
    Dim _buttons As List(Of Button)
    Public Event ButtonClick As XtraEditors.Controls.ButtonPressedEventHandler

    Public Sub New()
        Me.New(New TextBox, New Repository.RepositoryItemButtonEdit)
    End Sub
    Protected Sub New(ByVal editor As Control, ByVal properties As Repository.RepositoryItem)
        MyBase.New(editor, properties)
        AddHandler Me.Properties.Buttons.Changed, Sub(sender, e) MakeButtons()
    End Sub

    Public Shadows ReadOnly Property Properties As Repository.RepositoryItemButtonEdit
        Get
            Return DirectCast(_properties, Repository.RepositoryItemButtonEdit)
        End Get
    End Property

    ''' <summary>
    ''' Whether the Buttons are shown; the list, spin and colour editors have their own.
    ''' </summary>
    Protected Overridable ReadOnly Property ShowsButtons As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides Sub ApplyProperties()
        MyBase.ApplyProperties()
        Dim _box = TryCast(_editor, TextBoxBase)
        ' HideTextEditor only makes the box read-only here. DevExpress hides the text area and
        ' lets the buttons fill the editor.
        If _box IsNot Nothing AndAlso Properties.TextEditStyle <> XtraEditors.Controls.TextEditStyles.Standard Then _box.ReadOnly = True
    End Sub

    Private Sub MakeButtons()
        If _buttons Is Nothing Then _buttons = New List(Of Button)
        For Each _button In _buttons
            _button.Dispose()
        Next
        _buttons.Clear()
        If Not ShowsButtons Then Return
        For Each _item In Properties.Buttons
            If Not _item.Visible Then Continue For
            Dim _editorButton = _item
            Dim _caption = If(_item.Caption, "")
            If String.IsNullOrEmpty(_caption) AndAlso _item.Image Is Nothing Then
                Select Case _item.Kind
                    Case XtraEditors.Controls.ButtonPredefines.Ellipsis : _caption = "..."
                    Case XtraEditors.Controls.ButtonPredefines.Combo, XtraEditors.Controls.ButtonPredefines.DropDown, XtraEditors.Controls.ButtonPredefines.Down, XtraEditors.Controls.ButtonPredefines.SpinDown : _caption = "v"
                    Case XtraEditors.Controls.ButtonPredefines.Up, XtraEditors.Controls.ButtonPredefines.SpinUp : _caption = "^"
                    Case XtraEditors.Controls.ButtonPredefines.Left, XtraEditors.Controls.ButtonPredefines.SpinLeft : _caption = "<"
                    Case XtraEditors.Controls.ButtonPredefines.Right, XtraEditors.Controls.ButtonPredefines.SpinRight : _caption = ">"
                    Case XtraEditors.Controls.ButtonPredefines.Plus : _caption = "+"
                    Case XtraEditors.Controls.ButtonPredefines.Minus : _caption = "-"
                    Case XtraEditors.Controls.ButtonPredefines.Close, XtraEditors.Controls.ButtonPredefines.Delete, XtraEditors.Controls.ButtonPredefines.Clear : _caption = "x"
                    Case XtraEditors.Controls.ButtonPredefines.OK : _caption = "OK"
                End Select
            End If
            Dim _button As New Button With {.Enabled = _item.Enabled, .Image = _item.Image, .Width = If(_item.Width > 0, _item.Width, 20), .TabStop = False, .Tag = _item}
            ' The caption is drawn here: the button's own drawing leaves out a line taller than
            ' its inner room, which these low buttons have.
            AddHandler _button.Paint, Sub(sender, e) TextRenderer.DrawText(e.Graphics, _caption, _button.Font, _button.ClientRectangle, If(_button.Enabled, _button.ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            AddHandler _button.Click, Sub(sender, e) RaiseEvent ButtonClick(Me, New XtraEditors.Controls.ButtonPressedEventArgs(_editorButton))
            _buttons.Add(_button)
            Me.Controls.Add(_button)
        Next
        PerformLayout()
    End Sub

    Protected Overrides Sub OnRightToLeftChanged(ByVal e As EventArgs)
        MyBase.OnRightToLeftChanged(e)
        PerformLayout()
    End Sub

    Protected Overrides Sub LayoutEditor(ByVal area As Rectangle)
        ' The base constructor lays out before this class's fields are set.
        If _buttons Is Nothing Then _buttons = New List(Of Button)
        ' Right-hand buttons line up from the right edge in reverse, so the first stands leftmost;
        ' right to left, the sides swap.
        For Each _button In Enumerable.Reverse(_buttons)
            Dim _item = DirectCast(_button.Tag, XtraEditors.Controls.EditorButton)
            If _item.IsLeft Xor RightToLeft = RightToLeft.Yes Then
                _button.SetBounds(area.Left, area.Top, _button.Width, area.Height)
                area = New Rectangle(area.Left + _button.Width, area.Top, area.Width - _button.Width, area.Height)
            Else
                _button.SetBounds(area.Right - _button.Width, area.Top, _button.Width, area.Height)
                area.Width -= _button.Width
            End If
        Next
        MyBase.LayoutEditor(area)
    End Sub
End Class

''' <summary>
''' A drop-down list of Properties.Items; DisableTextEditor lets only the items be chosen.
''' </summary>
Public Class ComboBoxEdit
    Inherits ButtonEdit
    Dim _lastText As String
    Public Event SelectedIndexChanged As EventHandler

    Public Sub New()
        MyBase.New(New ComboBox, New Repository.RepositoryItemComboBox)
        AddHandler Properties.Items.Changed, Sub(sender, e) MakeItems()
        AddHandler Combo.SelectedIndexChanged, Sub(sender, e)
                                                   ' Mono's list raises no TextChanged when an item is chosen.
                                                   If Combo.Text <> _lastText Then OnTextChanged(e)
                                                   RaiseEvent SelectedIndexChanged(Me, e)
                                               End Sub
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        _lastText = Combo.Text
        MyBase.OnTextChanged(e)
    End Sub

    Public Shadows ReadOnly Property Properties As Repository.RepositoryItemComboBox
        Get
            Return DirectCast(_properties, Repository.RepositoryItemComboBox)
        End Get
    End Property

    Private ReadOnly Property Combo As ComboBox
        Get
            Return DirectCast(_editor, ComboBox)
        End Get
    End Property

    ''' <summary>
    ''' Properties.Buttons shows nothing here; the ComboBox draws its own arrow. In DevExpress the
    ''' combo button is one of the Buttons, and any added buttons show beside it.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowsButtons As Boolean
        Get
            Return False
        End Get
    End Property

    Public Property SelectedIndex As Integer
        Get
            Return Combo.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            Combo.SelectedIndex = value
        End Set
    End Property

    Protected Overrides Sub ApplyProperties()
        MyBase.ApplyProperties()
        Combo.DropDownStyle = If(Properties.TextEditStyle = XtraEditors.Controls.TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
    End Sub

    ''' <summary>
    ''' Copies Properties.Items into the list, an item of Nothing as an empty one, and keeps the
    ''' selected index where it still exists.
    ''' </summary>
    Private Sub MakeItems()
        Dim _index = Combo.SelectedIndex
        Combo.Items.Clear()
        For Each _item In Properties.Items
            Combo.Items.Add(If(_item, ""))
        Next
        If _index < Combo.Items.Count Then Combo.SelectedIndex = _index
    End Sub
End Class

''' <summary>
''' A number box. Properties.MinValue and MaxValue bound Value and Text.
''' </summary>
Public Class SpinEdit
    Inherits ButtonEdit

    Public Sub New()
        MyBase.New(New NumericUpDown With {.Maximum = Decimal.MaxValue, .Minimum = Decimal.MinValue, .RightToLeft = RightToLeft.No}, New Repository.RepositoryItemSpinEdit)
    End Sub

    Public Shadows ReadOnly Property Properties As Repository.RepositoryItemSpinEdit
        Get
            Return DirectCast(_properties, Repository.RepositoryItemSpinEdit)
        End Get
    End Property

    Private ReadOnly Property Spin As NumericUpDown
        Get
            Return DirectCast(_editor, NumericUpDown)
        End Get
    End Property

    Protected Overrides ReadOnly Property ShowsButtons As Boolean
        Get
            Return False
        End Get
    End Property

    Public Property Value As Decimal
        Get
            Return Spin.Value
        End Get
        Set(ByVal value As Decimal)
            Spin.Value = Math.Min(Math.Max(value, Spin.Minimum), Spin.Maximum)
        End Set
    End Property

    ''' <summary>
    ''' The value as text; a text that is no number leaves the value as it is.
    ''' </summary>
    Public Overrides Property Text As String
        Get
            Return Value.ToString()
        End Get
        Set(ByVal value As String)
            Dim _value As Decimal
            If Decimal.TryParse(value, _value) Then Me.Value = _value
        End Set
    End Property

    Protected Overrides Sub ApplyProperties()
        MyBase.ApplyProperties()
        Spin.ReadOnly = _properties.ReadOnly
        Dim _bounded = Properties.MinValue <> 0 OrElse Properties.MaxValue <> 0
        Spin.Maximum = Decimal.MaxValue
        Spin.Minimum = If(_bounded, Properties.MinValue, Decimal.MinValue)
        Spin.Maximum = If(_bounded, Math.Max(Properties.MaxValue, Properties.MinValue), Decimal.MaxValue)
    End Sub
End Class

''' <summary>
''' Shows Color as its text on that colour. The colour is set by code; clicks reach the usual
''' Control events.
''' </summary>
Public Class ColorEdit
    Inherits ButtonEdit
    Dim _color As Color

    Public Sub New()
        MyBase.New(New TextBox With {.ReadOnly = True}, New Repository.RepositoryItemColorEdit)
    End Sub

    Public Shadows ReadOnly Property Properties As Repository.RepositoryItemColorEdit
        Get
            Return DirectCast(_properties, Repository.RepositoryItemColorEdit)
        End Get
    End Property

    Protected Overrides ReadOnly Property ShowsButtons As Boolean
        Get
            Return False
        End Get
    End Property

    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
            _editor.BackColor = If(value.IsEmpty, SystemColors.Window, value)
            _editor.ForeColor = If(value.GetBrightness() < 0.5 AndAlso Not value.IsEmpty, Color.White, Color.Black)
            _editor.Text = If(value.IsEmpty, "", value.Name)
        End Set
    End Property

    Protected Overrides Sub ApplyProperties()
        MyBase.ApplyProperties()
        DirectCast(_editor, TextBox).ReadOnly = True
    End Sub
End Class

''' <summary>
''' A check box, drawn as a radio button for CheckStyle Radio. Checking one of a RadioGroupIndex
''' unchecks the others of that group in the same container; clicking it does not uncheck it.
''' </summary>
Public Class CheckEdit
    Inherits BaseEdit
    Dim _checked As Boolean
    Public Event CheckedChanged As EventHandler

    Public Sub New()
        MyBase.New(Nothing, New Repository.RepositoryItemCheckEdit)
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
    End Sub

    Public Shadows ReadOnly Property Properties As Repository.RepositoryItemCheckEdit
        Get
            Return DirectCast(_properties, Repository.RepositoryItemCheckEdit)
        End Get
    End Property

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            Return New Size(75, 19)
        End Get
    End Property

    ''' <summary>
    ''' The caption (Properties.Caption).
    ''' </summary>
    Public Overrides Property Text As String
        Get
            Return Properties.Caption
        End Get
        Set(ByVal value As String)
            Properties.Caption = value
        End Set
    End Property

    Public Property Checked As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            If value = _checked Then Return
            _checked = value
            If value AndAlso Properties.RadioGroupIndex <> -1 AndAlso Parent IsNot Nothing Then
                For Each _other In Parent.Controls.OfType(Of CheckEdit)().ToList()
                    If _other IsNot Me AndAlso _other.Properties.RadioGroupIndex = Properties.RadioGroupIndex Then _other.Checked = False
                Next
            End If
            Invalidate()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            OnEditValueChanged()
        End Set
    End Property

    Protected Overrides Sub ApplyProperties()
        MyBase.ApplyProperties()
        Invalidate()
    End Sub

    Private Sub Toggle()
        If _properties.ReadOnly Then Return
        Checked = Properties.RadioGroupIndex <> -1 OrElse Not _checked
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        Focus()
        Toggle()
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Space Then Toggle()
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub
    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim _rightToLeft = RightToLeft = RightToLeft.Yes
        Dim _box As New Rectangle(If(_rightToLeft, Width - 14, 1), (Height - 13) \ 2, 13, 13)
        Dim _text As New Rectangle(If(_rightToLeft, 0, 17), 0, Width - 17, Height)
        Dim _state = If(_checked, ButtonState.Checked, ButtonState.Normal) Or If(Enabled, ButtonState.Normal, ButtonState.Inactive)
        If Properties.CheckStyle = XtraEditors.Controls.CheckStyles.Radio Then
            ControlPaint.DrawRadioButton(e.Graphics, _box, _state)
        Else
            ControlPaint.DrawCheckBox(e.Graphics, _box, _state)
        End If
        TextRenderer.DrawText(e.Graphics, Text, Font, _text, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or If(_rightToLeft, TextFormatFlags.Right Or TextFormatFlags.RightToLeft, TextFormatFlags.Left))
        If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(e.Graphics, _text)
    End Sub
End Class
End Namespace
