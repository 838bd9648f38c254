Partial Class OptionsDialog
    Inherits System.Windows.Forms.Form

    Private LblUpdateAddress As System.Windows.Forms.Label
    Private TxtUpdateAddress As System.Windows.Forms.TextBox
    Private BtnOK As System.Windows.Forms.Button
    Private BtnCancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.LblUpdateAddress = New System.Windows.Forms.Label()
        Me.TxtUpdateAddress = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblUpdateAddress
        '
        Me.LblUpdateAddress.Location = New System.Drawing.Point(12, 9)
        Me.LblUpdateAddress.Name = "LblUpdateAddress"
        Me.LblUpdateAddress.Size = New System.Drawing.Size(320, 20)
        Me.LblUpdateAddress.Text = "Update address:"
        '
        'TxtUpdateAddress
        '
        Me.TxtUpdateAddress.Location = New System.Drawing.Point(12, 32)
        Me.TxtUpdateAddress.Name = "TxtUpdateAddress"
        Me.TxtUpdateAddress.Size = New System.Drawing.Size(320, 20)
        Me.TxtUpdateAddress.TabIndex = 0
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(176, 64)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "OK"
        AddHandler BtnOK.Click, AddressOf Me.BtnOK_Click
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(257, 64)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "Cancel"
        '
        'OptionsDialog
        '
        Me.AcceptButton = Me.BtnOK
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(344, 99)
        Me.Controls.Add(Me.LblUpdateAddress)
        Me.Controls.Add(Me.TxtUpdateAddress)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
