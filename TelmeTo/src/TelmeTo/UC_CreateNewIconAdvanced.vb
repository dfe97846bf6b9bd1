Imports TelmeTo.FontLib
Imports TelmeTo.Utils
Imports System.Data.SQLite
Imports TelvaLin.GridView
Imports TelmeTo.Imaging
Imports DevExpress
Imports DevExpress.XtraLayout.Customization
Imports System.Drawing.Drawing2D

Namespace TelmeTo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UC_CreateNewIconAdvanced
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtFont As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbLocation As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents txtAngle As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbFlip As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtLeft As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtTop As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents pbImagePreView As System.Windows.Forms.PictureBox
    Friend WithEvents btnReset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cbFlipImage As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chkStretch As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cbFlipFore As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtImagePath As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbTemplate As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtText As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkText As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtCustomImage As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkFolderTemplate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMargin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCustom As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkImage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblMargin As System.Windows.Forms.Label
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnMoveMargin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtAdjust As System.Windows.Forms.TextBox
    Friend WithEvents chkAddToDb As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents msgConfirmReset As TelvaLin.Message.Message
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GroupControl1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup9 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem

    Dim _previewBounds As Rectangle
    Dim _imageBytes As Byte()
    Dim _previewBytes As Byte() = Nothing
    Dim _dbConnection As SQLiteConnection
    Dim _iconData As Byte() = Nothing
    ''' <summary>
    ''' This stays False until some other code sets it. Handlers that check it can then skip work
    ''' that fires while the control is still being set up.
    ''' </summary>
    Dim _isLoaded As Boolean = False
    Dim _anchorPoint As New Point(0, 0)
    Dim _selectionBounds As Rectangle
    Dim _angleValue As Double = 0
    Dim _mouseOffset As New Point
    Dim _storedIcon As Byte() = Nothing


