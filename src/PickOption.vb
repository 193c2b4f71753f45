' Keeps a table of pick-option records in memory and moves it to and from a pipe-delimited text
' file, using either a main or a backup path. LoadData fills PKOD from the file and sets
' PKO_DIAG.UBound to the record count, while SaveData writes slots LBound through UBound back out.
' DeleteRecord and DeleteData shrink or clear that live range. PKOD, PKO_DIAG and ExecuteSave are
' module-level state shared by these routines, so the file paths in PKO_DIAG must be set before
' loading or saving. The load, save and delete routines each bump a call counter, and
' WriteCounters reports those counters.
Option Strict On
Option Explicit On
Module PickOption
    Public Enum BackupTypes
        Replicate
        Add
    End Enum
    ''' <summary>
    ''' Holds one call count per routine, plus the text last built by WriteCounters.
    ''' </summary>
    Public Structure PickOptionCounter
        Public LoadData, SaveData, DeleteData, DeleteRecord As Double
        Public Buffer As String
    End Structure
    Public Counter As PickOptionCounter
    Public Structure PickOptionDiagnostics
        Public File_01 As String
        Public FileBackup As String
        Public Buffer As String
        Public Index As Double
        ''' <summary>
        ''' Each record occupies five fields on file: four data fields (Name, WDisplayName,
        ''' IndCount, Percentage) followed by one empty filler field. LoadData and SaveData both
        ''' rely on these two constants for that layout.
        ''' </summary>
        Public Const LastDataField As Double = 4
        Public Const LastFillerField As Double = 5
        ''' <summary>
        ''' Live records sit in PKOD(LBound) through PKOD(UBound). LBound is always set to 1, so
        ''' slot 0 lies outside the range, and a UBound of 0 means there are no records.
        ''' </summary>
        Public LBound, UBound As Double
        Public Const UBoundMax As Double = 99
        Public ProgBarLoadData As String
        Public ProgBarSaveData As String
    End Structure
    Public PKO_DIAG As PickOptionDiagnostics
    ''' <summary>
    ''' SaveData refuses to write while this is False. DeleteData sets it from its SaveNewData
    ''' argument, so a DeleteData call without SaveNewData blocks saving until DeleteData is called
    ''' again with True.
    ''' </summary>
    Public ExecuteSave As Boolean = True
    Public Structure PickOptionData
        Public Name, WDisplayName As String
        Public IndCount, Percentage As String
    End Structure
    ''' <summary>
    ''' Starts with slots 0 to 99; LoadData replaces it with an array sized from the file.
    ''' </summary>
    Public PKOD(CInt(PickOptionDiagnostics.UBoundMax)) As PickOptionData
    Public BackupType As Integer
    Public Sub InitializeData(ByVal NewRecord As Boolean, Optional ByVal Index As Integer = 0)
    End Sub
    Public Sub LoadData(Optional ByVal BackupFile As Boolean = False)
        Counter.LoadData = Counter.LoadData + 1
        If Not BackupFile Then
            PKO_DIAG.Buffer = CommonTasks.Read_DataTextFile(PKO_DIAG.File_01)
        Else
            PKO_DIAG.Buffer = CommonTasks.Read_DataTextFile(PKO_DIAG.FileBackup)
        End If
        Dim FLDCount As Double = CommonTasks.Get_FieldCount(PKO_DIAG.Buffer)
        Dim PKOCount As Double
        Dim PKO(CInt(FLDCount)) As String
        ' Allows one slot per five fields plus spare room for records added after loading. For
        ' example, 10 fields gives CInt(10 / 5) + 9999, an upper bound of 10001.
        ReDim PKOD(CInt(FLDCount / PickOptionDiagnostics.LastFillerField) + 9999)
        PKO_DIAG.LBound = 1
        PKO_DIAG.UBound = 0
        ' Primes the sequential reader; each later read of Sequential_Get_Field returns the next
        ' field of this buffer.
        CommonTasks.Sequential_Get_Field_String = PKO_DIAG.Buffer
        Dim Fld As Double
        For Fld = 1 To FLDCount
            PKO(CInt(Fld)) = CommonTasks.Sequential_Get_Field
            PKOCount += 1
            ' A new record starts only when the first field of a five-field group is non-empty.
            ' For an empty name UBound stays put, so that group's fields are written into the
            ' current slot, which is slot 0 before any record exists.
            If PKOCount = 1 And PKO(CInt(Fld)) <> String.Empty Then
                PKO_DIAG.UBound = PKO_DIAG.UBound + 1
            End If
            Select Case PKOCount
                Case 1
                    PKOD(CInt(PKO_DIAG.UBound)).Name = PKO(CInt(Fld))
                Case 2
                    PKOD(CInt(PKO_DIAG.UBound)).WDisplayName = PKO(CInt(Fld))
                Case 3
                    PKOD(CInt(PKO_DIAG.UBound)).IndCount = PKO(CInt(Fld))
                Case PickOptionDiagnostics.LastDataField
                    PKOD(CInt(PKO_DIAG.UBound)).Percentage = PKO(CInt(Fld))
                ' Resetting after the filler field makes the next field open a new group. A
                ' trailing group with fewer than five fields still stores the fields it has.
                Case PickOptionDiagnostics.LastFillerField
                    PKOCount = 0
            End Select
        Next
    End Sub
    Public Sub SaveData(Optional ByVal BackupFile As Boolean = False)
        Counter.SaveData = Counter.SaveData + 1
        PKO_DIAG.LBound = 1
        If Not ExecuteSave Then
            MsgBox("Save not executed from procedure PickOption.SaveData." & CommonTasks.rsvNL(2) & _
            "Because" & CommonTasks.rsvTab(2) & "PickOption.DeleteData.SaveNewData = False" & CommonTasks.rsvNL(1) & _
            "Explanation" & CommonTasks.rsvTab(1) & "Application assumes you don't want to save over existing data!", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
            "DEVELOPER REMINDER")
            Exit Sub
        End If
        PKO_DIAG.Buffer = String.Empty
        Dim PKOIndex, FilIndx As Double
        ' With UBound 0 the loop does not run and an empty buffer is saved.
        For PKOIndex = PKO_DIAG.LBound To PKO_DIAG.UBound
            Dim X As Integer = CInt(PKOIndex)
            PKO_DIAG.Buffer = PKO_DIAG.Buffer & PKOD(X).Name & "|"
            PKO_DIAG.Buffer = PKO_DIAG.Buffer & PKOD(X).WDisplayName & "|"
            PKO_DIAG.Buffer = PKO_DIAG.Buffer & PKOD(X).IndCount & "|"
            PKO_DIAG.Buffer = PKO_DIAG.Buffer & PKOD(X).Percentage
            ' Runs once and appends the filler field's separator. A record therefore looks like
            ' a|b|c|d|, and two records join as a|b|c|d||e|f|g|h|.
            For FilIndx = PickOptionDiagnostics.LastFillerField To PickOptionDiagnostics.LastFillerField
                PKO_DIAG.Buffer = PKO_DIAG.Buffer & "|"
            Next
            If PKOIndex < PKO_DIAG.UBound Then
                PKO_DIAG.Buffer = PKO_DIAG.Buffer & "|"
            End If
        Next
        If Not BackupFile Then
            CommonTasks.Save_DataTextFile(PKO_DIAG.File_01, PKO_DIAG.Buffer)
        Else
            CommonTasks.Save_DataTextFile(PKO_DIAG.FileBackup, PKO_DIAG.Buffer)
        End If
    End Sub
    Public Sub DeleteData(Optional ByVal BackupFile As Boolean = False, Optional ByVal SaveNewData As Boolean = False)
        Const YES As Boolean = True
        Counter.DeleteData += 1
        ExecuteSave = SaveNewData
        If SaveNewData = YES Then
            If Not BackupFile Then
                CommonTasks.DeleteFile(PKO_DIAG.File_01)
            Else
                CommonTasks.DeleteFile(PKO_DIAG.FileBackup)
            End If
        End If
        ' The record count is cleared whether or not a file was deleted. PKOD contents stay as
        ' they are but fall outside the live range.
        PKO_DIAG.UBound = 0
    End Sub
    Public Sub DeleteRecord(ByVal RecordIndex As Double)
        Counter.DeleteRecord += 1
        ' Removing the last record only blanks its fields. Any other index shifts every later
        ' record down one slot. For example, with UBound 3, deleting record 1 copies record 2 into
        ' slot 1 and record 3 into slot 2, leaving slot 3 unchanged but outside the new range.
        If RecordIndex = PKO_DIAG.UBound Then
            PKOD(CInt(RecordIndex)).Name = String.Empty
            PKOD(CInt(RecordIndex)).IndCount = String.Empty
            PKOD(CInt(RecordIndex)).WDisplayName = String.Empty
            PKOD(CInt(RecordIndex)).Percentage = String.Empty
        Else
            Dim PKOIndex As Double
            For PKOIndex = RecordIndex To PKO_DIAG.UBound - 1
                PKOD(CInt(PKOIndex)).Name = PKOD(CInt(PKOIndex + 1)).Name
                PKOD(CInt(PKOIndex)).IndCount = PKOD(CInt(PKOIndex + 1)).IndCount
                PKOD(CInt(PKOIndex)).WDisplayName = PKOD(CInt(PKOIndex + 1)).WDisplayName
                PKOD(CInt(PKOIndex)).Percentage = PKOD(CInt(PKOIndex + 1)).Percentage
            Next
        End If
        PKO_DIAG.UBound = PKO_DIAG.UBound - 1
    End Sub
    ''' <summary>
    ''' Builds the report in Counter.Buffer and returns that same text.
    ''' </summary>
    Public Function WriteCounters() As String
        Counter.Buffer = CommonTasks.rsvNL(1)
        Counter.Buffer = Counter.Buffer & "===============================" & CommonTasks.rsvNL(1)
        Counter.Buffer = Counter.Buffer & "Counter from PickOption Module" & CommonTasks.rsvNL(1)
        Counter.Buffer = Counter.Buffer & "-------------------------------" & CommonTasks.rsvNL(2)
        Counter.Buffer = Counter.Buffer & "LoadData.................. " & CStr(Counter.LoadData) & CommonTasks.rsvNL(1)
        Counter.Buffer = Counter.Buffer & "SaveData.................. " & CStr(Counter.SaveData) & CommonTasks.rsvNL(1)
        Counter.Buffer = Counter.Buffer & "DeleteData................ " & CStr(Counter.DeleteData) & CommonTasks.rsvNL(1)
        Counter.Buffer = Counter.Buffer & "DeleteRecord.............. " & CStr(Counter.DeleteRecord) & CommonTasks.rsvNL(1)
        WriteCounters = Counter.Buffer
    End Function
End Module
