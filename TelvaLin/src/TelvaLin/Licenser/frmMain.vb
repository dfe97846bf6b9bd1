
Namespace TelvaLin.Licenser
''' <summary>
''' The activation form: loads the licence file the user picks and raises SoftwareActivated only
''' when the licence it holds is accepted.
''' </summary>
Public Class frmMain
    Inherits Form

    Public Event SoftwareActivated()

    Friend lblState As New Label With {.Location = New Point(12, 12), .Size = New Size(360, 40), .Text = "Choose the licence file that activates " & SoftwareName & "."}
    Friend WithEvents btnActivate As New Button With {.Location = New Point(216, 60), .Size = New Size(75, 23), .Text = "Activate..."}
    Friend btnClose As New Button With {.Location = New Point(297, 60), .Size = New Size(75, 23), .Text = "Close", .DialogResult = DialogResult.Cancel}

    Sub New()
        Text = "Activation"
        ClientSize = New Size(384, 95)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ' CenterParent centres the form on the owner given to ShowDialog; LicenseInfo passes
        ' itself as that owner.
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange({lblState, btnActivate, btnClose})
        CancelButton = btnClose
    End Sub

    Private Sub btnActivate_Click(sender As Object, e As EventArgs) Handles btnActivate.Click
        Dim _dialog As New OpenFileDialog
        ' Cancelling the file dialog changes nothing: no licence is loaded and the label keeps its
        ' text.
        If _dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' Only the Licensed state activates. Any other state of the loaded licence, evaluation
        ' included, keeps the form open and shows the refusal.
        If Licensing.Load(_dialog.FileName).GetLicenseState() = LicenseStatus.Licensed Then
            ' The flag is set before the event is raised, so handlers of SoftwareActivated already
            ' read it as True.
            mduGeneralParameters.SoftwareActivated = True
            RaiseEvent SoftwareActivated()
            Close()
        Else
            lblState.Text = "The licence in this file was not accepted."
        End If
    End Sub
End Class
End Namespace
