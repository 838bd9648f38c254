''' <summary>
''' Turns the NT device paths that the registry lists into file paths, with one PathMapping per
''' logical drive.
''' </summary>
Public NotInheritable Class Normalizer

    Private Mappings As New List(Of PathMapping)

    Public Sub New()
        For Each Drive As String In Environment.GetLogicalDrives()
            Dim Root As String = Drive.TrimEnd(Path.DirectorySeparatorChar)
            Dim Buffer(259) As Char
            ' A drive that QueryDosDevice can't name is skipped, as an empty prefix matches every value.
            If NativeMethods.QueryDosDevice(Root, Buffer, Buffer.Length) > 0 Then
                Mappings.Add(New PathMapping(Root, New String(Buffer)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the first mapping's non-empty result, or an empty string when no drive matches.
    ''' </summary>
    Public Function ResolvePath(ByVal pValue As String) As String
        For Each Mapping As PathMapping In Mappings
            Dim Result As String = Mapping.ResolvePath(pValue)
            If Result.Length > 0 Then
                Return Result
            End If
        Next
        Return String.Empty
    End Function

End Class
