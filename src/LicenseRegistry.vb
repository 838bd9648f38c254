' Validates and stores a name and serial pair under HKEY_LOCAL_MACHINE, using value names taken
' from StringResources. A serial is valid when, uppercased, it equals the 12-character string that
' GetEncoded derives from the name. IsRegistered first checks a fixed alternate key with
' GetAlternateEncoded and then the product-named key. Every registry failure reads as not
' registered or as an empty name. StoreRegistration writes only to the product-named key.
Imports Microsoft.Win32
Imports System.Text

Public NotInheritable Class LicenseRegistry

    REM the component name prefix is used to ensure that the registry stringer is specific to the product 
    REM this is a hack to conceal the key, because serial keys can be completely opaque 
    REM and still be percieved as valid. This code should not be considered valid security

    Private Shared ComponentNamePrefix As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\" & AppInfo.GetProductName()
    ''' <summary>
    ''' Both IsRegistered and GetRegisteredName fall back on this key, which holds a name and serial
    ''' encoded with the offset used in GetAlternateEncoded.
    ''' </summary>
    Private Shared AlternateComponentNamePrefix As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\RegistryDefrag 4.0"
    Private Shared Key As String = _
     "LICENSE_KEY_ALPHABET_PLACEHOLDER"
    ''' <summary>
    ''' This is the length of every derived serial, and names are cut or repeated to reach it.
    ''' </summary>
    Private Shared KeySize As Integer = 12

    Private Shared Function GetEncoded(ByVal pPlainText As String) As String
        Dim Text As String = String.Empty
        ' Names are normalized to KeySize characters, so "abcde" becomes "abcdeabcdeab" and longer
        ' names are cut. An empty name throws at Chars(0).
        If pPlainText.Length = KeySize Then
            Text = pPlainText
        Else
            If pPlainText.Length > KeySize Then
                Text = pPlainText.Remove(KeySize)
            Else
                Dim RepeatIndex As Integer = 0
                Do Until Text.Length = KeySize
                    Text &= pPlainText.Chars(RepeatIndex)

                    RepeatIndex += 1
                    If RepeatIndex = pPlainText.Length Then
                        RepeatIndex = 0
                    End If
                Loop
            End If

        End If
        Dim Result As String = String.Empty
        Dim ResultIndex As Integer = 0
        For i As Integer = 0 To KeySize - 1
            ' The index is a running total, so each output character depends on every earlier
            ' input character. Each character code plus 8 is added, and then Key.Length is
            ' subtracted until the index fits. With a 40-character Key, 'A' (65) gives 73, which
            ' reduces to 33. 'B' (66) next adds 74, giving 107, which reduces to 27.
            ResultIndex += (AscW(Text.Chars(i)) + 8)

            Do Until ResultIndex < Key.Length
                ResultIndex -= Key.Length
            Loop
            Result &= Key.Chars(ResultIndex)
        Next

        Return Result

    End Function
    Private Shared Function GetAlternateEncoded(ByVal pPlainText As String) As String
        Dim Text As String = String.Empty
        If pPlainText.Length = KeySize Then
            Text = pPlainText
        Else
            If pPlainText.Length > KeySize Then
                Text = pPlainText.Remove(KeySize)
            Else
                Dim RepeatIndex As Integer = 0
                Do Until Text.Length = KeySize
                    Text &= pPlainText.Chars(RepeatIndex)

                    RepeatIndex += 1
                    If RepeatIndex = pPlainText.Length Then
                        RepeatIndex = 0
                    End If
                Loop
            End If

        End If
        Dim Result As String = String.Empty
        Dim ResultIndex As Integer = 0
        For i As Integer = 0 To KeySize - 1
            ' The offset here is 11 where GetEncoded uses 8, so the same name yields a different
            ' serial under each key.
            ResultIndex += (AscW(Text.Chars(i)) + 11)

            Do Until ResultIndex < Key.Length
                ResultIndex -= Key.Length
            Loop
            Result &= Key.Chars(ResultIndex)
        Next

        Return Result

    End Function
    Public Shared Function IsRegistered() As Boolean
        ' A valid alternate registration is accepted before the product-named key is read at all.
        If ValidateAlternateRegistration() Then
            Return True
        End If
        Try
            Dim LM As RegistryKey = Registry.LocalMachine
            Dim AppKeys As RegistryKey = LM.OpenSubKey(ComponentNamePrefix)
            If AppKeys Is Nothing Then
                Return False
            End If

            ' A missing value makes GetValue return Nothing, and ToString then throws. The Catch
            ' turns that into False.
            Dim StoredName As String = AppKeys.GetValue(StringResources.GetString(1083331441)).ToString
            Dim StoredSerialnUmber As String = AppKeys.GetValue(StringResources.GetString(1083331328)).ToString
            Dim ConstructedSerialNumber As String = GetEncoded(StoredName)
            ' Only the stored serial is uppercased, and the derived string is compared exactly as
            ' GetEncoded returns it.
            If StoredSerialnUmber.ToUpper = ConstructedSerialNumber Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try

    End Function
    Public Shared Function ValidateKey(ByVal pName As String, ByVal pSerial As String) As Boolean
        Dim ConstructedSerialNumber As String = GetEncoded(pName)
        ' No Try surrounds this call, so an empty name or a Nothing serial throws to the caller.
        If ConstructedSerialNumber = pSerial.ToUpper Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Shared Function ValidateAlternateRegistration() As Boolean
        Try
            Dim LM As RegistryKey = Registry.LocalMachine
            Dim AppKeys As RegistryKey = LM.OpenSubKey(AlternateComponentNamePrefix)
            If AppKeys Is Nothing Then
                Return False
            End If

            Dim StoredName As String = AppKeys.GetValue(StringResources.GetString(1083331441)).ToString
            Dim StoredSerialnUmber As String = AppKeys.GetValue(StringResources.GetString(1083331328)).ToString
            Dim ConstructedSerialNumber As String = GetAlternateEncoded(StoredName)
            If StoredSerialnUmber.ToUpper = ConstructedSerialNumber Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try

        REM when the program is re-registered this will not be used
    End Function

    Public Shared Function GetRegisteredName() As String
        Dim Result As String = String.Empty
        Try


            Dim LM As RegistryKey = Registry.LocalMachine
            Dim AppKeys As RegistryKey = LM.OpenSubKey(ComponentNamePrefix)
            If AppKeys Is Nothing Then
                Result = String.Empty
            Else
                Result = (AppKeys.GetValue(StringResources.GetString(1083331441)).ToString)
            End If
        Catch
            Result = String.Empty
        End Try

        ' The alternate name is used when the product key is missing, unreadable or holds an empty
        ' name.
        If Result = String.Empty Then
            Result = LicenseRegistry.GetAlternateRegistrationState()
        End If

        Return Result

    End Function
    Private Shared Function GetAlternateRegistrationState() As String
        Try
            Dim LM As RegistryKey = Registry.LocalMachine
            Dim AppKeys As RegistryKey = LM.OpenSubKey(AlternateComponentNamePrefix)
            If AppKeys Is Nothing Then
                Return String.Empty
            End If
            Return AppKeys.GetValue(StringResources.GetString(1083331441)).ToString
        Catch
            Return String.Empty
        End Try
        REM when the program is re-registered this will not be used
    End Function
    Public Shared Sub StoreRegistration(ByVal pName As String, ByVal pSerial As String)
        REM used to set and edit the stored name
        Try
            Dim LM As RegistryKey = Registry.LocalMachine
            ' Any failure is swallowed, for example having no write access to LocalMachine.
            ' Callers can't tell the values weren't written, and IsRegistered will then report
            ' False.
            Dim AppKeys As RegistryKey = LM.CreateSubKey(ComponentNamePrefix)
            AppKeys.SetValue(StringResources.GetString(1083331441), pName)

            AppKeys.SetValue(StringResources.GetString(1083331328), pSerial)
        Catch
            REM leave the reg names empty
        End Try
    End Sub
End Class