#Region " New "

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer's component container may be Nothing when no components were added, so it
        ' is disposed only when present and only on an explicit Dispose, not from the finalizer.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' The text bitmap turned by txtAngle degrees about its centre, then flipped as cbFlip says:
    ''' 1 horizontally, 2 vertically, 3 both.
    ''' </summary>
    Private Function RotatedImage(ByVal _text As Bitmap) As Image
        ' The result keeps the source size, so any part of the text turned past the edges, such as
        ' the corners of a wide bitmap at 90 degrees, is not drawn.
        Dim _result As New Bitmap(_text.Width, _text.Height)
        Using _graph As Graphics = Graphics.FromImage(_result)
            ' About the centre: turned first, then mirrored (Mono's RotateFlip leaves a new
            ' bitmap unflipped, so the flip is drawn).
            _graph.TranslateTransform(_text.Width / 2, _text.Height / 2)
            _graph.ScaleTransform(If(cbFlip.SelectedIndex = 1 Or cbFlip.SelectedIndex = 3, -1, 1), If(cbFlip.SelectedIndex = 2 Or cbFlip.SelectedIndex = 3, -1, 1))
            ' Val reads only the leading number of the text, so an empty or non-numeric angle
            ' turns by 0 degrees; positive values turn clockwise because the y axis points down.
            _graph.RotateTransform(Val(txtAngle.Text))
            _graph.TranslateTransform(-_text.Width / 2, -_text.Height / 2)
            ' GDI+ prepends each transform, so a pixel is first moved so the centre is the origin,
            ' then turned, then mirrored, then moved back; drawing at 0,0 therefore lands centred.
            _graph.DrawImage(_text, 0, 0, _text.Width, _text.Height)
        End Using
        Return _result
    End Function

    ''' <summary>
    ''' SelectedIcon becomes the preview written as the bytes of an .ico file, or Nothing with no
    ''' preview.
    ''' </summary>
    Private Sub UpdateSelectedIcon()
        If pbImagePreView.Image Is Nothing Then
            SelectedIcon = Nothing
        Else
            SelectedIcon = pbImagePreView.Image.ToIconBytes()
        End If
    End Sub

    ''' <summary>
    ''' Stores the icon handed out as a new row of the icon database's IconsTable, numbered after
    ''' the highest RowNumber. The same icon is stored once however often it is handed out.
    ''' </summary>
    Private Sub AddToIconDatabase()
        ' The check compares references, not contents: handing out the same array again adds
        ' nothing, but a new array with equal bytes is stored as a new row.
        If _iconData Is Nothing OrElse _iconData Is _storedIcon Then Exit Sub
        ' Settings.IconPath and Settings.DBName are joined with no separator, so IconPath must
        ' already end with one.
        Using _connection As New SQLiteConnection("Data Source=" & Settings.IconPath & Settings.DBName)
            _connection.Open()
            ' An aggregate without GROUP BY always yields exactly one row, so an empty table gets
            ' RowNumber 1 (IFNULL turns the NULL maximum into 0), and rows numbered up to 5 give
            ' 6.
            Using _command As New SQLiteCommand("INSERT INTO IconsTable (RowNumber, Icon) SELECT IFNULL(MAX(RowNumber), 0) + 1, @Icon FROM IconsTable", _connection)
                _command.Parameters.AddWithValue("@Icon", _iconData)
                _command.ExecuteNonQuery()
            End Using
        End Using
        ' This is set only after the insert succeeds, so a failed insert leaves the icon unmarked
        ' and a later call tries it again.
        _storedIcon = _iconData
    End Sub

    ''' <summary>
    ''' The point of the custom picture under a point of the preview box, which shows the picture
    ''' zoomed and centred.
    ''' </summary>
    Private Function ToImagePoint(ByVal _point As Point) As Point
        ' PreviewScale must run before the offset is read, because it is what sets _mouseOffset
        ' for the current box and picture.
        Dim _scale As Double = PreviewScale()
        ' Example: a 200x100 box with a 400x100 picture gives scale 0.5 and offset (0,25), so box
        ' point (100,50) maps to picture point (200,50).
        Return New Point(CInt((_point.X - _mouseOffset.X) / _scale), CInt((_point.Y - _mouseOffset.Y) / _scale))
    End Function

    ''' <summary>
    ''' How much the preview box zooms the custom picture; _mouseOffset becomes where the picture
    ''' starts in the box. The picture's size is read from its file, as the preview stays blank
    ''' until an area is marked.
    ''' </summary>
    Private Function PreviewScale() As Double
        Dim _box As Size = pbImagePreView.ClientSize
        ' The file is read and decoded on every call, which includes each mouse move and paint
        ' while marking; callers check the file exists before calling.
        Dim _image As Size = ImageFromData(FileIO.FileSystem.ReadAllBytes(txtCustomImage.Text)).Size
        ' The smaller ratio fits the whole picture inside the box while keeping its proportions;
        ' the leftover space on the other axis is split evenly into the offset below.
        Dim _scale As Double = Math.Min(_box.Width / _image.Width, _box.Height / _image.Height)
        _mouseOffset = New Point(CInt((_box.Width - _image.Width * _scale) / 2), CInt((_box.Height - _image.Height * _scale) / 2))
        Return _scale
    End Function

    ''' <summary>
    ''' A picture file chosen by the user, or "" when the dialog is cancelled.
    ''' </summary>
    Private Function ChoosePicture() As String
        Using _dialog As New OpenFileDialog
            _dialog.Filter = "Pictures|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.ico|All files|*.*"
            ' Returning inside the Using still disposes the dialog.
            If _dialog.ShowDialog() = DialogResult.OK Then Return _dialog.FileName
        End Using
        Return ""
    End Function

#End Region

