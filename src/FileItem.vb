Imports Microsoft.Win32

''' <summary>
''' One registry hive: its key as reg.exe names it, its file, and the compacted copy that Analyse
''' saves and CommitToHive schedules to replace the file at the next start of Windows.
''' </summary>
Public NotInheritable Class FileItem

    Public HiveName As String
    Public HivePath As String
    Public HiveSize As Long
    Public HiveSizeReused As Long
    Private CopyPath As String
    Private Committed As Boolean

    ''' <summary>
    ''' Throws when pValue does not resolve to an existing file.
    ''' </summary>
    Public Sub New(ByVal pName As String, ByVal pValue As String, ByVal pNormalizer As Normalizer)
        HiveName = pName
        HivePath = pNormalizer.ResolvePath(pValue)
        HiveSize = New FileInfo(HivePath).Length
    End Sub

    ''' <summary>
    ''' Saves a compacted copy of the hive into the temp folder; its length is HiveSizeReused.
    ''' </summary>
    Public Sub Analyse()
        CopyPath = Path.Combine(Path.GetTempPath(), "hive" & CInt(Rnd() * 1000000) & ".tmp")
        Shell("reg.exe save " & HiveName & " """ & CopyPath & """ /y", AppWinStyle.Hide, True)
        HiveSizeReused = New FileInfo(CopyPath).Length
    End Sub

    ''' <summary>
    ''' Appends the move of the copy over the hive file to PendingFileRenameOperations.
    ''' </summary>
    Public Sub CommitToHive()
        Dim SessionManager As RegistryKey = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Control\Session Manager")
        Dim Operations As New List(Of String)
        Dim Pending As String() = TryCast(SessionManager.GetValue("PendingFileRenameOperations"), String())
        If Pending IsNot Nothing Then
            Operations.AddRange(Pending)
        End If
        Operations.Add("\??\" & CopyPath)
        Operations.Add("!\??\" & HivePath)
        SessionManager.SetValue("PendingFileRenameOperations", Operations.ToArray(), RegistryValueKind.MultiString)
        SessionManager.Close()
        Committed = True
    End Sub

    ''' <summary>
    ''' Deletes the saved copy unless it was committed.
    ''' </summary>
    Public Sub Clean()
        If Not Committed AndAlso CopyPath IsNot Nothing Then
            File.Delete(CopyPath)
        End If
    End Sub

End Class
