Partial Class ConfirmationDialog
    Inherits System.Windows.Forms.Form

    Private LblMessage As System.Windows.Forms.Label
    Private LblName As System.Windows.Forms.Label
    Private TxtName As System.Windows.Forms.TextBox
    Private LblSerial As System.Windows.Forms.Label
    Private TxtSerial As System.Windows.Forms.TextBox
    Private BtnRegister As System.Windows.Forms.Button
    Private BtnCancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblSerial = New System.Windows.Forms.Label()
        Me.TxtSerial = New System.Windows.Forms.TextBox()
        Me.BtnRegister = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblMessage
        '
        Me.LblMessage.Location = New System.Drawing.Point(12, 9)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(320, 60)
        '
        'LblName
        '
        Me.LblName.Location = New System.Drawing.Point(12, 75)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(60, 20)
        Me.LblName.Text = "Name:"
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(78, 72)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(254, 20)
        Me.TxtName.TabIndex = 0
        '
        'LblSerial
        '
        Me.LblSerial.Location = New System.Drawing.Point(12, 101)
        Me.LblSerial.Name = "LblSerial"
        Me.LblSerial.Size = New System.Drawing.Size(60, 20)
        Me.LblSerial.Text = "Serial:"
        '
        'TxtSerial
        '
        Me.TxtSerial.Location = New System.Drawing.Point(78, 98)
        Me.TxtSerial.Name = "TxtSerial"
        Me.TxtSerial.Size = New System.Drawing.Size(254, 20)
        Me.TxtSerial.TabIndex = 1
        '
        'BtnRegister
        '
        Me.BtnRegister.Location = New System.Drawing.Point(176, 130)
        Me.BtnRegister.Name = "BtnRegister"
        Me.BtnRegister.Size = New System.Drawing.Size(75, 23)
        Me.BtnRegister.TabIndex = 2
        Me.BtnRegister.Text = "Register"
        AddHandler BtnRegister.Click, AddressOf Me.BtnRegister_Click
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(257, 130)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "Cancel"
        '
        'ConfirmationDialog
        '
        Me.AcceptButton = Me.BtnRegister
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(344, 165)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.LblSerial)
        Me.Controls.Add(Me.TxtSerial)
        Me.Controls.Add(Me.BtnRegister)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfirmationDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
