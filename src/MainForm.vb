Partial Public NotInheritable Class MainForm
    Implements IRunState

#Region "Member Variables"
    ''' <summary>
    ''' Index of the next hive to analyse. Rows are added in Store order, so it is also the grid row
    ''' index.
    ''' </summary>
    Private HiveIndex As Integer
    ''' <summary>
    ''' Set once any hive has been committed; it makes both the commit path and FormClosed save the
    ''' LocalMachine settings.
    ''' </summary>
    Private NeedCommit As Boolean
    Private MyDefrag As PollingWorker
    ''' <summary>
    ''' Becomes True in BtnBackup_Click's Finally block once a file name was chosen, even if the
    ''' export threw. Cancelling the save dialog leaves it False.
    ''' </summary>
    Private Backup As Boolean
    Private Hives As New RegistryScanner
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Must follow InitializeComponent, because it replaces the designer images on controls
        ' that only exist after that call.
        _Initialize()

        AddHandler CheckForUpdatesToolStripMenuItem.Click, AddressOf Me.CheckForUpdatesToolStripMenuItem_Click
    End Sub

#Region " Form Methods "

    ''' <summary>
    ''' Self initiates the form and sets the values.
    ''' </summary>
    Private Sub _Initialize()
        'Controls and stuff
        Me.Text = AppInfo.GetProductName()
        Me.Icon = LocalizedResources.LoadIcon03()
        Me.BtnStart.Image = LocalizedResources.LoadIcon02().ToBitmap
        Me.BtnCommit.Image = LocalizedResources.LoadIcon06().ToBitmap
        Me.BtnBackup.Image = LocalizedResources.LoadIcon04().ToBitmap
        Me.BtnRestore.Image = LocalizedResources.LoadIcon13().ToBitmap
        Me.BtnClose.Image = LocalizedResources.LoadIcon05().ToBitmap
        Me.CloseToolStripMenuItem.Image = LocalizedResources.LoadIcon05().ToBitmap
        Me.StartDefragToolStripMenuItem.Image = LocalizedResources.LoadIcon02().ToBitmap
        Me.CommitToolStripMenuItem.Image = LocalizedResources.LoadIcon06().ToBitmap
        Me.CreateBackupToolStripMenuItem.Image = LocalizedResources.LoadIcon04().ToBitmap
        Me.RestoreBackupToolStripMenuItem.Image = LocalizedResources.LoadIcon13().ToBitmap
        Me.RegEditToolStripMenuItem.Image = LocalizedResources.LoadIcon08().ToBitmap
        Me.OptionsToolStripMenuItem.Image = LocalizedResources.LoadIcon12().ToBitmap
        Me.CheckForUpdatesToolStripMenuItem.Image = LocalizedResources.LoadIcon14().ToBitmap
        Me.AboutToolStripMenuItem.Image = LocalizedResources.LoadIcon01().ToBitmap
        Me.HelpToolStripMenuItem2.Image = LocalizedResources.LoadIcon09().ToBitmap
        Me.TssProgressBar.Visible = False
        Me.BtnCommit.Enabled = False
        ' Commit stays disabled until IsRunning finds at least 3 percent recoverable.
        Me.CommitToolStripMenuItem.Enabled = False

    End Sub

    ''' <summary>
    ''' Scan the hives for registry data
    ''' </summary>
    Private Sub BtnStart_Click()

        ' The box offers only OK, so the scan always goes ahead.
        MessageBox.Show(Me, StringResources.GetString(1083329179), StringResources.GetString(1083329150), MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ' Set cursor
        Me.Cursor = Cursors.WaitCursor

        ' Clear progress bar
        TssProgressBar.Value = 0
        TssProgressBar.Visible = True

        ' disable buttons
        Me.BtnStart.Enabled = False
        Me.StartDefragToolStripMenuItem.Enabled = False

        ' Animate and display list
        UpdateRow(HiveIndex, True)
        Application.DoEvents()
        Application.DoEvents()

        ' The form is passed as the IRunState whose IsRunning analyses one hive per call and
        ' returns False when all are done.
        MyDefrag = New PollingWorker(Me)
        MyDefrag.Start()

    End Sub

    ''' <summary>
    ''' Commit the defragmented hives
    ''' </summary>
    Private Sub BtnCommit_Click()

        ' Unregistered users only see ConfirmationDialog; nothing is written back.
        Dim WriteBack As Boolean = LicenseRegistry.IsRegistered()
        If Not WriteBack Then
            Dim Frm As New ConfirmationDialog
            Dim Result As DialogResult = Frm.ShowDialog(Me)
            Exit Sub
        End If

        Try
            Dim Answer As DialogResult = MessageBox.Show(Me, StringResources.GetString(1083329036), StringResources.GetString(1083329150), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If Answer = Windows.Forms.DialogResult.Yes Then
                ' Without a backup this session, the user is offered one. Declining it, or
                ' refusing to go on after a backup that was not made, ends the commit.
                If Not Backup Then
                    Dim Result As DialogResult = MessageBox.Show(Me, StringResources.GetString(1083329511), StringResources.GetString(1083329150), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

                    If Result = Windows.Forms.DialogResult.Yes Then
                        BtnBackup_Click()
                        Application.DoEvents()

                        ' The empty Then branch means carry on with the commit.
                        If Backup OrElse MessageBox.Show(Me, StringResources.GetString(1083329351), StringResources.GetString(1083329150), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                End If

                'Disable Buttons
                Me.BtnCommit.Enabled = False
                Me.CommitToolStripMenuItem.Enabled = False
                Me.BtnStart.Enabled = False
                Me.StartDefragToolStripMenuItem.Enabled = False
                Me.BtnClose.Enabled = False
                Me.CloseToolStripMenuItem.Enabled = False

                ' Defrag
                For Each Item As FileItem In Hives.Store
                    Item.CommitToHive()
                    NeedCommit = True
                Next

                ' True whenever Store was non-empty, since the loop sets it unconditionally.
                If NeedCommit Then
                    AppSettings.Settings.Save(AppSettings.SettingsScope.LocalMachine, True)
                End If

            Else
                Exit Sub
            End If
        Finally
            ' Runs on every exit, including the early Exit Subs. Start and Commit stay disabled
            ' after a commit.
            Me.BtnClose.Enabled = True
            Me.CloseToolStripMenuItem.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Backup the Hives
    ''' </summary>
    Private Sub BtnBackup_Click()

        Using FSave As New SaveFileDialog()
            Dim DateStr As String = DateTime.Now.ToString(StringResources.GetString(1083329291))
            Dim RegistryDefragBackup As String = StringResources.GetString(1083329316) & DateStr & StringResources.GetString(1083331142)
            FSave.FileName = RegistryDefragBackup
            FSave.AddExtension = True
            FSave.DefaultExt = StringResources.GetString(1083329331)
            FSave.Filter = StringResources.GetString(1083328709)
            FSave.InitialDirectory = StringResources.GetString(1083328742)
            FSave.OverwritePrompt = True
            FSave.SupportMultiDottedExtensions = True
            FSave.Title = StringResources.GetString(1083328744)
            If FSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim Filename As String = FSave.FileName

                TssStatus.Text = StringResources.GetString(1083328646)

                Application.DoEvents()

                Me.Cursor = Cursors.WaitCursor

                Application.DoEvents()
                Application.DoEvents()

                Try
                    ' Wait is True, so the UI thread blocks until the external process exits. Only
                    ' a failure to start it reaches the Catch.
                    Shell(StringResources.GetString(1083328680) & Filename & StringResources.GetString(1083328699), AppWinStyle.NormalFocus, True)

                    TssStatus.Text = StringResources.GetString(1083328579)
                    MessageBox.Show(StringResources.GetString(1083328579), StringResources.GetString(1083331486), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    TssStatus.Text = StringResources.GetString(1083328626)
                    MessageBox.Show(Me, StringResources.GetString(1083328626), StringResources.GetString(1083328529), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Finally
                    Backup = True
                    Me.Cursor = Cursors.Default

                    Application.DoEvents()
                    Application.DoEvents()
                End Try
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Restores a backup; both the Restore button and the Restore menu item call this.
    ''' </summary>
    Private Sub BtnRestore_Click()

        Using F As New OpenFileDialog()
            F.Filter = StringResources.GetString(1083328709)
            F.Title = StringResources.GetString(1083328549)
            F.InitialDirectory = StringResources.GetString(1083328742)

            If F.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim Filename As String = F.FileName
                TssStatus.Text = StringResources.GetString(1083328572)

                Application.DoEvents()

                Me.Cursor = Cursors.WaitCursor

                Application.DoEvents()
                Application.DoEvents()

                Try
                    Shell(StringResources.GetString(1083328997) & Filename & StringResources.GetString(1083328699), AppWinStyle.NormalFocus, True)
                    MessageBox.Show(StringResources.GetString(1083329020), StringResources.GetString(1083328926), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    TssStatus.Text = StringResources.GetString(1083329020)
                Catch ex As Exception
                    MessageBox.Show(StringResources.GetString(1083328931), StringResources.GetString(1083328845), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TssStatus.Text = StringResources.GetString(1083328931)
                Finally
                    Me.Cursor = Cursors.Default
                    Application.DoEvents()
                    Application.DoEvents()
                End Try
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Add and change rows
    ''' </summary>
    ''' <param name="RowIndex">Row number</param>
    ''' <param name="InProgress">Bool is running or not</param>
    Private Sub UpdateRow(ByVal RowIndex As Integer, ByVal InProgress As Boolean)

        ' RowIndex must be below Rows.Count, or the indexer throws ArgumentOutOfRangeException.
        Dim Row As DataGridViewRow = _fileGrid.Rows(RowIndex)
        Dim Cell As DataGridViewImageCell = CType(Row.Cells(0), DataGridViewImageCell)

        If InProgress Then
            Cell.Value = LocalizedResources.LoadIcon10().ToBitmap
        Else
            Cell.Value = LocalizedResources.LoadIcon07().ToBitmap
        End If

    End Sub

    ''' <summary>
    ''' Writes text cells 3 and 4 by position, so it relies on AddRow's cell order.
    ''' </summary>
    Private Sub UpdateRow(ByVal RowIndex As Integer, ByVal Reused As String, ByVal Recovered As String)

        Dim Row As DataGridViewRow = _fileGrid.Rows(RowIndex)

        Dim CellReused As DataGridViewTextBoxCell = CType(Row.Cells(3), DataGridViewTextBoxCell)
        CellReused.Value = Reused

        Dim CellRecovered As DataGridViewTextBoxCell = CType(Row.Cells(4), DataGridViewTextBoxCell)
        CellRecovered.Value = Recovered

    End Sub

    Private Sub AddRow(ByVal Hive As FileItem)

        Dim NewRow As New DataGridViewRow

        NewRow.Tag = NewRow

        Dim CellImage As New DataGridViewImageCell
        CellImage.Value = LocalizedResources.LoadIcon11().ToBitmap

        ' Cells are added in column order: image, name, then indexes 2, 3 and 4.
        NewRow.Cells.Add(CellImage)

        Dim CellName As New DataGridViewTextBoxCell
        CellName.Value = Hive.HiveName

        NewRow.Cells.Add(CellName)

        Dim CellSize As New DataGridViewTextBoxCell
        ' The / operator gives a Double in KB, e.g. 262144 bytes -> 256.
        CellSize.Value = (Hive.HiveSize / 1024)
        NewRow.Cells.Add(CellSize)

        Dim CellReused As New DataGridViewTextBoxCell
        CellReused.Value = String.Empty
        NewRow.Cells.Add(CellReused)

        Dim CellRecovered As New DataGridViewTextBoxCell
        CellRecovered.Value = String.Empty
        NewRow.Cells.Add(CellRecovered)

        _fileGrid.Rows.Add(NewRow)

    End Sub

    ''' <summary>
    ''' Loads and display information about the hives
    ''' </summary>
    ''' <returns>True while hives remain to be analysed, false when finished</returns>
    ''' <remarks>External use</remarks>
    Public Function IsRunning() As Boolean Implements IRunState.IsRunning

        ' The finishing branch runs once every hive has been analysed.
        If (HiveIndex >= Hives.Store.Count()) Then
            Dim TotalReused As Integer = 0
            Dim TotalSize As Integer = 0

            TssProgressBar.Value = 100

            For Each Item As FileItem In Hives.Store
                TotalReused += CInt(Item.HiveSizeReused)
                TotalSize += CInt(Item.HiveSize)
            Next

            ' The percentage of total size not reused. Example: size 40,000,000 and reused
            ' 38,000,000 give 2,000,000 * 100 / 40,000,000 = 5. The Integer product overflows once
            ' the difference passes about 21,474,836. A zero TotalSize, or a result outside
            ' 0..255, makes CInt or CByte throw.
            Dim Percentage As Byte = CByte(CInt(((TotalSize - TotalReused) * 100) / TotalSize))
            Dim Text As String = StringResources.GetString(1083328848) & Percentage.ToString & StringResources.GetString(1083328793) & ((TotalSize - TotalReused) / 1024).ToString & StringResources.GetString(1083328803)

            TssStatus.Text = Text
            TssProgressBar.Visible = False

            Me.Cursor = Cursors.Default

            ' Under 3 percent, Commit stays disabled. Both branches return False, which ends the
            ' run.
            If Percentage < 3 Then
                MessageBox.Show(Me, StringResources.GetString(1083328823), StringResources.GetString(1083331486), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Else
                MessageBox.Show(Me, Text & StringResources.GetString(1083330286), StringResources.GetString(1083331486), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.BtnCommit.Enabled = True
                Me.CommitToolStripMenuItem.Enabled = True
                Application.DoEvents()
                Application.DoEvents()
                Return False
            End If
        Else
            Dim CurrentHive As FileItem = Hives.Store.GetHive(HiveIndex)
            Me.TssStatus.Text = StringResources.GetString(1083330054) & CurrentHive.HiveName
            CurrentHive.Analyse()

            ' Update view
            UpdateRow(HiveIndex, False)

            Application.DoEvents()
            Application.DoEvents()

            ' Only an existing next row is marked as in progress, since UpdateRow indexes Rows
            ' directly.
            If (HiveIndex < Hives.Store.Count() - 1) Then
                UpdateRow(HiveIndex + 1, True)
                Application.DoEvents()
            End If

            Dim reused As String = (CurrentHive.HiveSizeReused / 1024).ToString
            ' Percent recoverable for one hive. Example: 8,388,608 size and 7,864,320 reused give
            ' 6.25, which CInt rounds to 6. A zero HiveSize makes CInt throw.
            Dim recovered As String = CStr(CInt(((CurrentHive.HiveSize - CurrentHive.HiveSizeReused) * 100) / CurrentHive.HiveSize))
            UpdateRow(HiveIndex, reused, recovered)

            ' Runs from 10 towards 100 without reaching it. With 4 hives and HiveIndex = 3 it gives
            ' 77.5, which rounds to 78. The finishing branch sets 100.
            Me.TssProgressBar.Value = CInt((10 + (HiveIndex * 90) / Hives.Store.Count()))
            Me.Update()
            ' Incremented after the row updates, so those calls used the current hive's row.
            HiveIndex += 1

            Application.DoEvents()
            Application.DoEvents()

            Return True
        End If

    End Function

    ''' <summary>
    ''' Do pre loading and get process information
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' Allow cross form
        Control.CheckForIllegalCrossThreadCalls = False

        ' Set text
        Me.TssStatus.Text = StringResources.GetString(1083330064) & AppInfo.GetProductName()

        AppHelper.Randomize()

        ' Grab the data
        Hives.LoadRegistryValues(Me)

        For Each Item As FileItem In Hives.Store
            AddRow(Item)
        Next
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        ' Clean runs for every hive on close, whether or not anything was committed.
        For Each H As FileItem In Hives.Store
            H.Clean()
        Next

        If NeedCommit Then
            AppSettings.Settings.Save(AppSettings.SettingsScope.LocalMachine, True)
        End If

    End Sub

    Private Sub BtnStart_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnStart_Click()
    End Sub

    Private Sub BtnCommit_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnCommit_Click()
    End Sub

    Private Sub BtnBackup_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnBackup_Click()
    End Sub

    Private Sub BtnRestore_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnRestore_Click()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Close the application
        Me.Close()
    End Sub

    Private Sub StartDefragToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnStart_Click()
    End Sub

    Private Sub CommitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnCommit_Click()
    End Sub

    Private Sub CreateBackupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnBackup_Click()
    End Sub

    Private Sub RestoreBackupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call BtnRestore_Click()
    End Sub

    Private Sub RegEditToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim StartInfo As ProcessStartInfo = New ProcessStartInfo(Application.StartupPath & StringResources.GetString(1083330082), String.Empty)
            With StartInfo
                .CreateNoWindow = False
                ' With ErrorDialog False, a failure to start throws into the Catch instead of
                ' showing a system dialog.
                .ErrorDialog = False
                .LoadUserProfile = True
                Process.Start(StartInfo)
            End With
        Catch
            MessageBox.Show(Me, StringResources.GetString(1083330500), StringResources.GetString(1083328529), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim Frm As New OptionsDialog
        Frm.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Downloads the newest version, "major.minor", from the update address and says whether it is
    ''' newer than this one. An empty or unreachable address, or a malformed answer, gives an error box.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim Parts As String()
            Using Client As New System.Net.WebClient()
                Parts = Client.DownloadString(AppSettings.Settings.UpdateAddress).Trim().Split("."c)
            End Using
            Dim Major As Integer = Integer.Parse(Parts(0))
            Dim Minor As Integer = Integer.Parse(Parts(1))
            If IsNewer(Major, Minor) Then
                MessageBox.Show(Me, "A newer version is out: " & Major & "." & Minor & ".", "Check for updates", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(Me, "This version is current.", "Check for updates", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, "The update check failed: " & ex.Message, "Check for updates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' True only when Major is higher than the running major, or the majors match and Minor is
    ''' higher than the running minor. Example with 2.5 running: (3,0) True, (2,6) True, (2,5)
    ''' False, (1,9) False.
    ''' </summary>
    Private Function IsNewer(ByVal Major As Integer, ByVal Minor As Integer) As Boolean

        ' Compare against the running version
        If Major > AppInfo.GetMajorVersion() Then
            Return True
        End If

        If Major <> AppInfo.GetMajorVersion() Then
            Return False
        End If

        If Minor > AppInfo.GetMinorVersion() Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim Frm As New AboutDialog
        Frm.ShowDialog(Me)

    End Sub

    Private Sub HelpToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Any failure to open the help path is silently ignored.
            Process.Start(Program.HelpPath)
        Catch
        End Try
    End Sub

    Private Sub BtnClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Close the application
        Me.Close()
    End Sub

#End Region

End Class
