Imports Microsoft.VisualBasic

''' <summary>
''' Maps registry path values that begin with Prefix onto Root. Prefix is lower-cased once here so
''' that ResolvePath can match case-insensitively. Root keeps its casing.
''' </summary>
Public NotInheritable Class PathMapping
    Public ReadOnly Root As String
    Public ReadOnly Prefix As String
    Public Sub New(ByVal pRoot As String, ByVal pPrefix As String)
        Root = pRoot
        Prefix = pPrefix.ToLower
        REM this is done to prevent the registry probes on *.lnk files from returning 
        REM names which should not be registry listed
        For i As Integer = 0 To Prefix.Length - 1
            ' Prefix is cut at the first NUL character. If the NUL is at index 0, Prefix becomes
            ' empty, and an empty prefix matches every value.
            If AscW(Prefix.Chars(i)) = 0 Then
                If i > 0 Then
                    Prefix = Prefix.Substring(0, i)
                Else
                    Prefix = String.Empty
                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns Root plus the rest of pValue, or an empty string when neither form matches. For
    ''' example, with Root "C:\Apps" and Prefix "c:\pf", the value "C:\PF\Tool\a.exe" gives
    ''' "C:\Apps\Tool\a.exe".
    ''' </summary>
    Public Function ResolvePath(ByVal pValue As String) As String
        Dim ValueLower As String = pValue.ToLower

        If ValueLower.Length >= Me.Prefix.Length Then
            If Me.Prefix = ValueLower.Substring(0, Me.Prefix.Length) Then
                ' Mid counts from 1, so the +2 skips the separator character that follows the prefix,
                ' and a value that is the prefix alone gets an empty tail. The tail is taken from
                ' pValue, so its original casing is kept.
                Return Me.Root & "\" & Mid(pValue, Prefix.Length + 2)
            End If
        End If
        REM look for file versions obscured by name substitution 
        If ValueLower.Length >= StringResources.GetString(1083331496).Length _
        AndAlso Me.Prefix.Length >= StringResources.GetString(1083331496).Length _
        AndAlso ValueLower.Substring(0, StringResources.GetString(1083331496).Length) = StringResources.GetString(1083331496) Then
            Dim Result As String = String.Empty
            Try
                ' This is a field-wise match. Field 4 of the value must begin with an 11-character
                ' marker, and field 4 of Prefix must begin with a 6-character marker. The numbers
                ' after the markers must be equal. Fields 5 onward of pValue are then joined onto
                ' Root.
                Dim Separators As Char() = StringResources.GetString(1083331401).ToCharArray
                Dim PathVersion As String = ValueLower.Split(Separators)(4)
                If PathVersion.Substring(0, 11) = StringResources.GetString(1083331410) Then
                    Dim ValueVersion As Integer = Integer.Parse(PathVersion.Substring(11, PathVersion.Length - 11))
                    PathVersion = Me.Prefix.Split(Separators)(4).ToLower
                    If PathVersion.Substring(0, 6) = StringResources.GetString(1083331436) Then
                        Dim PrefixVersion As Integer = Integer.Parse(PathVersion.Substring(6, PathVersion.Length - 6))
                        If ValueVersion = PrefixVersion Then
                            Dim Fragments As String() = pValue.Split(Separators)
                            Dim RemainingKey As String = Me.Root
                            For i As Integer = 5 To Fragments.Length - 1
                                RemainingKey &= "\" & Fragments(i)
                            Next
                            Result = RemainingKey
                        End If
                    End If
                End If
            Catch
            End Try
            Return Result
        Else
            Return String.Empty
        End If

    End Function

End Class
