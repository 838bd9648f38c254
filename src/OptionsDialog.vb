''' <summary>
''' Edits the address that Check for updates reads.
''' </summary>
Partial Public NotInheritable Class OptionsDialog

    Public Sub New()
        InitializeComponent()
        Me.TxtUpdateAddress.Text = AppSettings.Settings.UpdateAddress
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        AppSettings.Settings.UpdateAddress = TxtUpdateAddress.Text
        AppSettings.Settings.Save(AppSettings.SettingsScope.LocalMachine, True)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
