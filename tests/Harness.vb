''' <summary>
''' What the tests share: the hive entries that the scan reads, sample hive files, the shown main
''' form and its buttons, and a pump for the UI thread.
''' </summary>
Friend Module Harness

    Private Const EntriesKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion"

    ''' <summary>
    ''' Replaces the scan's entries with the given pairs of value name and value data.
    ''' </summary>
    Sub SeedEntries(ByVal ParamArray Pairs As String())
        Dim Key As RegistryKey = Registry.LocalMachine.CreateSubKey(EntriesKey)
        For Each Name As String In Key.GetValueNames()
            Key.DeleteValue(Name)
        Next
        For i As Integer = 0 To Pairs.Length - 1 Step 2
            Key.SetValue(Pairs(i), Pairs(i + 1))
        Next
        Key.Close()
    End Sub

    ''' <summary>
    ''' Writes a 64 KB hive file and its registry key, and returns the NT device path of the file.
    ''' </summary>
    Function MakeHive(ByVal KeyName As String) As String
        Registry.LocalMachine.CreateSubKey(KeyName).Close()
        Dim HiveFile As String = Path.Combine(Path.GetTempPath(), "sample-" & KeyName)
        File.WriteAllBytes(HiveFile, New Byte(65535) {})
        Return "\Device\HarddiskVolume1" & HiveFile.Replace("/", "\")
    End Function

    Function ShowMainForm() As MainForm
        Dim Form As New MainForm
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>
    ''' The toolbar's items: 0 Start Defrag, 1 Commit, 6 Close.
    ''' </summary>
    Function Toolbar(ByVal Form As MainForm) As ToolStripItemCollection
        Return Form.Controls.OfType(Of ToolStrip)().First(Function(Strip) Strip.Items.Count = 7).Items
    End Function

    ''' <summary>
    ''' The Help menu's items: 2 Options, 3 Check for updates, 5 About.
    ''' </summary>
    Function HelpMenu(ByVal Form As MainForm) As ToolStripItemCollection
        Return CType(Form.MainMenuStrip.Items(2), ToolStripMenuItem).DropDownItems
    End Function

    Sub PumpUntil(ByVal Done As Func(Of Boolean))
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do Until Done() OrElse DateTime.Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(Done())
    End Sub

    Function TempCopies() As String()
        Return Directory.GetFiles(Path.GetTempPath(), "hive*.tmp")
    End Function

End Module

''' <summary>
''' Answers the dialogs that the code under test shows modally, from a timer on the test's thread:
''' message boxes are closed and their texts kept, any other dialog is handed once to OnDialog.
''' </summary>
Friend NotInheritable Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly OnDialog As Action(Of Form)
    Private ReadOnly Handled As New List(Of Form)
    Private WithEvents Ticker As New Timer

    Public Sub New(Optional ByVal OnDialog As Action(Of Form) = Nothing)
        Me.OnDialog = OnDialog
        Ticker.Interval = 50
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not Dialog.Modal OrElse Handled.Contains(Dialog) Then
                Continue For
            End If
            Handled.Add(Dialog)
            Dim TextField As Reflection.FieldInfo = Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If TextField IsNot Nothing Then
                Messages.Add(CStr(TextField.GetValue(Dialog)))
                Dialog.DialogResult = DialogResult.OK
            ElseIf OnDialog IsNot Nothing Then
                ' Run after this tick, so that a message box that OnDialog causes is answered too.
                Dialog.BeginInvoke(OnDialog, Dialog)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub

End Class
