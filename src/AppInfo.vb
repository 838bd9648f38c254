''' <summary>
''' Reads company, product and file version numbers once from the entry assembly's version resource
''' and reports the current process name. It also detects a second running copy through a named
''' mutex. The mutex name adds the process name to a fixed prefix, so two copies started from
''' differently named executables do not see each other.
''' </summary>
Public NotInheritable Class AppInfo

    Private Shared VersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetEntryAssembly().Location)

    Public Shared Function GetCompanyName() As String
        Return VersionInfo.CompanyName
    End Function

    Public Shared Function GetProductName() As String
        Return VersionInfo.ProductName
    End Function

    Public Shared Function GetMajorVersion() As Integer
        Return VersionInfo.FileMajorPart
    End Function

    Public Shared Function GetMinorVersion() As Integer
        Return VersionInfo.FileMinorPart
    End Function

    Public Shared Function GetProcessName() As String
        Return System.Diagnostics.Process.GetCurrentProcess.ProcessName
    End Function

    ' Held here for the life of the process, so that a collection can't release the named mutex.
    Private Shared InstanceMutex As System.Threading.Mutex

    Public Shared Function IsAnotherInstanceRunning() As Boolean
        Dim CreatedNew As Boolean
        ' CreatedNew is True only when no mutex of this name existed before this call. The Mutex
        ' stays in the shared field so the name stays held.
        InstanceMutex = New System.Threading.Mutex(False, "RegistryDefrag4Dot3_" & GetProcessName(), CreatedNew)
        If CreatedNew Then
            Return False
        End If
        Return True
    End Function

End Class
