
Namespace TelvaLin.Message
''' <summary>
''' A message that a form holds as a component. Its Text and Caption come from the form's
''' resources; Show shows it modally with the chosen buttons and returns the user's choice.
''' </summary>
Public Class Message
    Inherits System.ComponentModel.Component

    Public Property Text As String = ""
    Public Property Caption As String = ""
    Public Property Buttons As MessageBoxButtons = MessageBoxButtons.OK
    ''' <summary>
    ''' Where the message opens when WinLocation is Manual.
    ''' </summary>
    Public Property FormLocation As Point
    Public Property WinLocation As FormStartPosition = FormStartPosition.CenterScreen
    ''' <summary>
    ''' The owner of the message; Nothing for none.
    ''' </summary>
    Public Property ParentForm As Form

    Public Function Show() As DialogResult
        Dim _results() As DialogResult
        Select Case Buttons
            Case MessageBoxButtons.OKCancel
                _results = {DialogResult.OK, DialogResult.Cancel}
            Case MessageBoxButtons.AbortRetryIgnore
                _results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case MessageBoxButtons.YesNoCancel
                _results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MessageBoxButtons.YesNo
                _results = {DialogResult.Yes, DialogResult.No}
            Case MessageBoxButtons.RetryCancel
                _results = {DialogResult.Retry, DialogResult.Cancel}
            Case Else
                _results = {DialogResult.OK}
        End Select
        Using _form As New Form With {.Text = Caption, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                .ShowInTaskbar = False, .StartPosition = WinLocation, .Location = FormLocation, .ClientSize = New Size(360, 110)}
            _form.Controls.Add(New Label With {.Text = Text, .Location = New Point(12, 12), .Size = New Size(336, 54)})
            For i As Integer = 0 To _results.Length - 1
                Dim _button As New Button With {.Text = _results(i).ToString(), .DialogResult = _results(i), .Size = New Size(75, 23),
                    .Location = New Point(273 - 81 * (_results.Length - 1 - i), 75)}
                _form.Controls.Add(_button)
                If i = 0 Then _form.AcceptButton = _button
            Next
            Return _form.ShowDialog(ParentForm)
        End Using
    End Function
End Class
End Namespace
