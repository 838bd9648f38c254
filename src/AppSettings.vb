Imports Microsoft.Win32

''' <summary>
''' The program's settings, kept in the registry under HKLM\SOFTWARE\&lt;product name&gt;.
''' </summary>
Public NotInheritable Class AppSettings

    Public Enum SettingsScope
        LocalMachine
    End Enum

    Private Shared KeyName As String = "SOFTWARE\" & AppInfo.GetProductName()
    Public Shared Settings As New AppSettings

    ''' <summary>
    ''' Where the update check downloads the newest version, as "major.minor".
    ''' </summary>
    Public UpdateAddress As String = String.Empty

    Public Sub New()
        Dim Key As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyName)
        If Key IsNot Nothing Then
            UpdateAddress = Key.GetValue("UpdateAddress", String.Empty).ToString
            Key.Close()
        End If
    End Sub

    Public Sub Save(ByVal pScope As SettingsScope, ByVal pFlush As Boolean)
        Dim Key As RegistryKey = Registry.LocalMachine.CreateSubKey(KeyName)
        Key.SetValue("UpdateAddress", UpdateAddress)
        If pFlush Then
            Key.Flush()
        End If
        Key.Close()
    End Sub

End Class
