
Namespace TelvaLin.Licenser
''' <summary>
''' The licence details: product, licence state, days and runs left; Activate opens the activation
''' form.
''' </summary>
Public Class LicenseInfo
    Inherits Form

    ''' <summary>
    ''' Licenser.ShowLicenseInfo takes this form as its _frmMain, so its event reaches ProductActivated.
    ''' </summary>
    Friend ActivationForm As New frmMain
    Friend lblInfo As New Label With {.Location = New Point(12, 12), .Size = New Size(360, 80)}
    Friend WithEvents btnActivate As New Button With {.Location = New Point(216, 100), .Size = New Size(75, 23), .Text = "Activate..."}
    Friend btnClose As New Button With {.Location = New Point(297, 100), .Size = New Size(75, 23), .Text = "Close", .DialogResult = DialogResult.Cancel}

    Sub New()
        Text = "Licence"
        ClientSize = New Size(384, 135)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        Controls.AddRange({lblInfo, btnActivate, btnClose})
        CancelButton = btnClose
    End Sub

    Private Sub ShowInfo() Handles Me.Load
        Icon = SoftwareIcon
        lblInfo.Text = String.Format("{0} {1}" & vbCrLf & "Licence state: {2}" & vbCrLf & "Days left: {3}" & vbCrLf & "Runs left: {4}", SoftwareName, SoftwareVersion, ClsLicense.GetLicense().GetLicenseState(), _GetRemaingDays(), _GetRemaingExecution())
    End Sub

    Private Sub btnActivate_Click(sender As Object, e As EventArgs) Handles btnActivate.Click
        ActivationForm.ShowDialog(Me)
        ShowInfo()
    End Sub
End Class
End Namespace
