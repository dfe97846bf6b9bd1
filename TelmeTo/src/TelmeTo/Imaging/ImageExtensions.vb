Namespace TelmeTo.Imaging

Public Module ImageExtensions

    ''' <summary>
    ''' A new bitmap of the given size holding the picture. Keeping the aspect ratio, the picture
    ''' is scaled to fit and centred on a transparent ground; otherwise it is stretched to fill.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ResizeImage(ByVal _image As Image, ByVal _size As Size, ByVal _keepAspect As Boolean) As Image
        Dim _bounds As New Rectangle(Point.Empty, _size)
        If _keepAspect Then
            Dim _scale As Double = Math.Min(_size.Width / _image.Width, _size.Height / _image.Height)
            Dim _width As Integer = CInt(_image.Width * _scale)
            Dim _height As Integer = CInt(_image.Height * _scale)
            _bounds = New Rectangle((_size.Width - _width) \ 2, (_size.Height - _height) \ 2, _width, _height)
        End If
        Dim _result As New Bitmap(_size.Width, _size.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Using _graph As Graphics = Graphics.FromImage(_result)
            _graph.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            _graph.DrawImage(_image, _bounds)
        End Using
        Return _result
    End Function

    ''' <summary>
    ''' The bytes of an .ico file holding the picture at 256, 16, 32 and 48 pixels square: the
    ''' 256 one as PNG, the others as 32-bit bitmaps whose alpha gives the transparency. Readers
    ''' that cannot take the PNG one (Mono's Icon and Bitmap) take the last, largest bitmap.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToIconBytes(ByVal _image As Image) As Byte()
        Dim _sizes As Integer() = {256, 16, 32, 48}
        Dim _entries As New List(Of Byte())
        For Each _side As Integer In _sizes
            Dim _bitmap As Bitmap = _image.ResizeImage(New Size(_side, _side), True)
            If _side = 256 Then
                Using _png As New IO.MemoryStream
                    _bitmap.Save(_png, System.Drawing.Imaging.ImageFormat.Png)
                    _entries.Add(_png.ToArray())
                End Using
            Else
                _entries.Add(IconEntry(_bitmap))
            End If
        Next
        Using _stream As New IO.MemoryStream
            Dim _writer As New IO.BinaryWriter(_stream)
            _writer.Write(CShort(0))
            _writer.Write(CShort(1))
            _writer.Write(CShort(_sizes.Length))
            Dim _offset As Integer = 6 + 16 * _sizes.Length
            For _index As Integer = 0 To _sizes.Length - 1
                _writer.Write(CByte(_sizes(_index) Mod 256))
                _writer.Write(CByte(_sizes(_index) Mod 256))
                _writer.Write(CByte(0))
                _writer.Write(CByte(0))
                _writer.Write(CShort(1))
                _writer.Write(CShort(32))
                _writer.Write(_entries(_index).Length)
                _writer.Write(_offset)
                _offset += _entries(_index).Length
            Next
            For Each _entry As Byte() In _entries
                _writer.Write(_entry)
            Next
            _writer.Flush()
            Return _stream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' One icon image: a BITMAPINFOHEADER, the pixels bottom-up as BGRA, then an empty AND mask.
    ''' </summary>
    Private Function IconEntry(ByVal _bitmap As Bitmap) As Byte()
        Dim _side As Integer = _bitmap.Width
        Dim _maskRow As Integer = ((_side + 31) \ 32) * 4
        Dim _data As System.Drawing.Imaging.BitmapData = _bitmap.LockBits(New Rectangle(0, 0, _side, _side), System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim _pixels(_side * _side * 4 - 1) As Byte
        For _row As Integer = 0 To _side - 1
            System.Runtime.InteropServices.Marshal.Copy(_data.Scan0 + _row * _data.Stride, _pixels, (_side - 1 - _row) * _side * 4, _side * 4)
        Next
        _bitmap.UnlockBits(_data)
        Using _stream As New IO.MemoryStream
            Dim _writer As New IO.BinaryWriter(_stream)
            _writer.Write(40)
            _writer.Write(_side)
            _writer.Write(_side * 2)
            _writer.Write(CShort(1))
            _writer.Write(CShort(32))
            _writer.Write(0)
            _writer.Write(_pixels.Length + _maskRow * _side)
            _writer.Write(0)
            _writer.Write(0)
            _writer.Write(0)
            _writer.Write(0)
            _writer.Write(_pixels)
            _writer.Write(New Byte(_maskRow * _side - 1) {})
            _writer.Flush()
            Return _stream.ToArray()
        End Using
    End Function

End Module
End Namespace
