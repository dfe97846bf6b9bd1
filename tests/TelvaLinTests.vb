Imports TelvaLin.Licenser
Imports IntelliLock.Licensing

''' <summary>
''' The library 003: the licence state and the alert ShowMessage shows, the days and runs left, the
''' message component, the agreement.
''' </summary>
Public Class TelvaLinTests

    ''' <summary>
    ''' Runs _show, which shows a modal form, and hands the form to _act once it is on screen.
    ''' </summary>
    Private Shared Function WhileShown(Of T)(ByVal _show As Func(Of T), ByVal _act As Action(Of Form)) As T
        ' A Forms timer ticks through the message loop, and ShowDialog's modal loop keeps pumping
        ' it. So every 200 ms the tick looks for the first visible open form while _show is still
        ' blocked.
        Dim _timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler _timer.Tick, Sub()
                                    For Each _form As Form In Application.OpenForms
                                        If _form.Visible Then
                                            ' The timer is stopped before _act, so a later tick
                                            ' cannot act on the same form again while _act closes
                                            ' it.
                                            _timer.Stop()
                                            _act(_form)
                                            Exit For
                                        End If
                                    Next
                                End Sub
        _timer.Start()
        Try
            Return _show()
        Finally
            ' The timer is disposed even if _show throws.
            _timer.Dispose()
        End Try
    End Function

    <Fact>
    Public Sub ShowMessage_ShowsTheAlert_WithoutAndWithALicenceFile()
        Dim _licenser As New Licenser
        ' BasePath and _LicenseName come from the imported Licenser module. The test deletes this
        ' file first, so it starts with no licence file.
        Dim _file As String = BasePath & _LicenseName & "_license"
        Dim _shown As Form = Nothing
        Dim _close As Action(Of Form) = Sub(f)
                                            _shown = f
                                            CType(f, frmTrialAlert).btnClose.PerformClick()
                                        End Sub
        IO.File.Delete(_file)
        Try
            Assert.Contains(_licenser._GetLicenseState(), New Object() {LicenseStatus.EvaluationMode, LicenseStatus.EvaluationExpired})
            ' Pressing btnClose on the alert makes ShowMessage return ExitApplication.
            Assert.Equal(CustomDialogResults.ExitApplication, WhileShown(Function() _licenser.ShowMessage(), _close))
            Assert.IsType(Of frmTrialAlert)(_shown)

            ' A licence file is loaded but not accepted; the Persian alert shows for any other language.
            IO.File.WriteAllText(_file, "licence")
            Language = Languages.Persian
            Assert.Equal(LicenseStatus.NotChecked, _licenser._GetLicenseState())
            Assert.Equal(CustomDialogResults.ExitApplication, WhileShown(Function() _licenser.ShowMessage(), _close))
            Assert.IsType(Of frmTrialAlertFa)(_shown)
        Finally
            ' Language is shared, so it is set back to English in Finally.
            Language = Languages.English
            IO.File.Delete(_file)
        End Try
    End Sub

    <Fact>
    Public Sub RemainingDaysAndRuns_AreTheLimitsLessTheCounts()
        Dim _licence As LicenseData = ClsLicense.GetLicense()
        ' The remaining count is the limit minus what has been used. For example, 30 expiration
        ' days with ToDay at 12 gives 18, and 10 executions with 3 done gives 7.
        Assert.Equal(_licence.ExpirationDays - _licence.ToDay(), _GetRemaingDays())
        Assert.Equal(_licence.Executions - _licence.ExecutionsDone(), _GetRemaingExecution())
    End Sub

    <Fact>
    Public Sub Message_ReturnsTheButtonPressed()
        Dim _message As New TelvaLin.Message.Message With {.Buttons = MessageBoxButtons.YesNo, .Caption = "Reset", .Text = "Reset all?"}
        Dim _caption As String = ""
        ' The handler records the form's caption, then clicks the button whose text is No. First
        ' throws if no such button exists.
        Assert.Equal(DialogResult.No, WhileShown(Function() _message.Show(), Sub(f)
                                                                              _caption = f.Text
                                                                              f.Controls.OfType(Of Button)().First(Function(b) b.Text = "No").PerformClick()
                                                                          End Sub))
        Assert.Equal("Reset", _caption)
    End Sub

    <Fact>
    Public Sub Agreement_OkClosesIt()
        Using _agreement As New frmAgreement
            ' The test expects Cancel, so clicking btnOK closes the dialog without setting the
            ' result to OK.
            Assert.Equal(DialogResult.Cancel, WhileShown(Function() _agreement.ShowDialog(), Sub(f) CType(f, frmAgreement).btnOK.PerformClick()))
            ' After ShowDialog returns, the form is hidden. It is not disposed until the Using
            ' block ends.
            Assert.False(_agreement.Visible)
        End Using
    End Sub
End Class
