' Builds the live icon preview. RefreshPreview draws an optional foreground picture and optional
' text onto a base image, shows the result in pbImagePreView, then calls UpdateSelectedIcon. The
' base comes from one of three modes: a template row read from the SQLite icon database by
' _GetImage, a custom image file used when the template combo shows one particular fixed string,
' or, when neither mode box is checked, the foreground image alone resized to 512 by 512. Most
' editors' change events lead into RefreshPreview, so the whole picture is rebuilt from the
' controls' current values each time. _GetImage must run before any template drawing, because it
' sets _previewBounds, the rectangle that the foreground and text are fitted into.
Imports System.Drawing.Imaging
Imports SharpShell.SharpIconHandler
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports IconLib
Imports System.Drawing.Text
Imports SharpShell

Namespace TelmeTo
Partial Public Class UC_CreateNewIconAdvanced
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Only RotatedText in this file reads or writes this angle, and nothing here resets it, so the
    ''' running total lasts as long as the control does.
    ''' </summary>
    Private _rotationAngle As Long

    ''' <summary>
    ''' The sender and e arguments are never read, which is why the other handlers can pass Nothing.
    ''' Any exception inside, for example from a non-numeric offset box or a missing file, lands in
    ''' the empty Catch, and the preview keeps whatever image it last had.
    ''' </summary>
    Private Sub RefreshPreview(sender As Object, e As EventArgs) Handles txtImagePath.EditValueChanged, txtCustomImage.EditValueChanged
        Try
            ' If neither mode is checked, the preview is cleared here. The final Else branch only
            ' sets a new image when a foreground file is in use.
            If chkFolderTemplate.Checked = False And chkCustom.Checked = False Then pbImagePreView.Image = Nothing

            If chkCustom.Checked Then
                If txtCustomImage.Text.Trim <> "" Then
                    If txtCustomImage.Tag Is Nothing Then
                        ' The margin hint appears only in custom mode, with a custom image path
                        ' entered and no area rectangle stored in txtCustomImage.Tag. The language
                        ' check picks the built-in non-English message; otherwise the English one
                        ' is used.
                        If Settings.Language.Contains(ResourceStrings.GetString(8524)) Then
                            lblMargin.Text = ChrW(1575) + ChrW(1587) + ChrW(1578) + ChrW(1575) + ChrW(1606) + ChrW(1583) + ChrW(1575) + ChrW(1585) + ChrW(32) + ChrW(1579) + ChrW(1737) + ChrW(1604) + ChrW(1575) + ChrW(1605) + ChrW(32) + ChrW(1583) + ChrW(1585) + ChrW(32) + ChrW(1575) + ChrW(1587) + ChrW(1578) + ChrW(1575) + ChrW(1606) + ChrW(1583) + ChrW(1575) + ChrW(1585) + ChrW(32) + ChrW(1575) + ChrW(1587) + ChrW(1578)
                        Else
                            lblMargin.Text = "Default margin is default standard size"
                        End If
                    Else
                        lblMargin.Text = ""
                    End If
                Else
                    lblMargin.Text = ""
                End If
            Else
                lblMargin.Text = ""
            End If
            ' An empty foreground path disables the flip and stretch controls. If stretch was
            ' checked, unchecking it raises CheckedChanged, which OnSettingsChanged handles, so
            ' RefreshPreview runs again nested inside this call.
            If txtImagePath.Text = "" Then
                cbFlipFore.Enabled = False
                chkStretch.Enabled = False
                chkStretch.Checked = False
            Else
                cbFlipFore.Enabled = True
                chkStretch.Enabled = True
            End If

            ' The fixed string built from character codes marks the custom-image choice. Any other
            ' template text enables only the template-side controls. Choosing that string enables
            ' the custom-image, margin and reset controls and clears the preview before it is
            ' redrawn.
            If cbTemplate.Text <> ChrW(1607) + ChrW(1740) + ChrW(1670) + ChrW(1583) + ChrW(1575) + ChrW(1605) Then
                cbFlip.Enabled = True
                cbFlipImage.Enabled = False
                txtCustomImage.Enabled = False
                txtAngle.Enabled = True
                txtLeft.Enabled = True
                txtTop.Enabled = True
                chkMargin.Enabled = False
                btnReset.Enabled = False
                btnMoveMargin.Enabled = False
            Else
                btnMoveMargin.Enabled = True
                cbFlip.Enabled = True
                cbFlipImage.Enabled = True
                txtCustomImage.Enabled = True
                txtAngle.Enabled = True
                txtLeft.Enabled = True
                txtTop.Enabled = True
                chkMargin.Enabled = True
                btnReset.Enabled = True
                pbImagePreView.Image = Nothing
            End If
            ' The template combo is editable only in folder-template mode, yet custom mode also
            ' reads its selection below.
            cbTemplate.Enabled = chkFolderTemplate.Checked
            If chkFolderTemplate.Checked Or chkCustom.Checked Then
                ' With no selection, index 0 is forced so that _GetImage gets a valid row.
                ' Changing the index raises SelectedIndexChanged, which triggers a nested refresh
                ' through OnTemplateSelectionChanged.
                If cbTemplate.SelectedIndex = -1 Then
                    cbTemplate.SelectedIndex = 0
                End If
                If cbTemplate.Text <> ChrW(1607) + ChrW(1740) + ChrW(1670) + ChrW(1583) + ChrW(1575) + ChrW(1605) Then
                    Dim img As Bitmap
                    ' Besides returning the base bitmap, this call sets _previewBounds from the
                    ' same database row. Every placement below depends on that value.
                    img = _GetImage(cbTemplate.SelectedIndex)

                    ' Drawing goes straight onto the template bitmap, which then becomes the
                    ' preview image.
                    Dim mygraph As Graphics = Graphics.FromImage(img)

                    'Draw foreground image
                    If txtImagePath.Text.Trim <> "" AndAlso chkImage.Checked Then
                        Dim imgFore As Image = ImageFromData(FileIO.FileSystem.ReadAllBytes(txtImagePath.Text))

                        ' cbFlipFore index 1 mirrors horizontally, 2 mirrors vertically and 3
                        ' turns the image 180 degrees. Index 0, or any other index, leaves the
                        ' image as loaded.
                        If cbFlipFore.SelectedIndex = 1 Then
                            imgFore.RotateFlip(RotateFlipType.RotateNoneFlipX)
                        ElseIf cbFlipFore.SelectedIndex = 2 Then
                            imgFore.RotateFlip(RotateFlipType.RotateNoneFlipY)
                        ElseIf cbFlipFore.SelectedIndex = 3 Then
                            imgFore.RotateFlip(RotateFlipType.Rotate180FlipNone)
                        End If


                        Dim ForePercent As Double = (imgFore.Height / imgFore.Width)
                        Dim ForeY As Integer = 0
                        Dim ForeX As Integer = imgFore.Width
                        Dim NewForeX As Integer = 0
                        Dim NewForeY As Integer = 0


                        'Calculate Small X and Y Foreground
                        If (ForePercent * imgFore.Height) > Me._previewBounds.Height Or ForePercent = 1 Then
                            If imgFore.Height > Me._previewBounds.Height Then
                                ForePercent = (Me._previewBounds.Height / imgFore.Height)
                            Else
                                ForePercent = (imgFore.Height / Me._previewBounds.Height)
                            End If

                            ForePercent = (Me._previewBounds.Height / imgFore.Height)
                            ForeX = (imgFore.Width * ForePercent)
                            NewForeX = Me._previewBounds.Width - ForeX
                            ForeY = Me._previewBounds.Height

                        Else
                            If imgFore.Width > Me._previewBounds.Width Then
                                ForePercent = (Me._previewBounds.Width / imgFore.Width)
                            Else
                                ForePercent = (Me._previewBounds.Width / imgFore.Width)
                            End If

                            ForeY = (ForePercent * imgFore.Height)
                            NewForeY = Me._previewBounds.Height - ForeY

                        End If
                        ' Without stretch, the fitted size is centred by half of the leftover
                        ' space. With stretch, the picture fills the bounds exactly and its aspect
                        ' ratio is ignored.
                        If chkStretch.Checked = False Then
                            Dim rct As Rectangle = New Rectangle((Me._previewBounds.X + NewForeX / 2), Me._previewBounds.Y + NewForeY / 2, Me._previewBounds.Width - NewForeX, Me._previewBounds.Height - NewForeY)
                            mygraph.DrawImage(imgFore, rct)
                        Else
                            mygraph.DrawImage(imgFore, Me._previewBounds)
                        End If

                    End If

                    If chkText.Checked Then
                        Dim m_StringFormat As StringFormat = New StringFormat()
                        ' The nine indexes form a 3x3 grid, with rows top, middle and bottom and
                        ' columns left, centre and right in each row. Any other index, such as -1,
                        ' keeps StringFormat's defaults of Near and Near, which is the same as
                        ' index 0.
                        Select Case cbLocation.SelectedIndex
                            Case 0
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 1
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 2
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 3
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 4
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 5
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 6
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Far
                            Case 7
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Far
                            Case 8
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Far
                        End Select

                        ' The font is kept in txtFont.Tag rather than parsed from the text box.
                        ' ResetToDefaults puts the control's own Font there.
                        Dim MyFont As Font = txtFont.Tag

                        ' The offsets move the top-left corner and shrink the size by the same
                        ' amount, so the right and bottom edges stay put. Example: bounds
                        ' (10,10,100,100) with left 5 and top 8 give (15,18,95,92).
                        Dim rect As Rectangle = New Rectangle(Me._previewBounds.X + txtLeft.Text, Me._previewBounds.Y + txtTop.Text, Me._previewBounds.Width - txtLeft.Text, Me._previewBounds.Height - txtTop.Text)
                        ' Val turns non-numeric angle text into 0. Text is drawn directly only
                        ' when the angle is zero and no flip is chosen.
                        If Val(txtAngle.Text) = 0 And cbFlip.SelectedIndex = 0 Then
                            mygraph.DrawString(txtText.Text, MyFont, New SolidBrush(txtColor.Color), New Rectangle(rect.X, rect.Y, rect.Width, rect.Height), m_StringFormat)
                        Else

                            ' Otherwise the text is rendered into an offscreen bitmap the size of
                            ' rect, passed through RotatedImage, and the result is drawn scaled
                            ' into rect. A zero or negative width or height makes the Bitmap
                            ' constructor throw.
                            Dim myText As Bitmap = New Bitmap(rect.Width, rect.Height)
                            Dim g As Graphics = Graphics.FromImage(myText)
                            g.DrawString(txtText.Text, MyFont, New SolidBrush(txtColor.Color), New Rectangle(0, 0, rect.Width, rect.Height), m_StringFormat)
                            g.Dispose()

                            Dim rText As Image = RotatedImage(myText)

                            mygraph.DrawImage(rText, rect)
                        End If
                    End If


                    ' Draw Icons
                    mygraph.Dispose()
                    ' The graphics object is disposed first, and then the finished bitmap is
                    ' handed to the picture box.
                    pbImagePreView.Image = img
                Else
                    ' A missing custom file ends the refresh early, leaving the preview unchanged
                    ' and skipping UpdateSelectedIcon.
                    If Not FileIO.FileSystem.FileExists(txtCustomImage.Text) Then Exit Sub

                    Dim rect As Rectangle
                    Dim FileData As Byte() = FileIO.FileSystem.ReadAllBytes(txtCustomImage.Text)

                    Dim img As Bitmap = ImageFromData(FileData)

                    ' cbFlipImage uses the same index meanings as cbFlipFore, but applies them to
                    ' the custom base image.
                    If cbFlipImage.SelectedIndex = 1 Then
                        img.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    ElseIf cbFlipImage.SelectedIndex = 2 Then
                        img.RotateFlip(RotateFlipType.RotateNoneFlipY)
                    ElseIf cbFlipImage.SelectedIndex = 3 Then
                        img.RotateFlip(RotateFlipType.Rotate180FlipNone)
                    End If

                    Dim imageArea As New Rectangle

                    ' A Rectangle stored in the Tag limits the foreground and text to that area of
                    ' the custom image. Without one, the whole image is used, with the offsets
                    ' already applied.
                    If txtCustomImage.Tag Is Nothing = False Then
                        rect = CType(txtCustomImage.Tag, Rectangle)
                        imageArea = CType(txtCustomImage.Tag, Rectangle)
                        rect = New Rectangle(rect.X + txtLeft.Text, rect.Y + txtTop.Text, rect.Width - txtLeft.Text, rect.Height - txtTop.Text)
                    Else
                        rect = New Rectangle(txtLeft.Text, txtTop.Text, img.Width - txtLeft.Text, img.Height - txtTop.Text)
                        imageArea = rect
                    End If
                    ' The offset boxes are capped at half of the area. Example: a 256x256 area
                    ' allows at most 128 for left and for top.
                    txtLeft.Properties.MaxValue = imageArea.Width / 2
                    txtTop.Properties.MaxValue = imageArea.Height / 2
                    Dim mygraph As Graphics = Graphics.FromImage(img)

                    'Draw foreground image
                    If txtImagePath.Text.Trim <> "" AndAlso chkImage.Checked Then
                        Dim imgFore As Image = ImageFromData(FileIO.FileSystem.ReadAllBytes(txtImagePath.Text))
                        Dim ForePercent As Double = (imgFore.Height / imgFore.Width)

                        If cbFlipFore.SelectedIndex = 1 Then
                            imgFore.RotateFlip(RotateFlipType.RotateNoneFlipX)
                        ElseIf cbFlipFore.SelectedIndex = 2 Then
                            imgFore.RotateFlip(RotateFlipType.RotateNoneFlipY)
                        ElseIf cbFlipFore.SelectedIndex = 3 Then
                            imgFore.RotateFlip(RotateFlipType.Rotate180FlipNone)
                        End If


                        Dim ForeY As Integer = 0
                        Dim ForeX As Integer = imgFore.Width
                        Dim NewForeX As Integer = 0
                        Dim NewForeY As Integer = 0


                        'Calculate Small X and Y Foreground
                        If (ForePercent * imgFore.Height) > imageArea.Height Or ForePercent = 1 Then
                            If imgFore.Height > imageArea.Height Then
                                ForePercent = (imageArea.Height / imgFore.Height)
                            Else
                                ForePercent = (imgFore.Height / imageArea.Height)
                            End If

                            ForePercent = (imageArea.Height / imgFore.Height)
                            ForeX = (imgFore.Width * ForePercent)
                            NewForeX = imageArea.Width - ForeX
                            ForeY = imageArea.Height

                        Else
                            If imgFore.Width > 266 Then
                                ForePercent = (imageArea.Width / imgFore.Width)
                            Else
                                ForePercent = (imageArea.Width / imgFore.Width)
                            End If

                            ForeY = (ForePercent * imgFore.Height)
                            NewForeY = imageArea.Height - ForeY

                        End If
                        If chkStretch.Checked = False Then
                            Dim rct As Rectangle = New Rectangle((imageArea.X + NewForeX / 2), imageArea.Y + NewForeY / 2, imageArea.Width - NewForeX, imageArea.Height - NewForeY)
                            mygraph.DrawImage(imgFore, rct)
                        Else
                            mygraph.DrawImage(imgFore, imageArea)
                        End If

                    End If

                    If chkText.Checked Then
                        Dim m_StringFormat As StringFormat = New StringFormat()
                        Select Case cbLocation.SelectedIndex
                            Case 0
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 1
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 2
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 3
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 4
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 5
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 6
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Far
                            Case 7
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Far
                            Case 8
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Far
                        End Select

                        Dim MyFont As Font = txtFont.Tag

                        ' Same rule as in template mode: direct drawing only at angle zero with no
                        ' flip; otherwise rotation goes through an offscreen bitmap.
                        If Val(txtAngle.Text) = 0 And cbFlip.SelectedIndex = 0 Then
                            mygraph.DrawString(txtText.Text, MyFont, New SolidBrush(txtColor.Color), New Rectangle(rect.X, rect.Y, rect.Width, rect.Height), m_StringFormat)
                        Else
                            Dim myText As Bitmap = New Bitmap(rect.Width, rect.Height)
                            Dim g As Graphics = Graphics.FromImage(myText)
                            g.DrawString(txtText.Text, MyFont, New SolidBrush(txtColor.Color), New Rectangle(0, 0, rect.Width, rect.Height), m_StringFormat)
                            g.Dispose()

                            Dim rText As Image = RotatedImage(myText)

                            mygraph.DrawImage(rText, rect)
                        End If
                    End If

                    mygraph.Dispose()
                    pbImagePreView.Image = img
                End If

            Else
                ' With neither mode checked, the foreground file alone becomes the preview, sent
                ' through ResizeImage with a 512 by 512 size.
                If txtImagePath.Text <> "" AndAlso chkImage.Checked Then
                    pbImagePreView.Image = ImageFromData(FileIO.FileSystem.ReadAllBytes(txtImagePath.Text)).ResizeImage(New Size(512, 512), True)
                End If
                If chkText.Checked Then
                    ' Text is drawn only when an image exists. Text without a foreground image
                    ' gives no preview.
                    If pbImagePreView.Image IsNot Nothing Then
                        Dim mygraph As Graphics = Graphics.FromImage(pbImagePreView.Image)
                        Dim m_StringFormat As StringFormat = New StringFormat()
                        Select Case cbLocation.SelectedIndex
                            Case 0
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 1
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 2
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Near
                            Case 3
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 4
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 5
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Center
                            Case 6
                                m_StringFormat.Alignment = StringAlignment.Near
                                m_StringFormat.LineAlignment = StringAlignment.Far
                            Case 7
                                m_StringFormat.Alignment = StringAlignment.Center
                                m_StringFormat.LineAlignment = StringAlignment.Far
                            Case 8
                                m_StringFormat.Alignment = StringAlignment.Far
                                m_StringFormat.LineAlignment = StringAlignment.Far
                        End Select
                        Dim MyFont As Font = txtFont.Tag
                        ' Text is inset 10 pixels on each side, giving a 492x492 box. The offset
                        ' and angle boxes are ignored in this mode.
                        mygraph.DrawString(txtText.Text, MyFont, New SolidBrush(txtColor.Color), New Rectangle(10, 10, 512 - 20, 512 - 20), m_StringFormat)
                        mygraph.Dispose()
                    End If
                End If
            End If

            ' This runs after every path that neither exits early nor throws.
            UpdateSelectedIcon()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' The outline is built from the tagged font's family name and style with the size taken from
    ''' txtSize. It is placed at the origin and filled in black whatever txtColor holds. A
    ''' non-numeric size or angle text throws here.
    ''' </summary>
    Public Sub RotatedText(gr As Graphics)
        Dim draw As New GraphicsPath(FillMode.Winding)
        draw.AddString(txtText.Text, New FontFamily(CType(txtFont.Tag, Font).Name), CType(txtFont.Tag, Font).Style, CSng(txtSize.Text), New Point(0, 0), StringFormat.GenericDefault)

        Dim rotation As New Matrix()
        ' _rotationAngle keeps adding the angle, so each call rotates further than the one before,
        ' always about the fixed point 150,150.
        _rotationAngle += txtAngle.Text
        rotation.RotateAt(_rotationAngle, New PointF(150, 150))
        draw.Transform(rotation)
        With gr
            .FillPath(Brushes.Black, draw)
        End With

    End Sub
    ''' <summary>
    ''' A connection string is built from resource text around Settings.IconPath, and Index plus one
    ''' is appended to a resource query. The first result row supplies four columns for
    ''' _previewBounds and one column for the image bytes. If the result is empty, Rows(0) throws
    ''' before _previewBounds changes.
    ''' </summary>
    Public Function _GetImage(Index As Integer) As Bitmap
        _dbConnection = New SQLiteConnection(ResourceStrings.GetString(24836) & Settings.IconPath & ResourceStrings.GetString(24862))
        Try
            _dbConnection.Open()
            Dim MyDa As New SQLiteDataAdapter(ResourceStrings.GetString(46828) & CStr(Index + 1), _dbConnection)
            Dim dt As New DataTable
            MyDa.Fill(dt)
            _previewBounds = New Rectangle(dt.Rows(0)(ResourceStrings.GetString(46906)), dt.Rows(0)(ResourceStrings.GetString(46918)), dt.Rows(0)(ResourceStrings.GetString(46930)), dt.Rows(0)(ResourceStrings.GetString(46942)))
            Return ImageFromData(dt.Rows(0)(ResourceStrings.GetString(46954)))
        Finally
            ' Closed on every refresh, also when the lookup throws.
            _dbConnection.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' These editors refresh the whole preview on any change, because no partial redraw exists.
    ''' </summary>
    Private Sub OnSettingsChanged(sender As Object, e As EventArgs) Handles txtText.EditValueChanged, txtAngle.EditValueChanged, txtLeft.EditValueChanged, txtTop.EditValueChanged, cbFlip.SelectedIndexChanged, cbFlipImage.SelectedIndexChanged, cbFlipFore.SelectedIndexChanged, chkStretch.CheckedChanged
        RefreshPreview(Nothing, Nothing)

    End Sub

    Private Sub OnFolderTemplateChanged(sender As Object, e As EventArgs) Handles chkFolderTemplate.CheckedChanged, chkCustom.CheckedChanged
        RefreshPreview(chkFolderTemplate, New EventArgs)

    End Sub

    ''' <summary>
    ''' No Handles clause is attached here. The font size is copied into txtSize, which RotatedText
    ''' reads. If the Tag holds no Font, the cast throws and the empty Catch swallows it.
    ''' </summary>
    Private Sub OnTextFontChanged(sender As Object, e As EventArgs)
        Try
            txtSize.Text = CType(txtFont.Tag, Font).Size
            RefreshPreview(chkFolderTemplate, New EventArgs)

        Catch ex As Exception
        End Try

    End Sub
    Private Sub OnLayoutChanged(sender As Object, e As EventArgs) Handles cbLocation.SelectedIndexChanged
        RefreshPreview(chkFolderTemplate, New EventArgs)

    End Sub

    ''' <summary>
    ''' Only an OK result changes the colour and triggers a refresh. Cancelling leaves everything as
    ''' it was.
    ''' </summary>
    Private Sub OnTextColorClick(sender As Object, e As MouseEventArgs) Handles txtColor.MouseClick
        Dim Cd As New ColorDialog
        Cd.AnyColor = True
        If Cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtColor.Color = Cd.Color
            RefreshPreview(chkFolderTemplate, New EventArgs)

        End If

    End Sub

    ''' <summary>
    ''' Setting the flip indexes raises SelectedIndexChanged when they change, and the two update
    ''' calls each refresh as well, so one reset can rebuild the preview several times.
    ''' </summary>
    Private Sub ResetToDefaults(sender As Object, e As EventArgs)
        Try

            txtFont.Tag = Font
            txtFont.Text = ResourceStrings.GetString(46974)
            txtColor.Color = Color.Black
            cbFlip.SelectedIndex = 0
            cbFlipImage.SelectedIndex = 0

            UpdateTextControls(Nothing, Nothing)
            UpdateImageControls(Nothing, Nothing)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each toggle puts the layout back to index 4, the centre cell, and discards the previous
    ''' choice. Because that raises cbLocation's SelectedIndexChanged, the preview is rebuilt
    ''' through OnLayoutChanged and again on the next line.
    ''' </summary>
    Private Sub UpdateTextControls(sender As Object, e As EventArgs) Handles chkText.CheckedChanged
        txtFont.Enabled = chkText.Checked
        txtText.Enabled = chkText.Checked
        txtColor.Enabled = chkText.Checked
        cbLocation.Enabled = chkText.Checked
        GroupControl1.Enabled = chkText.Checked
        cbLocation.SelectedIndex = 4
        RefreshPreview(chkFolderTemplate, New EventArgs)

    End Sub

    Private Sub OnTemplateSelectionChanged(sender As Object, e As EventArgs) Handles cbTemplate.SelectedIndexChanged
        RefreshPreview(Nothing, Nothing)

    End Sub

    Private Sub UpdateImageControls(sender As Object, e As EventArgs) Handles chkImage.CheckedChanged
        ' Clearing the path also raises txtImagePath's EditValueChanged, which RefreshPreview
        ' handles, before the explicit refresh below.
        If chkImage.Checked = False Then txtImagePath.Text = ""
        cbFlipFore.Enabled = chkImage.Checked
        chkStretch.Enabled = chkImage.Checked

        txtImagePath.Enabled = chkImage.Checked
        RefreshPreview(chkFolderTemplate, Nothing)

    End Sub

    ''' <summary>
    ''' Each read of the getter calls AddToIconDatabase while chkAddToDb is checked, so reading the
    ''' property twice repeats that call. The setter only stores the bytes.
    ''' </summary>
    Public Property SelectedIcon As Byte()
        Get
            If chkAddToDb.Checked Then AddToIconDatabase()
            Return _iconData
        End Get
        Set(value As Byte())
            _iconData = value
        End Set
    End Property


End Class
End Namespace
