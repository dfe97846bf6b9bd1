
Namespace TelvaLin.Licenser
''' <summary>
''' The evaluation or expiry alert, in English, for the product in mduGeneralParameters: name,
''' version, days and runs left. frmTrialAlertFa gives it in Persian.
''' </summary>
Public Class frmTrialAlert
    Inherits Form

    Friend pbLogo As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(64, 64), .SizeMode = PictureBoxSizeMode.Zoom}
    Friend lblTitle As New Label With {.Location = New Point(88, 12), .Size = New Size(420, 20), .Font = New Font("Tahoma", 9.75!, FontStyle.Bold)}
    Friend lblMessage As New Label With {.Location = New Point(88, 40), .Size = New Size(420, 60)}
    ''' <summary>
    ''' Four picture boxes for the images set through Advertise_0 to Advertise_3. New gives them
    ''' their bounds and adds them to the form.
    ''' </summary>
    Friend pbAdvertise() As PictureBox = {New PictureBox, New PictureBox, New PictureBox, New PictureBox}
    Friend btnClose As New Button With {.Location = New Point(433, 212), .Size = New Size(75, 23), .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' The texts, set to Persian by frmTrialAlertFa. EvaluationText takes the days ({0}) and runs
    ''' ({1}) left.
    ''' </summary>
    Protected EvaluationText As String = "This evaluation copy can be used for {0} more days and {1} more runs."
    ''' <summary>
    ''' These texts are Protected fields, not constants, so a derived form's constructor can replace
    ''' them. Load reads them only after every constructor has run, so the replaced texts are the
    ''' ones shown.
    ''' </summary>
    Protected ExpiredText As String = "The evaluation has ended. Please buy a licence to go on using it."

    Sub New()
        Text = "Evaluation version"
        btnClose.Text = "Close"
        ClientSize = New Size(520, 247)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        Controls.AddRange({pbLogo, lblTitle, lblMessage, btnClose})
        For i As Integer = 0 To 3
            ' Each box is 120 wide with a 6 pixel gap. The x positions are 12, 138, 264 and 390,
            ' so the last box ends at 510, ten pixels inside the 520 wide client area. The row
            ' runs from y 106 to 196, above the Close button at 212.
            pbAdvertise(i).SetBounds(12 + i * 126, 106, 120, 90)
            pbAdvertise(i).SizeMode = PictureBoxSizeMode.Zoom
            Controls.Add(pbAdvertise(i))
        Next
        ' Enter and Esc both press Close, which returns DialogResult.Cancel.
        AcceptButton = btnClose
        CancelButton = btnClose
    End Sub

    ''' <summary>
    ''' Each Advertise property reads and writes the Image of the picture box with the same index;
    ''' setting Nothing leaves that box empty.
    ''' </summary>
    Public Property Advertise_0() As Image
        Get
            Return pbAdvertise(0).Image
        End Get
        Set(value As Image)
            pbAdvertise(0).Image = value
        End Set
    End Property

    Public Property Advertise_1() As Image
        Get
            Return pbAdvertise(1).Image
        End Get
        Set(value As Image)
            pbAdvertise(1).Image = value
        End Set
    End Property

    Public Property Advertise_2() As Image
        Get
            Return pbAdvertise(2).Image
        End Get
        Set(value As Image)
            pbAdvertise(2).Image = value
        End Set
    End Property

    Public Property Advertise_3() As Image
        Get
            Return pbAdvertise(3).Image
        End Get
        Set(value As Image)
            pbAdvertise(3).Image = value
        End Set
    End Property

    ''' <summary>
    ''' The title and message are built at Load, so they use the name, version and licence state
    ''' current when the alert is shown.
    ''' </summary>
    Private Sub frmTrialAlert_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = SoftwareIcon
        lblTitle.Text = SoftwareName & " " & SoftwareVersion
        ' Both expired states show ExpiredText. Any other state, Licensed included, shows
        ' EvaluationText with the days and runs left. For example, 5 days and 3 runs give "...used
        ' for 5 more days and 3 more runs."
        Select Case ClsLicense.GetLicense().GetLicenseState()
            Case LicenseStatus.EvaluationExpired, LicenseStatus.FullVersionExpired
                lblMessage.Text = ExpiredText
            Case Else
                lblMessage.Text = String.Format(EvaluationText, _GetRemaingDays(), _GetRemaingExecution())
        End Select
    End Sub
End Class
End Namespace
