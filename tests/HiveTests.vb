''' <summary>
''' The scan, Start Defrag and the path rules they rest on.
''' </summary>
Public Class HiveTests

    <Fact>
    Public Sub ScanListsTheEntriesThatResolveToHiveFiles()
        SeedEntries("HKLM\SYSTEM", MakeHive("SYSTEM"), "HKLM\SAM", MakeHive("SAM"), "ProgramFilesDir", "C:\Program Files", "HKLM\GONE", "\Device\HarddiskVolume1\no\such\hive")
        Using Form As MainForm = ShowMainForm()
            Dim Names As String() = Form._fileGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(Row) CStr(Row.Cells(1).Value)).OrderBy(Function(Name) Name).ToArray()
            Assert.Equal({"HKLM\SAM", "HKLM\SYSTEM"}, Names)
        End Using
    End Sub

    <Fact>
    Public Sub StartDefragWithOneHiveFillsItsRowAndEnablesCommit()
        SeedEntries("HKLM\SYSTEM", MakeHive("SYSTEM"))
        Using Answerer As New DialogAnswerer, Form As MainForm = ShowMainForm()
            Toolbar(Form)(0).PerformClick()
            ' The warning, then the summary.
            PumpUntil(Function() Answerer.Messages.Count = 2)
            Assert.NotEqual("", CStr(Form._fileGrid.Rows(0).Cells(3).Value))
            Assert.True(Toolbar(Form)(1).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub IsRunningFillsOneRowPerCallFromTheSavedCopy()
        SeedEntries("HKLM\SYSTEM", MakeHive("SYSTEM"), "HKLM\SAM", MakeHive("SAM"))
        Using Form As MainForm = ShowMainForm()
            For Each Row As DataGridViewRow In Form._fileGrid.Rows
                Assert.True(Form.IsRunning())
                Dim SizeKb As Double = CDbl(Row.Cells(2).Value)
                Dim ReusedKb As Double = CDbl(Row.Cells(3).Value)
                Assert.Contains(CLng(ReusedKb * 1024), TempCopies().Select(Function(Copy) New FileInfo(Copy).Length))
                Assert.Equal(CStr(CInt((SizeKb - ReusedKb) * 100 / SizeKb)), CStr(Row.Cells(4).Value))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PathsResolveThroughTheDriveThatPrefixesThem()
        Dim Mapping As New PathMapping("C:", "\Device\HarddiskVolume2" & ChrW(0) & "rest")
        Assert.Equal("C:\Windows\config\SYSTEM", Mapping.ResolvePath("\DEVICE\HarddiskVolume2\Windows\config\SYSTEM"))
        Assert.Equal("", Mapping.ResolvePath("\Device\HarddiskVolume3\Windows"))
        Assert.Equal("C:\", Mapping.ResolvePath("\Device\HarddiskVolume2"))
        Dim Drives As New Normalizer
        Assert.Equal("\tmp\hives\SYSTEM", Drives.ResolvePath("\Device\HarddiskVolume1\tmp\hives\SYSTEM"))
        Assert.Equal("", Drives.ResolvePath("\Device\HarddiskVolume9\tmp\hives\SYSTEM"))
    End Sub

    <Fact>
    Public Sub OverlayPanelCoversItsColumn()
        Using List As New ListView
            List.View = View.Details
            List.Columns.Add("A", 100)
            List.Columns.Add("B", 80)
            List.Columns.Add("C", 120)
            Dim Panel As New ColumnOverlayPanel
            Panel.ListItem = List.Items.Add("Item")
            Panel.ColumnCount = 2
            Panel.PlaceOverColumn(List)
            Assert.Equal(180, Panel.Left)
            Assert.Equal(120, Panel.Width)
        End Using
    End Sub

End Class