#Region " Event "

    Private Sub OnControlLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' The defaults are applied while _isLoaded is still False, so handlers that check the flag
        ' ignore the changes the reset makes.
        ResetToDefaults(sender, e)
        _isLoaded = True
    End Sub

    Private Sub OnImagePathButtonClick(sender As Object, e As EventArgs) Handles txtImagePath.ButtonClick
        Dim _path As String = ChoosePicture()
        ' A cancelled dialog keeps the path already entered.
        If _path <> "" Then txtImagePath.Text = _path
    End Sub

    Private Sub OnCustomImageButtonClick(sender As Object, e As EventArgs) Handles txtCustomImage.ButtonClick
        Dim _path As String = ChoosePicture()
        If _path = "" Then Exit Sub
        ' The area marked on the previous picture is cleared, both the stored one in Tag and the
        ' one being dragged, before the new path goes in, so the new picture starts with no marked
        ' area.
        txtCustomImage.Tag = Nothing
        _selectionBounds = Rectangle.Empty
        txtCustomImage.Text = _path
    End Sub

    Private Sub OnFontButtonClick(sender As Object, e As EventArgs) Handles txtFont.ButtonClick
        Using _dialog As New FontDialog
            ' Tag holds the font chosen last; it is converted to Font by late binding when handed
            ' to the dialog.
            _dialog.Font = txtFont.Tag
            ' On cancel the Using still disposes the dialog, and the font change below is skipped.
            If _dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtFont.Tag = _dialog.Font
            txtFont.Text = _dialog.Font.Name
        End Using
        ' The font handler is called directly so the chosen font takes effect at once.
        OnTextFontChanged(txtFont, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The custom picture stands in the place of a template, so checking it selects the last
    ''' template item, the one that means no template.
    ''' </summary>
    Private Sub OnCustomChecked(sender As Object, e As EventArgs) Handles chkCustom.CheckedChanged
        ' Unchecking leaves the template selection as it is.
        If chkCustom.Checked Then cbTemplate.SelectedIndex = cbTemplate.Properties.Items.Count - 1
    End Sub

    Private Sub OnPreviewMouseDown(sender As Object, e As MouseEventArgs) Handles pbImagePreView.MouseDown
        ' Marking needs an existing picture file, since ToImagePoint reads it to work out the
        ' zoom.
        If Not chkMargin.Checked OrElse Not FileIO.FileSystem.FileExists(txtCustomImage.Text) Then Exit Sub
        _anchorPoint = ToImagePoint(e.Location)
        ' The drag starts as an empty rectangle at the anchor, in picture pixels, not preview
        ' pixels.
        _selectionBounds = New Rectangle(_anchorPoint, Size.Empty)
    End Sub

    Private Sub OnPreviewMouseMove(sender As Object, e As MouseEventArgs) Handles pbImagePreView.MouseMove
        If Not chkMargin.Checked OrElse e.Button <> MouseButtons.Left OrElse Not FileIO.FileSystem.FileExists(txtCustomImage.Text) Then Exit Sub
        Dim _point As Point = ToImagePoint(e.Location)
        ' Min and Max keep the rectangle's size positive whichever way the drag goes: anchor
        ' (50,40) and point (20,60) give X 20, Y 40, width 30, height 20.
        _selectionBounds = Rectangle.FromLTRB(Math.Min(_anchorPoint.X, _point.X), Math.Min(_anchorPoint.Y, _point.Y), Math.Max(_anchorPoint.X, _point.X), Math.Max(_anchorPoint.Y, _point.Y))
        ' Invalidate raises Paint, which draws the frame around the area as it grows.
        pbImagePreView.Invalidate()
    End Sub

    Private Sub OnPreviewMouseUp(sender As Object, e As MouseEventArgs) Handles pbImagePreView.MouseUp
        ' A click with no drag leaves a zero width or height; it is ignored, and any area stored
        ' earlier stays in Tag.
        If Not chkMargin.Checked OrElse _selectionBounds.Width = 0 OrElse _selectionBounds.Height = 0 Then Exit Sub
        ' The marked area is kept, boxed, in txtCustomImage.Tag in picture coordinates, the same
        ' place that selecting a new picture or a reset clears.
        txtCustomImage.Tag = _selectionBounds
        RefreshPreview(pbImagePreView, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Frames the marked area on the preview while area marking is on.
    ''' </summary>
    Private Sub OnPreviewPaint(sender As Object, e As PaintEventArgs) Handles pbImagePreView.Paint
        If Not chkMargin.Checked OrElse _selectionBounds.IsEmpty OrElse Not FileIO.FileSystem.FileExists(txtCustomImage.Text) Then Exit Sub
        Dim _scale As Double = PreviewScale()
        ' This reverses ToImagePoint, giving box = offset + picture x scale: with scale 0.5 and
        ' offset (0,25), area (200,50,40,20) is framed at (100,50,20,10).
        e.Graphics.DrawRectangle(Pens.Red, CInt(_mouseOffset.X + _selectionBounds.X * _scale), CInt(_mouseOffset.Y + _selectionBounds.Y * _scale), CInt(_selectionBounds.Width * _scale), CInt(_selectionBounds.Height * _scale))
    End Sub

    Private Sub OnResetClick(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Nothing changes unless the user answers Yes.
        If msgConfirmReset.Show() <> DialogResult.Yes Then Exit Sub
        txtCustomImage.Tag = Nothing
        _selectionBounds = Rectangle.Empty
        ' The marked area is cleared before the preview is rebuilt, so the rebuilt preview no
        ' longer uses it.
        RefreshPreview(btnReset, EventArgs.Empty)
    End Sub

#End Region

End Class
End Namespace
