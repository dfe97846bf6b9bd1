
Namespace TelvaLin.Licenser.SoftwareAbout
''' <summary>
''' The about box: the software's logo, name, version and description from mduGeneralParameters.
''' Without a software logo it shows the library's own.
''' </summary>
Public Class AboutForm
    Inherits Form

    Friend pbLogo As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(64, 64), .SizeMode = PictureBoxSizeMode.Zoom}
    Friend lblName As New Label With {.Location = New Point(88, 12), .Size = New Size(284, 36), .Font = New Font("Tahoma", 9.75!, FontStyle.Bold)}
    Friend lblDescription As New Label With {.Location = New Point(88, 52), .Size = New Size(284, 60)}
    Friend btnOK As New Button With {.Location = New Point(297, 120), .Size = New Size(75, 23), .Text = "OK", .DialogResult = DialogResult.OK}

    Sub New()
        Text = "About"
        ClientSize = New Size(384, 155)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        Controls.AddRange({pbLogo, lblName, lblDescription, btnOK})
        ' Enter and Esc both press OK, so either key closes the box with DialogResult.OK.
        AcceptButton = btnOK
        CancelButton = btnOK
    End Sub

    ''' <summary>
    ''' The texts and the logo are filled in at Load, not in New, so values set in
    ''' mduGeneralParameters after the form is created but before it is shown still appear.
    ''' </summary>
    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = SoftwareIcon
        ' Zoom fits whichever picture is chosen inside the 64 by 64 box without changing its
        ' proportions.
        pbLogo.Image = If(SoftwareLogo, ResourceAccess.ResourceStrings.PrimaryBitmap)
        lblName.Text = SoftwareName & vbCrLf & "Version " & SoftwareVersion
        lblDescription.Text = SoftwareDescription
    End Sub
End Class
End Namespace
