''' <summary>
''' File > Save Options and Load Options, and the .pik layout they rest on.
''' </summary>
Public Class FileTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary .pik path, which Dispose removes. File.Delete does
    ''' not fail when the file was never created.
    ''' </summary>
    Private ReadOnly PikFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".pik")

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(PikFile)
    End Sub

    <Fact>
    Public Sub SaveThenLoad_WritesThePikFileAndReadsItBackIntoBothLists()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park", "Zoo")
            Weigh(Window, "Park", "50", "")
            Weigh(Window, "Zoo", "", "3")
            ' The Save As dialog is accepted unchanged, so the file is written to the path held in
            ' this setting.
            SaveSetting("Jalveto", "JHStatusCount", "SaveFileLocation", PikFile)

            Assert.Equal({"Save As", "Saved"}, Answered(AddressOf Window.mnuSave.PerformClick))
            ' Each option is five fields, each ending in "|": name, weighted-list text, head
            ' count, percentage and an empty fifth. For example, Zoo gives Zoo|Zoo (3 indv)|3||.
            Assert.Equal("Beach|Beach||||Park|Park (50%)||50||Zoo|Zoo (3 indv)|3||", File.ReadAllText(PikFile))

            Window.cmdDeleteAll.PerformClick()
            ' Load reads the same file back and rebuilds both lists with their weight labels.
            Answered(AddressOf Window.mnuLoad.PerformClick)
            Assert.Equal({"Beach", "Park", "Zoo"}, Items(Window.lstOptions))
            Assert.Equal({"Beach", "Park (50%)", "Zoo (3 indv)"}, Items(Window.lstWOptions))
            Assert.Equal("3 options", Window.lblWCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoadData_TakesFiveFieldsARecord_AndReadsAMissingFileAsNoRecords()
        ' Ten fields split into two records of five: a, A, 3, 50 and an empty fifth, then the same
        ' for b.
        File.WriteAllText(PikFile, "a|A|3|50||b|B|1|50|")
        PickOption.PKO_DIAG.File_01 = PikFile
        PickOption.LoadData()

        Assert.Equal(2.0, PickOption.PKO_DIAG.UBound)
        Assert.Equal({"a", "A", "3", "50"}, {PickOption.PKOD(1).Name, PickOption.PKOD(1).WDisplayName, PickOption.PKOD(1).IndCount, PickOption.PKOD(1).Percentage})
        Assert.Equal({"b", "B", "1", "50"}, {PickOption.PKOD(2).Name, PickOption.PKOD(2).WDisplayName, PickOption.PKOD(2).IndCount, PickOption.PKOD(2).Percentage})

        ' A missing file reads as no text, so no records load and UBound drops to 0.
        PickOption.PKO_DIAG.File_01 = PikFile & ".missing"
        PickOption.LoadData()
        Assert.Equal(0.0, PickOption.PKO_DIAG.UBound)
    End Sub

    <Fact>
    Public Sub Load_ShowsEachRecordsOwnWeight_AndNoneWhereItHasNone()
        ' Beach has a head count of 3 in the third field, and Park has no weight.
        File.WriteAllText(PikFile, "Beach|Beach|3|||Park|Park|||")
        SaveSetting("Jalveto", "JHStatusCount", "SaveFileLocation", PikFile)
        Using Window = OpenMainWindow()
            Answered(AddressOf Window.mnuLoad.PerformClick)

            ' The stored second field is plain Beach, yet the list shows Beach (3 indv), so the
            ' label is built from the count.
            Assert.Equal({"Beach (3 indv)", "Park"}, Items(Window.lstWOptions))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndLoad_LeaveTheFileAndTheListsAsTheyAreWhenTheirDialogIsCancelled()
        File.WriteAllText(PikFile, "Beach|Beach|||")
        SaveSetting("Jalveto", "JHStatusCount", "SaveFileLocation", PikFile)
        ' Closing a dialog without pressing its accept button acts as Cancel.
        Dim Cancel As Action(Of Form) = Sub(Dialog) Dialog.Close()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Park")

            Assert.Equal({"Save As"}, Answered(AddressOf Window.mnuSave.PerformClick, Cancel))
            ' The file keeps its earlier content after the cancelled save.
            Assert.Equal("Beach|Beach|||", File.ReadAllText(PikFile))
            Answered(AddressOf Window.mnuLoad.PerformClick, Cancel)
            ' A cancelled load keeps the current option and does not bring in Beach from the file.
            Assert.Equal({"Park"}, Items(Window.lstOptions))
        End Using
    End Sub

End Class
