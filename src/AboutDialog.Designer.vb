Partial Class AboutDialog
    Inherits System.Windows.Forms.Form

    Private LblProduct As System.Windows.Forms.Label
    Private LblVersion As System.Windows.Forms.Label
    Private LblCompany As System.Windows.Forms.Label
    Private LblRegisteredName As System.Windows.Forms.Label
    Private BtnOK As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.LblProduct = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.LblRegisteredName = New System.Windows.Forms.Label()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblProduct
        '
        Me.LblProduct.Location = New System.Drawing.Point(12, 9)
        Me.LblProduct.Name = "LblProduct"
        Me.LblProduct.Size = New System.Drawing.Size(260, 20)
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(12, 32)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(260, 20)
        '
        'LblCompany
        '
        Me.LblCompany.Location = New System.Drawing.Point(12, 55)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(260, 20)
        '
        'LblRegisteredName
        '
        Me.LblRegisteredName.Location = New System.Drawing.Point(12, 78)
        Me.LblRegisteredName.Name = "LblRegisteredName"
        Me.LblRegisteredName.Size = New System.Drawing.Size(260, 20)
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(197, 106)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 0
        Me.BtnOK.Text = "OK"
        '
        'AboutDialog
        '
        Me.AcceptButton = Me.BtnOK
        Me.CancelButton = Me.BtnOK
        Me.ClientSize = New System.Drawing.Size(284, 141)
        Me.Controls.Add(Me.LblProduct)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.LblRegisteredName)
        Me.Controls.Add(Me.BtnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub

End Class
