' Runs a main window that picks one option from a user-built list, either uniformly or by
' per-option percentages or head counts, and also picks a number from a typed range. Options live
' in two places: the listboxes on screen and the 1-based PickOption.PKOD records, which add,
' delete, load, save and the weighting handlers keep in step. A decision button fills the OPTD
' tally array and starts a timer, and each tick adds draws, redraws the list sorted by tally and,
' on its last tick, re-enables the controls it turned off. The weighted run first builds
' cumulative thresholds in Range, then makes one draw per tick for Count_Decision ticks.
Option Explicit On 

Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Number of timer ticks so far in the current run; both tick handlers compare it against their
    ''' stopping count.
    ''' </summary>
    Private CountSeconds As Integer
    ''' <summary>
    ''' Number of ticks a weighted run lasts, read from saved settings at load and after the
    ''' weighting options dialog closes, with 11 as the default.
    ''' </summary>
    Private Count_Decision As Integer
    ''' <summary>
    ''' Pairs an option's text with the number of times it has been drawn in the current run.
    ''' </summary>
    Private Structure Options
        Dim Item As String
        Dim Selected As Integer
    End Structure
    ''' <summary>
    ''' Tally array for the current run, used from index 1; slot 0 is never filled.
    ''' </summary>
    Private OPTD(99) As Options
    ''' <summary>
    ''' Number of options in the last run; it stays 0 until a run starts, which cmdClear uses to
    ''' tell whether the list holds results.
    ''' </summary>
    Private OPT_DIAG_UBound As Integer
    ''' <summary>
    ''' Cumulative draw thresholds on a 1 to 10000 scale; Range(0) is 0 and Range(n) is the top of
    ''' option n's band.
    ''' </summary>
    Private Range(99) As Integer

    Private Sub cmdDecide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDecide.Click

        ' Covers both an empty list and a single option.
        If lstOptions.Items.Count <= 1 Then
            MsgBox("No need to decide on a choice when there is none!", MsgBoxStyle.Information, "No Options")
            txtOption.Select()
            Exit Sub
        End If

        ' The buttons turned off here do not all come back when the run ends: add, delete, delete
        ' all and decide return only through cmdClear calling Enable_CommandButtons.
        Disable_CommandButtons()
        ' ReDim without Preserve resets every Selected tally to 0 and gives slots 0 to Count, so
        ' options fill 1 to Count.
        ReDim OPTD(lstOptions.Items.Count)

        Dim intCount As Integer

        For intCount = 0 To lstOptions.Items.Count - 1
            OPTD(intCount + 1).Item = CType(lstOptions.Items(intCount), String)
        Next

        OPT_DIAG_UBound = lstOptions.Items.Count
        CountSeconds = 0
        ' From here the tick handler does the work; tallies build up across ticks and are not
        ' reset between them.
        tmrDecide.Enabled = True
        Me.Cursor = Cursors.WaitCursor

    End Sub

    Private Sub tmrDecide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDecide.Tick

        ' Each tick makes a new random number of draws, so the final tallies sum over ten such
        ' batches.
        Dim intMaxPicks As Integer = RandomNumber(1000, 9999)
        Dim intPickCount As Integer
        Dim intTemp As Integer

        For intPickCount = 1 To intMaxPicks

