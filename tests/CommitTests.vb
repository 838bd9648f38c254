''' <summary>
''' Commit behind the licence gate, the pending renames it writes, and Close.
''' </summary>
Public Class CommitTests

    Private Const SessionManagerKey As String = "SYSTEM\CurrentControlSet\Control\Session Manager"

    <Fact>
    Public Sub CommitUnregisteredRefusesWrongSerialsAndWritesNothing()
        SeedEntries("HKLM\SYSTEM", MakeHive("SYSTEM"))
        Registry.LocalMachine.CreateSubKey(SessionManagerKey).DeleteValue("PendingFileRenameOperations", False)
        Dim Shown As Form = Nothing
        Dim OpenAfterRefusals As Boolean
        Using Answerer As New DialogAnswerer(Sub(Dialog)
                                                 Shown = Dialog
                                                 Register(Dialog, "", "")
                                                 Register(Dialog, "Ann", "WRONGSERIAL1")
                                                 OpenAfterRefusals = Dialog.Visible
                                                 Dialog.Close()
                                             End Sub), Form As MainForm = ShowMainForm()
            Form.IsRunning()
            Form.IsRunning()
            Toolbar(Form)(1).PerformClick()
            Assert.IsType(Of ConfirmationDialog)(Shown)
            Assert.True(OpenAfterRefusals)
            Assert.Equal(3, Answerer.Messages.Count)
            Assert.False(LicenseRegistry.IsRegistered())
            Assert.Null(Registry.LocalMachine.OpenSubKey(SessionManagerKey).GetValue("PendingFileRenameOperations"))
        End Using
    End Sub

    Private Sub Register(ByVal Dialog As Form, ByVal Name As String, ByVal Serial As String)
        Dialog.Controls("TxtName").Text = Name
        Dialog.Controls("TxtSerial").Text = Serial
        CType(Dialog.Controls("BtnRegister"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub CommitToHiveAppendsItsPairAndKeepsItsCopy()
        Registry.LocalMachine.CreateSubKey(SessionManagerKey).SetValue("PendingFileRenameOperations", {"\??\C:\old", "!\??\C:\target"}, RegistryValueKind.MultiString)
        Dim Hive As New FileItem("HKLM\SAM", MakeHive("SAM"), New Normalizer)
        Hive.Analyse()
        Hive.CommitToHive()
        Hive.Clean()
        Dim Pending As String() = CType(Registry.LocalMachine.OpenSubKey(SessionManagerKey).GetValue("PendingFileRenameOperations"), String())
        Assert.Equal({"\??\C:\old", "!\??\C:\target"}, Pending.Take(2))
        Assert.Equal("!\??\" & Hive.HivePath, Pending(3))
        Assert.True(File.Exists(Pending(2).Substring(4)))
    End Sub

    <Fact>
    Public Sub CloseAfterStartDefragDeletesTheCopies()
        SeedEntries("HKLM\SYSTEM", MakeHive("SYSTEM"))
        Dim Before As String() = TempCopies()
        Dim Form As MainForm = ShowMainForm()
        Form.IsRunning()
        Assert.Equal(Before.Length + 1, TempCopies().Length)
        Toolbar(Form)(6).PerformClick()
        Assert.Equal(Before, TempCopies())
    End Sub

End Class
