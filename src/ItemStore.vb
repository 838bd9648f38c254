''' <summary>
''' The hives found by the scan, in the order the grid lists them.
''' </summary>
Public NotInheritable Class ItemStore
    Inherits List(Of FileItem)

    Public Function GetHive(ByVal pIndex As Integer) As FileItem
        Return Me(pIndex)
    End Function

End Class
