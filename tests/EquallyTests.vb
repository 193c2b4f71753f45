''' <summary>
''' The Equally tab's Add, Delete, Delete All, DECIDE, Clear and Options.
''' </summary>
Public Class EquallyTests

    ''' <summary>
    ''' Leading and trailing spaces are trimmed before the option is stored. One Add reaches both
    ''' tab lists, the PickOption record table and both count labels.
    ''' </summary>
    <Fact>
    Public Sub Add_PutsTheOptionInBothListsAndAPickOptionRecord()
        Using Window = OpenMainWindow()
            AddOptions(Window, " Beach ")

            Assert.Equal({"Beach"}, Items(Window.lstOptions))
            Assert.Equal({"Beach"}, Items(Window.lstWOptions))
            ' UBound is compared as a Double, so 1.0 means one record is in use. Records start at
            ' index 1, as the next line reads PKOD(1).
            Assert.Equal(1.0, PickOption.PKO_DIAG.UBound)
            Assert.Equal("Beach", PickOption.PKOD(1).Name)
            Assert.Equal("1 options", Window.lblCount.Text)
            Assert.Equal("1 options", Window.lblWCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Add_RefusesAnEmptyBoxAndADuplicate()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach")

            ' Answered returns the titles of the dialogs the step opened. One "Error!" box means
            ' the blank name was refused, and the next call shows that a name already listed is
            ' refused the same way.
            Assert.Equal({"Error!"}, Answered(Sub() AddOptions(Window, "  ")))
            Assert.Equal({"Error!"}, Answered(Sub() AddOptions(Window, "Beach")))
            Assert.Equal({"Beach"}, Items(Window.lstWOptions))
            ' Neither refusal added a record, so the table still holds one.
            Assert.Equal(1.0, PickOption.PKO_DIAG.UBound)
        End Using
    End Sub

    <Fact>
    Public Sub Delete_RemovesTheSelectedOption_AndDeleteAllEmptiesEverything()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park", "Zoo")
            ' Deleting the middle option closes the gap: Zoo moves from record 3 to record 2, as
            ' the asserts below check.
            Window.lstOptions.SelectedItem = "Park"
            Window.cmdDelete.PerformClick()

            Assert.Equal({"Beach", "Zoo"}, Items(Window.lstOptions))
            Assert.Equal({"Beach", "Zoo"}, Items(Window.lstWOptions))
            Assert.Equal({"Beach", "Zoo"}, {PickOption.PKOD(1).Name, PickOption.PKOD(2).Name})
            Assert.Equal(2.0, PickOption.PKO_DIAG.UBound)

            ' Delete All needs no selection. It empties both lists and the record table, and the
            ' label falls to 0 options.
            Window.cmdDeleteAll.PerformClick()
            Assert.Empty(Window.lstOptions.Items)
            Assert.Empty(Window.lstWOptions.Items)
            Assert.Equal(0.0, PickOption.PKO_DIAG.UBound)
            Assert.Equal("0 options", Window.lblCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Decide_ListsThePicksMostFirst_AndClearRestoresThePlainList()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park", "Zoo")
            ' A 1 ms interval makes the run finish quickly. WaitWhile pumps messages until the run
            ' turns its own timer off.
            Window.tmrDecide.Interval = 1
            Window.cmdDecide.PerformClick()
            WaitWhile(Function() Window.tmrDecide.Enabled)

            ' Ten ticks of 1000 to 9999 picks each.
            Dim Counts = Items(Window.lstOptions).Select(Function(Row) CInt(Row.Split({" -> "}, StringSplitOptions.None)(1))).ToArray()
            ' Each row reads "name -> count", and the split on " -> " takes the count. All three
            ' options get a row.
            Assert.Equal(3, Counts.Length)
            ' Rows must already be in descending count order, for example 40000, 33000 and 27000.
            Assert.Equal(Counts.OrderByDescending(Function(n) n), Counts)
            ' Ten ticks give at least 10 × 1000 = 10000 picks and at most 10 × 9999 = 99990.
            Assert.InRange(Counts.Sum(), 10000, 99990)
            ' Add stays disabled while the results are shown, until Clear.
            Assert.False(Window.cmdAdd.Enabled)

            ' Clear puts back the plain option names.
            Window.cmdClear.PerformClick()
            Assert.Equal({"Beach", "Park", "Zoo"}, Items(Window.lstOptions))
            Assert.True(Window.cmdAdd.Enabled)

            ' A later Clear shows the options as they stand, not those of the run.
            AddOptions(Window, "Aquarium")
            Window.lstOptions.SelectedItem = "Park"
            Window.cmdDelete.PerformClick()
            Window.cmdClear.PerformClick()
            ' Aquarium was added last yet comes first, so Clear shows the current options in
            ' alphabetical order.
            Assert.Equal({"Aquarium", "Beach", "Zoo"}, Items(Window.lstOptions))
        End Using
    End Sub

    <Fact>
    Public Sub Decide_NeedsTwoOptions()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach")

            ' With a single option, DECIDE shows a "No Options" box and never starts the timer.
            Assert.Equal({"No Options"}, Answered(AddressOf Window.cmdDecide.PerformClick))
            Assert.False(Window.tmrDecide.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Options_SavesTheTickIntervalThatDecideUsesAndShowsItAgain()
        Using Window = OpenMainWindow()
            ' The Options link opens frmOption. The answer enters 25 and presses the accept
            ' button, which saves the value and closes the dialog.
            Answered(Sub() ClickLink(Window.lblOptions),
                Sub(Dialog)
                    CType(Dialog, frmOption).txtInterval.Text = "25"
                    Accept(Dialog)
                End Sub)
            ' The saved interval reaches the main window's timer once the dialog has closed.
            Assert.Equal(25, Window.tmrDecide.Interval)

            Dim Shown As String = Nothing
            ' Reopening the dialog shows the stored value, and it is closed without saving.
            Answered(Sub() ClickLink(Window.lblOptions), 
                Sub(Dialog)
                    Shown = CType(Dialog, frmOption).txtInterval.Text
                    Dialog.Close()
                End Sub)
            Assert.Equal("25", Shown)
        End Using
    End Sub

    <Fact>
    Public Sub Options_RefusesAnIntervalBelowOne()
        Using Window = OpenMainWindow()
            Dim Before As Integer = Window.tmrDecide.Interval
            ' Here the answer runs twice: once for the Options dialog and once for the Error! box
            ' that its refusal opens.
            Dim Titles = Answered(Sub() ClickLink(Window.lblOptions),
                Sub(Dialog)
                    If TypeOf Dialog Is frmOption Then
                        CType(Dialog, frmOption).txtInterval.Text = "0"
                        Accept(Dialog)
                        ' Accept returns only after the nested Error! box has been answered,
                        ' because MsgBox is modal. The refused dialog stays open, so it is closed
                        ' here.
                        Dialog.Close()
                    Else
                        Accept(Dialog)
                    End If
                End Sub)

            ' Titles come in opening order: the Options dialog first, then its error box.
            Assert.Equal({"Options", "Error!"}, Titles)
            ' The refused value never reaches the timer.
            Assert.Equal(Before, Window.tmrDecide.Interval)
        End Using
    End Sub

End Class
