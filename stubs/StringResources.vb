''' <summary>
''' Stand-in for the program's hidden string table. It holds no text: each string is a placeholder
''' made from its id alone.
''' </summary>
Public NotInheritable Class StringResources

    Public Shared Function GetString(ByVal id As Integer) As String
        Return "[" & id & "]"
    End Function

End Class
