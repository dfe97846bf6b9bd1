' Window that closes when OK is clicked and, on loading, takes its icon from
' mduGeneralParameters.SoftwareIcon.
Namespace TelvaLin.Licenser
Public Class frmAgreement
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frmAgreement_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = mduGeneralParameters.SoftwareIcon
    End Sub
End Class
End Namespace
