Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Public NotInheritable Class RegistryScanner

    Public Store As New ItemStore
    Private PathNormalizer As New Normalizer
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The outer handler turns any failure into a message box owned by OwnerForm. This includes a
    ''' missing key in the OpenSubKey chain and a value that reads as Nothing, and either one stops
    ''' the remaining values from loading.
    ''' </summary>
    Public Sub LoadRegistryValues(ByVal OwnerForm As Form)
        Try

            REM pull the computer standard probe strings

            Dim LM As RegistryKey = Registry.LocalMachine
            Dim SoftwareKey As RegistryKey = LM.OpenSubKey("SOFTWARE")
            Dim MicrosoftKey As RegistryKey = SoftwareKey.OpenSubKey("Microsoft")
            Dim WindowsKey As RegistryKey = MicrosoftKey.OpenSubKey("Windows")
            Dim Keys As RegistryKey = WindowsKey.OpenSubKey("CurrentVersion")

            Dim ValueNames As String() = Keys.GetValueNames
            For i As Integer = 0 To ValueNames.Length - 1
                Dim Value As String = Keys.GetValue(ValueNames(i)).ToString
                ' Empty values are skipped. If the FileItem constructor throws for an entry, that
                ' entry is dropped and the scan carries on.
                If Value.Length > 0 Then
                    Try
                        Dim Hive As New FileItem(ValueNames(i), Value, PathNormalizer)

                        Store.Add(Hive)

                    Catch
                    End Try
                End If
            Next
            Keys.Close()
            WindowsKey.Close()
            MicrosoftKey.Close()
            SoftwareKey.Close()

        Catch ex As Exception
            MessageBox.Show(OwnerForm, StringResources.GetString(1083331572) & ex.Message, StringResources.GetString(1083331486))
        End Try


    End Sub


End Class
