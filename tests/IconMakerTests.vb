''' <summary>
''' The icon maker (UC_CreateNewIconAdvanced) hosted on a shown form, driven through its controls.
''' </summary>
Public Class IconMakerTests
    Implements IDisposable

    ''' <summary>
    ''' A 720x540 form gives the docked maker room to lay out its controls.
    ''' </summary>
    Private ReadOnly _form As New Form With {.Size = New Size(720, 540)}
    Private ReadOnly _maker As New TelmeTo.UC_CreateNewIconAdvanced With {.Dock = DockStyle.Fill}
    Private ReadOnly _folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "IconMakerTests" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(_folder)
        _form.Controls.Add(_maker)
        _form.Show()
        ' DoEvents lets the form and the maker create their handles and load before any test
        ' drives them.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        IO.Directory.Delete(_folder, True)
    End Sub

    ''' <summary>
    ''' A PNG file of the given size, its left half in one colour and its right half in another.
    ''' </summary>
    Private Function Picture(ByVal _name As String, ByVal _width As Integer, ByVal _height As Integer, ByVal _left As Color, ByVal _right As Color) As String
        Dim _path As String = IO.Path.Combine(_folder, _name & ".png")
        Using _bitmap As New Bitmap(_width, _height), _graph As Graphics = Graphics.FromImage(_bitmap)
            _graph.FillRectangle(New SolidBrush(_left), 0, 0, _width \ 2, _height)
            ' The right half's width is _width - _width \ 2, so odd widths stay covered: width 21
            ' gives a left of 10 and a right of 11 pixels.
            _graph.FillRectangle(New SolidBrush(_right), _width \ 2, 0, _width - _width \ 2, _height)
            _bitmap.Save(_path, Imaging.ImageFormat.Png)
        End Using
        Return _path
    End Function

    Private Function Preview() As Bitmap
        ' The tests read pixels up to 511,511, so they count on a preview of at least 512 by 512.
        Return CType(_maker.pbImagePreView.Image, Bitmap)
    End Function

    ''' <summary>
    ''' Pixels inside the rectangle of the preview that are not transparent.
    ''' </summary>
    Private Function Inked(ByVal _area As Rectangle) As Integer
        Dim _count As Integer = 0
        For _x As Integer = _area.Left To _area.Right - 1
            For _y As Integer = _area.Top To _area.Bottom - 1
                ' Alpha above zero counts faint anti-aliased edge pixels of text as well.
                If Preview.GetPixel(_x, _y).A > 0 Then _count += 1
            Next
        Next
        Return _count
    End Function

    Private Sub Mouse(ByVal _method As String, ByVal _buttons As MouseButtons, ByVal _point As Point)
        ' OnMouseDown and the others are protected on Control, so they are called by reflection on
        ' the preview box with one click and no wheel movement.
        GetType(Control).GetMethod(_method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(_maker.pbImagePreView, {New MouseEventArgs(_buttons, 1, _point.X, _point.Y, 0)})
    End Sub

    <Fact>
    Public Sub PreviewFollowsPictureAndTextPlace()
        ' The font box's Tag must already hold a Font before the test replaces it.
        Assert.IsType(Of Font)(_maker.txtFont.Tag)
        _maker.chkImage.Checked = True
        _maker.txtImagePath.Text = Picture("fore", 200, 100, Color.Red, Color.Blue)
        ' The 200x100 picture is expected to fill the width and sit centred: its red half at
        ' 100,256, and nothing drawn at row 50 above it.
        Assert.Equal(Color.Red.ToArgb(), Preview.GetPixel(100, 256).ToArgb())
        Assert.Equal(0, Preview.GetPixel(256, 50).A)
        _maker.txtImagePath.Text = Picture("other", 100, 200, Color.Green, Color.Green)
        ' A 100x200 picture set in the same box must redraw the preview, now reaching row 50.
        Assert.Equal(Color.Green.ToArgb(), Preview.GetPixel(256, 50).ToArgb())

        _maker.txtFont.Tag = New Font(FontFamily.GenericSansSerif, 40)
        _maker.chkText.Checked = True
        _maker.txtText.Text = "Telme"
        _maker.cbLocation.SelectedIndex = 0
        ' With location 0 the text must ink the top-left 120x100 corner and leave the bottom-right
        ' one empty; location 8 must do the opposite.
        Assert.True(Inked(New Rectangle(0, 0, 120, 100)) > 0)
        Assert.Equal(0, Inked(New Rectangle(392, 412, 120, 100)))
        _maker.cbLocation.SelectedIndex = 8
        Assert.Equal(0, Inked(New Rectangle(0, 0, 120, 100)))
        Assert.True(Inked(New Rectangle(392, 412, 120, 100)) > 0)
    End Sub

    <Fact>
    Public Sub DraggedAreaBoundsTheDrawingAndFlipsApply()
        _maker.chkCustom.Checked = True
        _maker.txtCustomImage.Text = Picture("custom", 200, 200, Color.White, Color.Black)
        _maker.chkMargin.Checked = True
        ' The box shows the 200-pixel picture zoomed and centred: mark 50,50 to 110,110 on it.
        Dim _box As Size = _maker.pbImagePreView.ClientSize
        ' The zoom scale is the smaller ratio: a 300x240 box gives min(1.5, 1.2) = 1.2, so the
        ' 240-pixel picture starts (300 - 240) / 2 = 30 pixels in.
        Dim _scale As Double = Math.Min(_box.Width / 200, _box.Height / 200)
        ' One value serves for both axes because the marked corners lie on the diagonal.
        Dim _onBox = Function(_x As Integer) New Point(CInt((_box.Width - 200 * _scale) / 2 + _x * _scale), CInt((_box.Height - 200 * _scale) / 2 + _x * _scale))
        Mouse("OnMouseDown", MouseButtons.Left, _onBox(50))
        Mouse("OnMouseMove", MouseButtons.Left, _onBox(110))
        Mouse("OnMouseUp", MouseButtons.Left, _onBox(110))
        ' The dragged area is kept in txtCustomImage.Tag in picture pixels; rounding in _onBox
        ' allows one pixel either way.
        Dim _area As Rectangle = CType(_maker.txtCustomImage.Tag, Rectangle)
        Assert.InRange(_area.X, 49, 51)
        Assert.InRange(_area.Right, 109, 111)

        _maker.chkImage.Checked = True
        _maker.chkStretch.Checked = True
        _maker.txtImagePath.Text = Picture("fore", 20, 20, Color.Red, Color.Blue)
        ' Stretched, the 20x20 picture fills the area: red inside its top-left corner, the white
        ' left half of the background at 47,47 and its black right half past the bottom-right
        ' corner.
        Assert.Equal(Color.Red.ToArgb(), Preview.GetPixel(_area.X + 2, _area.Y + 2).ToArgb())
        Assert.Equal(Color.White.ToArgb(), Preview.GetPixel(_area.X - 3, _area.Y - 3).ToArgb())
        Assert.Equal(Color.Black.ToArgb(), Preview.GetPixel(_area.Right + 2, _area.Bottom + 2).ToArgb())

        _maker.cbFlipFore.SelectedIndex = 1
        ' Flipping the foreground (index 1) must bring its blue half to the area's top-left
        ' corner.
        Assert.Equal(Color.Blue.ToArgb(), Preview.GetPixel(_area.X + 2, _area.Y + 2).ToArgb())
        _maker.cbFlipImage.SelectedIndex = 1
        ' Flipping the background the same way must turn 47,47 black.
        Assert.Equal(Color.Black.ToArgb(), Preview.GetPixel(_area.X - 3, _area.Y - 3).ToArgb())
    End Sub

    <Fact>
    Public Sub SelectedIconIsAnIcoOfThePreview()
        _maker.chkImage.Checked = True
        _maker.txtImagePath.Text = Picture("fore", 100, 100, Color.Red, Color.Blue)
        Dim _icon As Byte() = _maker.SelectedIcon
        ' The icon is opened at 48x48; at that size x = 10 must lie in the red half and x = 38 in
        ' the blue half.
        Using _ico As New Icon(New IO.MemoryStream(_icon), 48, 48)
            Assert.Equal(48, _ico.Width)
            Dim _small As Bitmap = _ico.ToBitmap()
            Assert.Equal(Color.Red.ToArgb(), _small.GetPixel(10, 24).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), _small.GetPixel(38, 24).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub AddToDbStoresTheIconOnce()
        Dim _path As String = TelmeTo.Settings.IconPath, _name As String = TelmeTo.Settings.DBName
        Using _db As New System.Data.SQLite.SQLiteConnection("Data Source=" & IO.Path.Combine(_folder, "Icons.db"))
            _db.Open()
            ' A new database holds row 4 with a NULL icon, so the next row SQLite numbers by
            ' itself for the INTEGER PRIMARY KEY is 5.
            Call New System.Data.SQLite.SQLiteCommand("CREATE TABLE IconsTable (RowNumber INTEGER PRIMARY KEY, Icon BLOB); INSERT INTO IconsTable VALUES (4, NULL)", _db).ExecuteNonQuery()
            Try
                ' The trailing separator is needed because IconPath and DBName are joined
                ' directly; both settings are restored in Finally.
                TelmeTo.Settings.IconPath = _folder & IO.Path.DirectorySeparatorChar
                TelmeTo.Settings.DBName = "Icons.db"
                _maker.chkAddToDb.Checked = True
                _maker.chkImage.Checked = True
                _maker.txtImagePath.Text = Picture("fore", 64, 64, Color.Green, Color.Green)
                Dim _icon As Byte() = _maker.SelectedIcon
                ' Reading SelectedIcon a second time must not store the icon again.
                _icon = _maker.SelectedIcon
                ' COUNT(*) comes back as a 64-bit integer, hence 2L: row 4 and one new row 5.
                Assert.Equal(2L, New System.Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM IconsTable", _db).ExecuteScalar())
                Assert.Equal(_icon, New System.Data.SQLite.SQLiteCommand("SELECT Icon FROM IconsTable WHERE RowNumber = 5", _db).ExecuteScalar())
            Finally
                TelmeTo.Settings.IconPath = _path
                TelmeTo.Settings.DBName = _name
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FailedTemplateLeavesTheMakerUsable()
        _maker.chkFolderTemplate.Checked = True
        _maker.cbTemplate.SelectedIndex = 0
        ' The first template must give no icon here; the steps below check that the maker keeps
        ' working after that.
        Assert.Null(_maker.SelectedIcon)
        _maker.chkCustom.Checked = True
        ' Setting Tag before Text gives a custom area of 10,10, 40 by 40 with no drag, and the
        ' pixel at 5,5 outside it must show the white background.
        _maker.txtCustomImage.Tag = New Rectangle(10, 10, 40, 40)
        _maker.txtCustomImage.Text = Picture("custom", 60, 60, Color.White, Color.White)
        Assert.Equal(Color.White.ToArgb(), Preview.GetPixel(5, 5).ToArgb())
        Assert.NotNull(_maker.SelectedIcon)
    End Sub

End Class
