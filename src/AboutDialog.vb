''' <summary>
''' Shows the product, its version, its company and who it is registered to.
''' </summary>
Partial Public NotInheritable Class AboutDialog

    Public Sub New()
        InitializeComponent()
        Me.LblProduct.Text = AppInfo.GetProductName()
        Me.LblVersion.Text = "Version " & AppInfo.GetMajorVersion() & "." & AppInfo.GetMinorVersion()
        Me.LblCompany.Text = AppInfo.GetCompanyName()
        Dim RegisteredName As String = LicenseRegistry.GetRegisteredName()
        If RegisteredName = String.Empty Then
            RegisteredName = "Unregistered"
        End If
        Me.LblRegisteredName.Text = "Registered to: " & RegisteredName
    End Sub

End Class
