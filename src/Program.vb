Module Program

    Public DefaultTitle As String = StringResources.GetString(1083330349)
    Public DefaultMessage As String = StringResources.GetString(1083329772)
    Public HelpPath As String = StringResources.GetString(1083333960)
    REM /set up app context
    <System.STAThreadAttribute()> Public Sub Main()
        Dim Mut As Threading.Mutex = Nothing
        REM crummy safe multiple instance handling code
        Dim MutexName As String = AppInfo.GetProductName()
        Try
            Try
                REM test to see if the app is already running
                ' If OpenExisting succeeds, another copy holds the product-named mutex, so this
                ' copy shows a message and exits.
                Mut = Threading.Mutex.OpenExisting(MutexName)
                REM application is already running (found its mutex)
                REM display message 
                MessageBox.Show(StringResources.GetString(1083330427) & AppInfo.GetProductName() & StringResources.GetString(1083330322))
                REM kill this process
                Environment.Exit(0)

            Catch
                REM NOT running (no mutex found)
                REM Creates an ownable mutex.
                Mut = New Threading.Mutex(True, MutexName)

            End Try
            REM initialize the windows application common controls
            Application.EnableVisualStyles()
            ' This must run before any window or control is created, otherwise it throws.
            Application.SetCompatibleTextRenderingDefault(False)
            REM run your app here
            Application.Run(New MainForm)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, StringResources.GetString(1083328529), MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            REM make sure that the mutex is released when you exit:
            If Mut IsNot Nothing Then
                ' The mutex is owned by the thread that created it, so it has to be released here
                ' on the Main thread.
                Mut.ReleaseMutex()
            End If
        End Try

    End Sub

End Module
