Namespace TelmeTo.Utils

Public Module ImageUtils

    ''' <summary>
    ''' The picture held in the bytes of a file or a database field; of an .ico, its largest
    ''' picture (a PNG one is read as it is, others through Icon). The Bitmap is the one decoded
    ''' from the bytes, which Mono's RotateFlip turns correctly; only an indexed picture is copied,
    ''' so that it can be drawn on.
    ''' </summary>
    Public Function ImageFromData(ByVal _data As Byte()) As Bitmap
        Dim _stream As New IO.MemoryStream(_data)
        If _data.Length > 22 AndAlso BitConverter.ToInt32(_data, 0) = &H10000 Then
            Dim _entry As Integer = 6
            For _index As Integer = 1 To BitConverter.ToInt16(_data, 4) - 1
                If IconWidth(_data, 6 + _index * 16) > IconWidth(_data, _entry) Then _entry = 6 + _index * 16
            Next
            Dim _offset As Integer = BitConverter.ToInt32(_data, _entry + 12)
            If _data(_offset) <> &H89 Then Return New Icon(_stream, 256, 256).ToBitmap()
            _stream = New IO.MemoryStream(_data, _offset, BitConverter.ToInt32(_data, _entry + 8))
        End If
        Dim _image As Bitmap = CType(Image.FromStream(_stream), Bitmap)
        If (_image.PixelFormat And System.Drawing.Imaging.PixelFormat.Indexed) = 0 Then Return _image
        Return New Bitmap(_image)
    End Function

    ''' <summary>
    ''' The width of the .ico entry at the offset; 0 there stands for 256.
    ''' </summary>
    Private Function IconWidth(ByVal _data As Byte(), ByVal _entry As Integer) As Integer
        If _data(_entry) = 0 Then Return 256
        Return _data(_entry)
    End Function

End Module
End Namespace
