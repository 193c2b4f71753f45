''' <summary>
''' Main's start and exit, and the About box.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub Main_ShowsTheSplashThenTheMainWindowWithItsThreeTabs()
        Dim Tabs As String() = Nothing
        ' Main itself is the step, so the splash and the main window are both seen as dialogs and
        ' handed to this answer.
        Dim Titles = Answered(AddressOf DefaultMain.Main,
            Sub(Dialog)
                ' The splash closes itself; the main window is closed as a user closes it.
                If TypeOf Dialog Is frmMain Then
                    Tabs = CType(Dialog, frmMain).TabControl.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray()
                    Dialog.Close()
                End If
            End Sub)

        ' The splash title comes first, then the main window's.
        Assert.Equal({"JaPicker", "Jalveto's JaPicker"}, Titles)
        Assert.Equal({"Equally", "Weighted", "Number"}, Tabs)
        ' Starting the program creates its data folder and its backup folder.
        Assert.True(Directory.Exists(PROGRAM.Directory))
        Assert.True(Directory.Exists(PROGRAM.BackupDirectory))
    End Sub

    <Fact>
    Public Sub ClosingTheProgram_WritesTheCounterReportAndRaisesTheStoredRunCounter()
        ' The setting's default of 0 covers a first run.
        Dim RunsBefore As Double = CDbl(GetSetting(APP_NAME, SEC_NAME, "Counter", "0"))
        Answered(AddressOf DefaultMain.Main, Sub(Dialog) If TypeOf Dialog Is frmMain Then Dialog.Close())

        ' Closing the main window ends Main, and by then the counter report has been written.
        Dim Report As String = File.ReadAllText(PROGRAM.File_ProcedureCounter)
        Assert.StartsWith("BEGIN REPORT", Report)
        Assert.Contains("Counter from PickOption Module", Report)
        Assert.EndsWith("END REPORT", Report)
        Assert.Equal(RunsBefore + 1, CDbl(GetSetting(APP_NAME, SEC_NAME, "Counter", "0")))
        Assert.Equal(CStr(DateTime.Today()), GetSetting(APP_NAME, SEC_NAME, "InitialRun_Date", ""))
    End Sub

    <Fact>
    Public Sub TheReport_CountsEachDeletedOption()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park", "Zoo")
            For Each Name As String In {"Beach", "Park"}
                Window.lstOptions.SelectedItem = Name
                Window.cmdDelete.PerformClick()
            Next
        End Using
        ' The report is written directly here, without running Main. The two deletes must show as
        ' 2 on the DeleteRecord line.
        LoadProgramData()
        WriteProcedureCounters()

        Assert.Contains("DeleteRecord.............. 2" & vbCrLf, File.ReadAllText(PROGRAM.File_ProcedureCounter))
    End Sub

    <Fact>
    Public Sub HelpAbout_ShowsTheAboutBox()
        Using Window = OpenMainWindow()
            ' Help > About opens one box, titled About JaPicker, which is answered with its accept
            ' button.
            Assert.Equal({"About JaPicker"}, Answered(AddressOf Window.mnuAbout.PerformClick))
        End Using
    End Sub

End Class
