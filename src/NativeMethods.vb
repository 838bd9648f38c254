''' <summary>
''' Windows functions that the program calls directly.
''' </summary>
Friend NotInheritable Class NativeMethods

    ''' <summary>
    ''' Writes the NT device path of a drive such as "C:" into lpTargetPath and returns the number of
    ''' characters stored, or 0 on failure.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Unicode, SetLastError:=True)> _
    Friend Shared Function QueryDosDevice(ByVal lpDeviceName As String, <System.Runtime.InteropServices.Out()> ByVal lpTargetPath As Char(), ByVal ucchMax As Integer) As Integer
    End Function

End Class
