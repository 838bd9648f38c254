''' <summary>
''' Shown by Commit while the program is unregistered: it takes a name and serial and stores them
''' only when LicenseRegistry.ValidateKey accepts them.
''' </summary>
Partial Public NotInheritable Class ConfirmationDialog

    Public Sub New()
        InitializeComponent()
        Me.Text = Program.DefaultTitle
        Me.LblMessage.Text = Program.DefaultMessage
    End Sub

    Private Sub BtnRegister_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Valid As Boolean
        Try
            Valid = LicenseRegistry.ValidateKey(TxtName.Text, TxtSerial.Text)
        Catch
            ' An empty name makes ValidateKey throw; it is refused like a wrong serial.
            Valid = False
        End Try

        If Valid Then
            LicenseRegistry.StoreRegistration(TxtName.Text, TxtSerial.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(Me, "The name and serial number do not match.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
