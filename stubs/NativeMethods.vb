''' <summary>
''' Stand-in for kernel32's QueryDosDevice off Windows: the n-th logical drive (counted from 1) is
''' \Device\HarddiskVolume&lt;n&gt;.
''' </summary>
Friend NotInheritable Class NativeMethods

    Friend Shared Function QueryDosDevice(ByVal lpDeviceName As String, ByVal lpTargetPath As Char(), ByVal ucchMax As Integer) As Integer
        Dim Drives As String() = Environment.GetLogicalDrives()
        For n As Integer = 0 To Drives.Length - 1
            If Drives(n).TrimEnd(Path.DirectorySeparatorChar) = lpDeviceName Then
                Dim Target As String = "\Device\HarddiskVolume" & (n + 1) & ChrW(0) & ChrW(0)
                If Target.Length > ucchMax Then
                    Return 0
                End If
                Target.CopyTo(0, lpTargetPath, 0, Target.Length)
                Return Target.Length
            End If
        Next
        Return 0
    End Function

End Class
