''' <summary>
''' The settings window: edits the shared Settings, and OK saves them.
''' </summary>
Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Friend cbLanguage As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Fill}
    ''' <summary>
    ''' Each of the three names gets its own new TextBox, since As New in a declaration with several
    ''' names creates one instance per name.
    ''' </summary>
    Friend txtIconPath, txtDBName, txtTempDirectory As New TextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents btnOK As New Button With {.Text = "OK"}

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = "Settings"
        Size = New Size(460, 200)
        ' Pressing Enter in the window also clicks OK, so Enter saves the settings too.
        AcceptButton = btnOK
        Dim _Table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        _Table.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        _Table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        ' The controls fill the two-column table row by row: each label on the left and its editor
        ' on the right. The empty Label keeps btnOK in the second column.
        _Table.Controls.AddRange({New Label With {.Text = "Language", .AutoSize = True}, cbLanguage,
            New Label With {.Text = "Icon folder", .AutoSize = True}, txtIconPath,
            New Label With {.Text = "Database name", .AutoSize = True}, txtDBName,
            New Label With {.Text = "Temp folder", .AutoSize = True}, txtTempDirectory, New Label, btnOK})
        Controls.Add(_Table)
        ' The items are added before Text is set, so the saved language can match one of them.
        cbLanguage.Items.AddRange({"English", "فارسی"})
        cbLanguage.Text = mduCodes.Settings.Language
        txtIconPath.Text = mduCodes.Settings.IconPath
        txtDBName.Text = mduCodes.Settings.DBName
        txtTempDirectory.Text = mduCodes.Settings.TempDirectory
    End Sub

    ''' <summary>
    ''' Saves the settings (each one is written to the settings file as it is set) and closes.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        mduCodes.Settings.Language = cbLanguage.Text
        mduCodes.Settings.IconPath = txtIconPath.Text
        mduCodes.Settings.DBName = txtDBName.Text
        mduCodes.Settings.TempDirectory = txtTempDirectory.Text
        ' Only OK writes the values back, so closing the window any other way leaves the settings
        ' unchanged.
        Close()
    End Sub
End Class
