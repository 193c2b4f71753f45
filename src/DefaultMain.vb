' Starts the application and keeps a persisted run counter. Main fills the shared PROGRAM
' structure with per-user folders and stored settings, then shows a splash dialog and the main
' form modally. After the main form closes, it writes a procedure-counter report and saves the
' counter and first-run date back to the settings store. LoadProgramData must run first, because
' every later step reads PROGRAM.
Option Strict On
Option Explicit On

Module DefaultMain

    ' JALVETO-class variables
    Public Const APP_NAME = "Jalveto"
    Public Const SEC_NAME = "SolmeVik"
    Public Const REC_DIV = "|"

    Public PROGRAM As ProgramData

    Public Structure ProgramData
        ' ID
        Public Const ID = "SolmeVik"
        ' DIR
        Public File_ProcedureCounter As String
        Public Directory As String
        Public BackupDirectory As String
        Public OutputFile As String
        Public InitialRun_Date As String
        Public LastRun_Date As String
        '-Counter-
        Public Counter As Double
    End Structure


    ' --------------------------------------------------------------
    ' -------------------------------------------------------------- Main
    Public Sub Main()

        LoadProgramData()
        LoadFileLocations()
        Dim frmMain As frmMain

        Dim frmSplash As New frmSplash
        frmSplash.ShowDialog()

        LoadData()

        frmMain = New frmMain
        frmMain.ShowDialog() ' show

        ' Runs only after frmMain's modal dialog returns, and before the settings are saved.
        WriteProcedureCounters()

        '     SAVE PREFERENCES
        SaveData() : BackupData()


    End Sub


    '        LOAD PREFERENCES
    Public Sub LoadData()

    End Sub

    ' Setup Unique Program Settings
    Public Sub LoadProgramData()
        ' API
        Dim USERNAME As String = CommonTasks.OSLoginUserName()

        ' Paths are built from the login name, so user X gets C:\Documents and Settings\X\My
        ' Documents\Jalveto-data\SolmeVik\.
        PROGRAM.Directory = "C:\Documents and Settings\" + USERNAME + "\My Documents\" + APP_NAME + "-data" + "\" + "SolmeVik" + "\"
        PROGRAM.BackupDirectory = "C:\Documents and Settings\" + USERNAME + "\My Documents\" + APP_NAME + "-data" + "\" + "SolmeVik" + "\" + "bu\"

        PROGRAM.File_ProcedureCounter = PROGRAM.Directory + "main_ProcCnt.txt"


        ' Today's date is used only when no value is stored, so once SaveData stores it, the first
        ' run's date is kept.
        PROGRAM.InitialRun_Date = GetSetting(APP_NAME, SEC_NAME, "InitialRun_Date", CStr(DateTime.Today()))
        ' Directory already ends in a backslash, so this names a file "-BackupReport.txt" inside
        ' the data folder.
        PROGRAM.OutputFile = PROGRAM.Directory & "-BackupReport.txt"
        PROGRAM.LastRun_Date = CStr(DateTime.Today())
        ' With nothing stored, this reads 0, so the first run becomes 1 after the increment; CDbl
        ' throws if the stored text is not numeric.
        PROGRAM.Counter = CDbl(GetSetting(APP_NAME, SEC_NAME, "Counter", CStr(0)))

        ' Increment Counter
        PROGRAM.Counter = PROGRAM.Counter + 1

        ' Create Data and Backup Directories
        If Not CommonTasks.DirectoryExists(PROGRAM.Directory) Then CommonTasks.CreateDirectory(PROGRAM.Directory)
        ' The backup folder sits inside the data folder, which is created on the line before.
        If Not CommonTasks.DirectoryExists(PROGRAM.BackupDirectory) Then CommonTasks.CreateDirectory(PROGRAM.BackupDirectory)

    End Sub

    ' Setup File Locations
    Public Sub LoadFileLocations()

    End Sub

    ' Backup Data
    Public Sub BackupData()

    End Sub

    ' Save Data
    Public Sub SaveData()
        '-Save preferences
        SaveSetting(APP_NAME, SEC_NAME, "InitialRun_Date", PROGRAM.InitialRun_Date)
        ' Stored as text and parsed back by CDbl in LoadProgramData.
        SaveSetting(APP_NAME, SEC_NAME, "Counter", CStr(PROGRAM.Counter))

    End Sub

    ''' <summary>
    ''' Dumps Counter Contents(ProcedureCounter) to textfile
    ''' </summary>
    ''' <remarks>Needs to be done before Exit</remarks>
    Public Sub WriteProcedureCounters()
        ' ------------------- Replace Previous Files With New Info
        ' Begin Writing to txt file
        Dim DataContent As String = "BEGIN REPORT" + CommonTasks.rsvNL(1) + "." + CommonTasks.rsvNL(1) + "."

        ' The counter body from PickOption sits between the BEGIN and END lines and their dot
        ' lines.
        DataContent = DataContent + PickOption.WriteCounters() ' Write out Counters

        DataContent = DataContent + "." + CommonTasks.rsvNL(1) + "." + CommonTasks.rsvNL(1) + "END REPORT"

        CommonTasks.Save_DataTextFile(PROGRAM.File_ProcedureCounter, DataContent) ' Saved Changes!
    End Sub 'WriteProcedureCounters

    Public Function GLOBALTESTINGPROC() As Object

    End Function


End Module