Pick_Option:
            intTemp = RandomNumber(1, OPT_DIAG_UBound)

            ' A draw above the option count is thrown away and drawn again, so no tally outside 1
            ' to OPT_DIAG_UBound is touched.
            If intTemp > OPT_DIAG_UBound Then GoTo Pick_Option

            OPTD(intTemp).Selected = OPTD(intTemp).Selected + 1

        Next

        CountSeconds = CountSeconds + 1
        ProgressBar.Visible = True
        ' Ten ticks at 10 each bring the bar to 100 on the tick that ends the run.
        ProgressBar.Value = CountSeconds * 10

        ' The run ends on the tenth tick; the list below is still rebuilt on that tick, so the
        ' last redraw shows the final tallies.
        If CountSeconds = 10 Then
            tmrDecide.Enabled = False
            Beep()
            cmdClear.Enabled = True
            mnuFile.Enabled = True
            mnuHelp.Enabled = True
            mnuLoad.Enabled = True
            cmdWDecide.Enabled = True
            Me.Cursor = Cursors.Arrow
        End If

        ' Sorting is turned off so the list keeps the descending-tally order added below; cmdClear
        ' turns it back on.
        lstOptions.Sorted = False
        lstOptions.Items.Clear()

        Dim ValArray(OPT_DIAG_UBound) As Object
        Dim intCount As Integer

        For intCount = 1 To OPT_DIAG_UBound
            ValArray(intCount) = OPTD(intCount).Selected
        Next intCount

        Dim NHOLD As Integer, intNewMax As Integer

        ' Selection by repeated maximum: each pass finds the largest remaining tally, lists it and
        ' zeroes it. Tallies 5, 9, 5 list option 2, then 1, then 3, because the strict > keeps the
        ' lower index on a tie. Options with a tally of 0 are left out, since a pass that finds no
        ' tally above 0 ends the loop.
        Do
            NHOLD = 0
            For intCount = 1 To OPT_DIAG_UBound
                If ValArray(intCount) > NHOLD Then
                    intNewMax = intCount
                    NHOLD = OPTD(intCount).Selected
                End If
            Next intCount

            If NHOLD = 0 Then Exit Do
            lstOptions.Items.Add(OPTD(intNewMax).Item & " -> " & OPTD(intNewMax).Selected)
            ValArray(intNewMax) = 0
        Loop


    End Sub

    ''' <summary>
    ''' Locks input while the plain decision timer runs.
    ''' </summary>
    Private Sub Disable_CommandButtons()

        cmdDecide.Enabled = False
        cmdWDecide.Enabled = False
        cmdClear.Enabled = False
        cmdDelete.Enabled = False
        cmdDeleteAll.Enabled = False
        cmdAdd.Enabled = False
        mnuFile.Enabled = False
        mnuHelp.Enabled = False
        txtOption.Enabled = False

    End Sub
    ''' <summary>
    ''' Undoes Disable_CommandButtons; cmdClear is what calls it.
    ''' </summary>
    Private Sub Enable_CommandButtons()

        cmdDecide.Enabled = True
        cmdWDecide.Enabled = True
        cmdClear.Enabled = True
        cmdDelete.Enabled = True
        cmdDeleteAll.Enabled = True
        cmdAdd.Enabled = True
        mnuFile.Enabled = True
        mnuHelp.Enabled = True
        txtOption.Enabled = True

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click


        ' Blank input is refused before the duplicate check, so an empty option is never added.
        If Textbox_IsEmpty(txtOption) = True Then
            MsgBox("Please enter text for option textbox!", MsgBoxStyle.Critical, "Error!")
            Textbox_HighlightText(txtOption)
            Exit Sub
        End If

        Dim intCount As Integer, strTemp As String

        'VERIFY ITEM STILL DOES NOT EXIST IN LISTBOXES
        For intCount = 0 To lstOptions.Items.Count - 1

            ' The comparison is against the trimmed text, so leading or trailing spaces do not
            ' make a second copy of an existing option.
            If lstOptions.Items.Item(intCount) = Trim(txtOption.Text) Then
                MsgBox("Option has already been added!", MsgBoxStyle.Critical, "Error!")
                lstOptions.SelectedItem = lstOptions.Items.Item(intCount)
                Textbox_HighlightText(txtOption)
                Exit Sub
            End If

        Next

        strTemp = Trim(txtOption.Text)

        ' The option goes into both lists and a new record, so index n in PKOD matches the nth
        ' added entry until a delete or load reorders them.
        lstOptions.Items.Add(strTemp)
        lstWOptions.Items.Add(strTemp)

        'ADD TO PKOD
        PickOption.PKO_DIAG.UBound = PickOption.PKO_DIAG.UBound + 1

        ' The weighted display name starts as the bare name, since a new option has no percentage
        ' or count yet.
        PickOption.PKOD(CInt(PickOption.PKO_DIAG.UBound)).Name = strTemp
        PickOption.PKOD(CInt(PickOption.PKO_DIAG.UBound)).WDisplayName = strTemp

        txtOption.Text = String.Empty
        lblCount.Text = CStr(lstOptions.Items.Count) & " options"
        lblWCount.Text = CStr(lstWOptions.Items.Count) & " options"
        Beep()
        txtOption.Select()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        txtOption.Text = String.Empty
        lstOptions.ClearSelected()

        If OPT_DIAG_UBound > 0 Then

            ' Sorting is turned back on so the rebuilt list shows names in order instead of in
            ' tally order.
            lstOptions.Sorted = True
            lstOptions.Items.Clear()

            Dim intCount As Integer

            ' PKOD holds the options as they stand, 1-based. This rebuilds the list without the
            ' " -> count" suffix. It is skipped until a run has happened.
            For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
                lstOptions.Items.Add(PickOption.PKOD(intCount).Name)
            Next

            ProgressBar.Visible = False
            ProgressBar.Value = 0

        End If

        ' Runs whether or not a run has happened, which is how the locked buttons come back after
        ' a plain run.
        Enable_CommandButtons()

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Dim intCount As Integer
        ' With no selection the cast gives Nothing, which VB treats as equal to String.Empty, so
        ' the check below ends the handler.
        Dim strTemp As String = CType(lstOptions.SelectedItem, String)

        If strTemp = String.Empty Then Exit Sub
        Listbox_RemoveItem(lstOptions, strTemp)

        ' The record is found by its plain name, and its weighted display name (which may carry a
        ' suffix) is what gets removed from the weighted list.
        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
            If PickOption.PKOD(intCount).Name = strTemp Then

                Listbox_RemoveItem(lstWOptions, PickOption.PKOD(intCount).WDisplayName)
                PickOption.DeleteRecord(intCount)
                Exit For
            End If
        Next

        ' The weighted list may have lost its selected entry, so the buttons that act on it are
        ' turned off until something is picked again.
        cmdWSave.Enabled = False
        cmdWClear.Enabled = False
        cmdWClearAll.Enabled = False

        lblCount.Text = CStr(lstOptions.Items.Count) & " options"
        lblWCount.Text = CStr(lstWOptions.Items.Count) & " options"

        txtOption.Text = String.Empty

    End Sub

    Private Sub lstOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstOptions.SelectedIndexChanged

        ' Selecting an entry copies its text into the input box, which is what cmdDelete and
        ' cmdAdd then see.
        txtOption.Text = CType(lstOptions.SelectedItem, String)

    End Sub

    ''' <summary>
    ''' Adds three sample options through the normal add path, so running it twice meets the
    ''' duplicate check on each one.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTest.Click

        txtOption.Text = "Chuck E Cheese"
        cmdAdd_Click(sender, e)
        txtOption.Text = "Putt Putt Golf"
        cmdAdd_Click(sender, e)
        txtOption.Text = "Beach"
        cmdAdd_Click(sender, e)

    End Sub

    Private Sub mnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoad.Click

        Const YES As Boolean = True, NO As Boolean = False
        Dim strTemp As String
        Dim intCount As Integer

        ' The dialog opens on the path last saved by mnuSave.
        OpenFileDialog.FileName = GetSetting("Jalveto", "JHStatusCount", "SaveFileLocation", "")
        If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        If String_IsEmpty(OpenFileDialog.FileName) = True Then Exit Sub
        PickOption.PKO_DIAG.File_01 = OpenFileDialog.FileName
        PickOption.LoadData(NO)

        lstOptions.Items.Clear()
        lstWOptions.Items.Clear()

        ' Both lists are rebuilt from the loaded records. A numeric percentage wins over a count
        ' when choosing the suffix, so a record with both shows only its percentage.
        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)

            lstOptions.Items.Add(PickOption.PKOD(intCount).Name)
            strTemp = String.Empty

            If IsNumeric(PickOption.PKOD(intCount).Percentage) = YES Then
                strTemp = " (" & PickOption.PKOD(intCount).Percentage & "%)"
            ElseIf IsNumeric(PickOption.PKOD(intCount).IndCount) = YES Then
                strTemp = " (" & PickOption.PKOD(intCount).IndCount & " indv)"
            End If

            PickOption.PKOD(intCount).WDisplayName = PickOption.PKOD(intCount).Name & strTemp
            lstWOptions.Items.Add(PickOption.PKOD(intCount).WDisplayName)
        Next

        lblCount.Text = CStr(lstOptions.Items.Count) & " options"
        lblWCount.Text = CStr(lstWOptions.Items.Count) & " options"

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        Const NO As Boolean = False

        ' The path is stored again after a save, so the next load or save dialog opens on this
        ' file.
        SaveFileDialog.FileName = GetSetting("Jalveto", "JHStatusCount", "SaveFileLocation", "")
        If SaveFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        If String_IsEmpty(SaveFileDialog.FileName) = True Then Exit Sub
        PickOption.PKO_DIAG.File_01 = SaveFileDialog.FileName
        PickOption.SaveData(NO)

        SaveSetting("Jalveto", "JHStatusCount", "SaveFileLocation", SaveFileDialog.FileName)
        MsgBox("JaPicker file was saved!", MsgBoxStyle.Exclamation, "Saved")

    End Sub

    Private Sub TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged

        If lstWOptions.SelectedItem <> String.Empty Then

            cmdWSave.Enabled = True
            cmdWClear.Enabled = True
            cmdWClearAll.Enabled = True

        End If

        ' Boxes are cleared and refilled from the selected record by calling the selection handler
        ' directly.
        txtWPct.Text = String.Empty
        txtWCount.Text = String.Empty
        Call lstWOptions_SelectedIndexChanged(sender, e)

        ' Tab 2 holds the number range fields, so focus goes to the From box.
        If TabControl.SelectedIndex = 2 Then
            Textbox_HighlightText(txtNFrom)
        End If

    End Sub

    Private Sub lstWOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstWOptions.SelectedIndexChanged

        Dim intCount As Integer

        cmdWSave.Enabled = False
        cmdWClear.Enabled = False
        cmdWClearAll.Enabled = False

        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
            ' Either text is accepted because a weighted entry may show a suffix such as " (25%)"
            ' or only the bare name.
            If PickOption.PKOD(intCount).WDisplayName = lstWOptions.SelectedItem Or PickOption.PKOD(intCount).Name = lstWOptions.SelectedItem Then
                txtWPct.Text = PickOption.PKOD(intCount).Percentage
                txtWCount.Text = PickOption.PKOD(intCount).IndCount
                Exit For
            End If
        Next

        ' Focus goes to whichever box is filled, or to the percentage box when both are empty.
        If txtWPct.Text = String.Empty And txtWCount.Text = String.Empty Then

            txtWPct.Select()

        ElseIf txtWPct.Text = String.Empty Then

            Textbox_HighlightText(txtWCount)

        ElseIf txtWCount.Text = String.Empty Then

            Textbox_HighlightText(txtWPct)

        End If


        If lstWOptions.SelectedItem <> String.Empty Then

            cmdWSave.Enabled = True
            cmdWClear.Enabled = True
            cmdWClearAll.Enabled = True

        End If

    End Sub

    Private Sub cmdWSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWSave.Click

        'VERIFY NUMBER
        Dim strTemp As String
        Dim intCount As Integer, intCount2 As Integer

        ' Only one suffix is kept: if both boxes hold numbers, the count suffix below replaces the
        ' percentage one. If both are empty, strTemp stays Nothing and the display name becomes
        ' the bare name.
        If Textbox_IsEmpty(txtWPct) <> True Then

            If IsNumeric(txtWPct.Text) = False Then
                MsgBox("Percentage/Probability must be numeric!", MsgBoxStyle.Critical, "Error!")
                Textbox_HighlightText(txtWPct)
                Exit Sub
            End If

            strTemp = " (" & txtWPct.Text & "%)"

        End If

        If Textbox_IsEmpty(txtWCount) <> True Then

            If IsNumeric(txtWCount.Text) = False Then
                MsgBox("Individuals/Count must be numeric!", MsgBoxStyle.Critical, "Error!")
                Textbox_HighlightText(txtWCount)
                Exit Sub
            End If

            strTemp = " (" & txtWCount.Text & " indv)"

        End If


        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
            ' The record is matched by its current display name, which is the text of the selected
            ' entry.
            If PickOption.PKOD(intCount).WDisplayName = lstWOptions.SelectedItem Then
                PickOption.PKOD(intCount).Percentage = txtWPct.Text
                PickOption.PKOD(intCount).IndCount = txtWCount.Text
                Exit For
            End If
        Next

        ' No record matches when no entry is selected, e.g. right after a weighted run.
        If intCount > CInt(PickOption.PKO_DIAG.UBound) Then Exit Sub
        ' The name is rebuilt from the plain name each time, so saving again replaces the suffix
        ' instead of adding another.
        PickOption.PKOD(intCount).WDisplayName = PickOption.PKOD(intCount).Name & strTemp
        lstWOptions.Items.Clear()

        For intCount2 = 1 To CInt(PickOption.PKO_DIAG.UBound)
            lstWOptions.Items.Add(PickOption.PKOD(intCount2).WDisplayName)
        Next

        ' The list is rebuilt in record order and the edited entry is selected again by its new
        ' text.
        lstWOptions.SelectedItem = PickOption.PKOD(intCount).WDisplayName
        Beep()

    End Sub

    ''' <summary>
    ''' Typing in one weight box empties the other, so an option normally carries either a
    ''' percentage or a count, not both.
    ''' </summary>
    Private Sub txtWPct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWPct.KeyPress
        If txtWCount.Text <> String.Empty Then txtWCount.Text = String.Empty
    End Sub

    Private Sub txtWCount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWCount.KeyPress
        If txtWPct.Text <> String.Empty Then txtWPct.Text = String.Empty
    End Sub

    Private Sub cmdWClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWClear.Click

        Dim intCount As Integer

        txtWPct.Text = String.Empty
        txtWCount.Text = String.Empty

        ' Only the first record whose display name matches the selected entry is cleared.
        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
            If PickOption.PKOD(intCount).WDisplayName = lstWOptions.SelectedItem Then
                PickOption.PKOD(intCount).Percentage = String.Empty
                PickOption.PKOD(intCount).IndCount = String.Empty
                Exit For
            End If
        Next

        Beep()

    End Sub

    Private Sub cmdWClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWClearAll.Click

        Dim intCount As Integer

        txtWPct.Text = String.Empty
        txtWCount.Text = String.Empty

        ' Clears the weights of every record; display names are left unchanged.
        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
            PickOption.PKOD(intCount).Percentage = String.Empty
            PickOption.PKOD(intCount).IndCount = String.Empty
        Next

        Beep()

    End Sub

    Private Sub cmdWDecide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWDecide.Click

        Const YES As Boolean = True, NO As Boolean = False, ZERO As Integer = 0

        'SCREEN DATA TO SEE IF NUMBERS ARE BOTH PCT AND IND
        Dim intCount As Integer, bolPct As Boolean, bolInd As Boolean

        'Check to see what data exists
        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
            If IsNumeric(PickOption.PKOD(intCount).Percentage) = YES Then
                bolPct = True
            ElseIf IsNumeric(PickOption.PKOD(intCount).IndCount) = YES Then
                bolInd = True
            End If
        Next

        'CHECK FOR ONLY ONE RECORD
        If lstWOptions.Items.Count = 1 Then
            MsgBox("No need to decide on a choice when there is none!", MsgBoxStyle.Information, "No Options")
            Exit Sub
        End If

        'Data screening
        If bolPct = YES And bolInd = YES Then

            MsgBox("Please either choose all percentage or individual counts!", MsgBoxStyle.Critical, "Error!")
            Exit Sub

        ElseIf bolPct = NO And bolInd = NO Then

            ' With two entries and no weights at all, the run falls back to the plain decision on
            ' the first tab.
            If lstWOptions.Items.Count = 2 Then
                TabControl.SelectedIndex = 0
                Call cmdDecide_Click(sender, e)
                Exit Sub
            Else
                MsgBox("Please either choose all percentage or individual counts!", MsgBoxStyle.Critical, "Error!")
                Exit Sub
            End If

        End If

        Dim TotalPct As Integer, TotalInd As Integer, TotalPctValue As Double

        'Check that the percentages total 100
        If bolPct = YES Then

            For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
                ' The running total is rounded after each addition. For 50.4 then 49.6, this gives
                ' 50, then CInt(99.6) = 100, which passes the check. A blank percentage adds nothing.
                If IsNumeric(PickOption.PKOD(intCount).Percentage) Then TotalPct = CInt(TotalPct + CDbl(PickOption.PKOD(intCount).Percentage))
            Next

            If TotalPct <> 100 Then
                MsgBox("In order to calculate properly each option must total 100%!", MsgBoxStyle.Critical, "Error!")
                Exit Sub
            End If

        End If

        ' Counts are totalled with the same rounding after each addition as the percentages above.
        If bolInd = YES Then

            For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
                If IsNumeric(PickOption.PKOD(intCount).IndCount) Then TotalInd = CInt(TotalInd + CDbl(PickOption.PKOD(intCount).IndCount))
            Next

            For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)
                ' Counts are rewritten as percentages of the total head count, so the code below
                ' only deals in percentages. Counts 3 and 1 become 75 and 25. This overwrites the
                ' stored Percentage of every record that has a count.
                If IsNumeric(PickOption.PKOD(intCount).IndCount) Then PickOption.PKOD(intCount).Percentage = CStr((CDbl(PickOption.PKOD(intCount).IndCount) / TotalInd) * 100)
            Next

        End If

        ' Both arrays are sized to the record count without Preserve, so all tallies start at 0
        ' and Range starts from zeros.
        ReDim Range(CInt(PickOption.PKO_DIAG.UBound))
        ReDim OPTD(CInt(PickOption.PKO_DIAG.UBound))
        Range(ZERO) = 0

        ' Example with 25 and 75: the running total reaches 2500 and then 10000, so Range is 0,
        ' 2500, 10000.
        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)

            ' Each threshold is the running total rounded to a whole number, so three shares of
            ' 33.33...% end at 10000. A blank percentage gives its option an empty range.
            If IsNumeric(PickOption.PKOD(intCount).Percentage) Then TotalPctValue = TotalPctValue + (CDbl(PickOption.PKOD(intCount).Percentage) / 100) * 10000
            Range(intCount) = CInt(TotalPctValue)
            OPTD(intCount).Item = PickOption.PKOD(intCount).Name

        Next

        CountSeconds = 0
        ' Set so the tick handler's sorting loop covers every record.
        OPT_DIAG_UBound = CInt(PickOption.PKO_DIAG.UBound)
        cmdWDecide.Enabled = False
        cmdDecide.Enabled = False
        cmdWSave.Enabled = False
        cmdWClear.Enabled = False
        cmdWClearAll.Enabled = False
        tmrWDecide.Enabled = True
        Me.Cursor = Cursors.WaitCursor

    End Sub

    Private Sub tmrWDecide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWDecide.Tick

        ' One draw per tick. With Range 0, 2500, 10000, a draw of 2500 falls in option 1 (above 0,
        ' at most 2500) and 2501 falls in option 2.
        Dim intDraw As Integer = RandomNumber(1, 10000)
        Dim intCount As Integer
        Dim NHOLD As Integer, intNewMax As Integer

        For intCount = 1 To CInt(PickOption.PKO_DIAG.UBound)

            ' The bands do not overlap and the first match exits, so each draw adds to at most one
            ' tally; an option with an empty band (equal neighbouring thresholds) is never hit.
            If intDraw > Range(intCount - 1) AndAlso intDraw <= Range(intCount) Then
                OPTD(intCount).Selected = OPTD(intCount).Selected + 1
                Exit For

            End If

        Next

        CountSeconds = CountSeconds + 1
        ProgressBar.Visible = True
        ' With the default 11 ticks, the first tick shows CInt(9.09) = 9 and the last shows 100.
        ProgressBar.Value = CInt((CountSeconds / Count_Decision) * 100)

        If CountSeconds = Count_Decision Then
            tmrWDecide.Enabled = False
            Beep()
            cmdClear.Enabled = True
            mnuLoad.Enabled = True
            cmdWDecide.Enabled = True
            cmdDecide.Enabled = True
            cmdWSave.Enabled = True
            cmdWClear.Enabled = True
            cmdWClearAll.Enabled = True
            Me.Cursor = Cursors.Arrow
        End If

        lstWOptions.Sorted = False
        lstWOptions.Items.Clear()

        Dim ValArray(OPT_DIAG_UBound) As Object


        For intCount = 1 To OPT_DIAG_UBound
            ValArray(intCount) = OPTD(intCount).Selected
        Next intCount

        Do
            ' Starting at -1 instead of 0 makes options with no draws still appear in the results.
            NHOLD = -1
            For intCount = 1 To OPT_DIAG_UBound
                If ValArray(intCount) > NHOLD Then
                    intNewMax = intCount
                    NHOLD = OPTD(intCount).Selected
                End If
            Next intCount

            If NHOLD = -1 Then Exit Do

            lstWOptions.Items.Add(OPTD(intNewMax).Item & " -> " & CStr(OPTD(intNewMax).Selected) & " out of " & CStr(Count_Decision))
            ' The record's display name is replaced by the result text so that later selection and
            ' save handlers match the entry as it now reads.
            PickOption.PKOD(intNewMax).WDisplayName = OPTD(intNewMax).Item & " -> " & CStr(OPTD(intNewMax).Selected) & " out of " & CStr(Count_Decision)
            ValArray(intNewMax) = -1

        Loop

    End Sub
    Private Sub mnuDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' ReDim without Preserve empties every record and tally; the record count is then set to 0
        ' below.
        ReDim OPTD(CInt(PickOption.PKO_DIAG.UBound))
        ReDim PickOption.PKOD(CInt(PickOption.PKO_DIAG.UBound))

        lstOptions.Items.Clear()
        lstWOptions.Items.Clear()

        txtWPct.Text = String.Empty
        txtWCount.Text = String.Empty
        txtOption.Text = String.Empty
        ProgressBar.Value = 0

        cmdAdd.Enabled = True
        cmdDelete.Enabled = True
        cmdClear.Enabled = True
        cmdDelete.Enabled = True
        cmdWDecide.Enabled = True
        txtOption.Enabled = True

        cmdWSave.Enabled = False
        cmdWClear.Enabled = False
        cmdWClearAll.Enabled = False

        PickOption.PKO_DIAG.UBound = 0
        txtOption.Select()

    End Sub

    Private Sub lblOptions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOptions.LinkClicked

        Dim frmTemp As New frmOption

        frmTemp.ShowDialog()
        ' The dialog may have changed the saved interval, so it is read back once the dialog
        ' closes; 1000 is the default.
        tmrDecide.Interval = CInt(GetSetting("Jalveto", "JHStatusCount", "tmrDecide", "1000"))

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Timer intervals and the weighted tick count come from saved settings, with defaults when
        ' nothing has been saved.
        tmrDecide.Interval = CInt(GetSetting("Jalveto", "JHStatusCount", "tmrDecide", "1000"))
        tmrWDecide.Interval = CInt(GetSetting("Jalveto", "JHStatusCount", "tmrWDecide", "1000"))
        Count_Decision = CInt(GetSetting("Jalveto", "JHStatusCount", "DecisionCount", "11"))

    End Sub

    Private Sub lblWOptions_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWOptions.LinkClicked

        Dim frmTemp As New frmWOption

        frmTemp.ShowDialog()

        ' The weighted interval and tick count are read again because the dialog may have changed
        ' either one.
        tmrWDecide.Interval = CInt(GetSetting("Jalveto", "JHStatusCount", "tmrWDecide", "1000"))
        Count_Decision = CInt(GetSetting("Jalveto", "JHStatusCount", "DecisionCount", "11"))

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        MsgBox("Version 1.0.0" & rsvNL(2) & _
            "Designed, Developed, and Tested by Jalveto" & rsvNL(2) & _
            "Contact http://software.jalveto.example/feedback.asp for any suggestions, questions, or comments." & rsvNL(2) & _
            "Developed using Visual Basic.NET" & rsvNL(2) & _
            "Freeware-Software" & rsvNL(2) & _
            "Find more fine programs at http://software.jalveto.example", MsgBoxStyle.Information, "About JaPicker")

    End Sub

    Private Sub cmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAll.Click

        ReDim OPTD(CInt(PickOption.PKO_DIAG.UBound))
        ' The record array is resized to PickOptionDiagnostics.UBoundMax, so records can be added
        ' again after the count returns to 0.
        ReDim PickOption.PKOD(CInt(PickOptionDiagnostics.UBoundMax))

        lstOptions.Items.Clear()
        lstWOptions.Items.Clear()

        txtWPct.Text = String.Empty
        txtWCount.Text = String.Empty
        txtOption.Text = String.Empty
        ProgressBar.Value = 0

        cmdAdd.Enabled = True
        cmdDelete.Enabled = True
        cmdClear.Enabled = True
        cmdDelete.Enabled = True
        cmdWDecide.Enabled = True
        txtOption.Enabled = True

        cmdWSave.Enabled = False
        cmdWClear.Enabled = False
        cmdWClearAll.Enabled = False

        PickOption.PKO_DIAG.UBound = 0

        ' The count labels are refreshed so they show 0.
        lblCount.Text = CStr(lstOptions.Items.Count) & " options"
        lblWCount.Text = CStr(lstWOptions.Items.Count) & " options"

        txtOption.Select()

    End Sub


    Private Sub cmdNDecide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNDecide.Click

        If IsNumeric(txtNFrom.Text) = False Then
            MsgBox("This field must be numeric!", MsgBoxStyle.Critical, "Error!")
            Textbox_HighlightText(txtNFrom)
            Exit Sub
        End If

        If IsNumeric(txtNTo.Text) = False Then
            MsgBox("This field must be numeric!", MsgBoxStyle.Critical, "Error!")
            Textbox_HighlightText(txtNTo)
            Exit Sub
        End If

        ' Equal bounds are refused along with a reversed range, so From must be strictly below To.
        If CDbl(txtNFrom.Text) >= CDbl(txtNTo.Text) Then
            MsgBox("From field must be less than the To field!", MsgBoxStyle.Critical, "Error!")
            Textbox_HighlightText(txtNFrom)
            Exit Sub
        End If

        ' Both bounds are converted with CDbl before being passed to RandomNumber, and its result
        ' goes into the output box.
        txtNDecide.Text = CStr(RandomNumber(CDbl(txtNFrom.Text), CDbl(txtNTo.Text)))
        Beep()

    End Sub

    Private Sub cmdNClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNClear.Click

        txtNTo.Text = String.Empty
        txtNFrom.Text = String.Empty
        txtNFrom.Select()

    End Sub

    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Const NO As Boolean = False

        SaveFileDialog.FileName = GetSetting("Jalveto", "JHStatusCount", "SaveTextFileLocation", "")
        Call SaveFileDialog.ShowDialog()

        ' Only an empty file name stops the save; the dialog's result is not checked.
        If String_IsEmpty(SaveFileDialog.FileName) = True Then Exit Sub
        PickOption.PKO_DIAG.File_01 = SaveFileDialog.FileName
        PickOption.SaveData(NO)

        SaveSetting("Jalveto", "JHStatusCount", "SaveFileLocation", SaveFileDialog.FileName)
        MsgBox("JaPicker file was saved!", MsgBoxStyle.Exclamation, "Saved")

    End Sub

End Class
