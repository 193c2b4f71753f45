''' <summary>
''' The Weighted tab's Save, Clear, Clear All, DECIDE and Options.
''' </summary>
Public Class WeightedTests

    <Fact>
    Public Sub Save_StoresTheWeightAndShowsIt_AndRefusesANonNumericValue()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park")
            ' Weigh fills one box and leaves the other empty: 60 as a percentage, then 3 as a head
            ' count.
            Weigh(Window, "Beach", "60", "")
            Weigh(Window, "Park", "", "3")

            ' The list shows a percentage as (60%) and a head count as (3 indv).
            Assert.Equal({"Beach (60%)", "Park (3 indv)"}, Items(Window.lstWOptions))
            Assert.Equal("60", PickOption.PKOD(1).Percentage)
            Assert.Equal("3", PickOption.PKOD(2).IndCount)

            ' A non-numeric entry brings an Error! box and leaves the stored weight unchanged.
            Assert.Equal({"Error!"}, Answered(Sub() Weigh(Window, "Beach", "sixty", "")))
            Assert.Equal({"Error!"}, Answered(Sub() Weigh(Window, "Park", "", "three")))
            Assert.Equal("60", PickOption.PKOD(1).Percentage)
            Assert.Equal("3", PickOption.PKOD(2).IndCount)
        End Using
    End Sub

    <Fact>
    Public Sub Clear_DropsTheSelectedWeight_AndClearAllDropsEveryWeight()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park")
            Weigh(Window, "Beach", "60", "")
            Weigh(Window, "Park", "40", "")

            ' Clear acts on the selected row, Park, which Weigh selected last, so Beach keeps its
            ' 60.
            Window.cmdWClear.PerformClick()
            Assert.Equal({"60", ""}, {PickOption.PKOD(1).Percentage, PickOption.PKOD(2).Percentage})

            ' Clear All empties every option's percentage.
            Window.cmdWClearAll.PerformClick()
            Assert.Equal({"", ""}, {PickOption.PKOD(1).Percentage, PickOption.PKOD(2).Percentage})
        End Using
    End Sub

    <Fact>
    Public Sub Decide_TurnsCountsIntoPercentagesAndListsEveryDraw()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park")
            ' Counts of 3 and 1 make a total of 4, which become 3/4 = 75 and 1/4 = 25 percent.
            Weigh(Window, "Beach", "", "3")
            Weigh(Window, "Park", "", "1")
            Window.tmrWDecide.Interval = 1
            Window.cmdWDecide.PerformClick()
            ' The percentages are written into the records as soon as DECIDE is pressed, before
            ' any tick runs.
            Assert.Equal({"75", "25"}, {PickOption.PKOD(1).Percentage, PickOption.PKOD(2).Percentage})
            WaitWhile(Function() Window.tmrWDecide.Enabled)

            ' The number of draws comes from the DecisionCount setting, which is 11 when
            ' frmWOption has never saved one.
            Dim Draws As String = GetSetting("Jalveto", "JHStatusCount", "DecisionCount", "11")
            Dim Rows = Items(Window.lstWOptions)
            Assert.Equal(2, Rows.Length)
            ' Each row reads "name -> n out of total", with one row per option.
            Assert.All(Rows, Sub(Row) Assert.Matches("^(Beach|Park) -> \d+ out of " & Draws & "$", Row))
            ' Splitting on spaces puts the draw count at index 2. For example, Beach -> 8 out of
            ' 11 and Park -> 3 out of 11 sum to 11.
            Assert.Equal(CInt(Draws), Rows.Sum(Function(Row) CInt(Row.Split(" "c)(2))))
        End Using
    End Sub

    <Fact>
    Public Sub Decide_NeverDrawsAnOptionSavedWithoutAWeight_WithPercentagesOrCounts()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park", "Zoo")
            Weigh(Window, "Beach", "60", "")
            Weigh(Window, "Park", "40", "")
            ' Zoo is saved with both boxes empty, so it has no weight while the others total 100%.
            Weigh(Window, "Zoo", "", "")
            Window.tmrWDecide.Interval = 1
            Window.cmdWDecide.PerformClick()
            WaitWhile(Function() Window.tmrWDecide.Enabled)
            ' Zoo still gets a row, showing zero draws.
            Assert.Contains(Items(Window.lstWOptions), Function(Row) Row.StartsWith("Zoo -> 0 out of "))

            ' The second run repeats the check with head counts, and Zoo is still weightless.
            Window.cmdWClearAll.PerformClick()
            Weigh(Window, "Beach", "", "3")
            Weigh(Window, "Park", "", "1")
            Window.cmdWDecide.PerformClick()
            WaitWhile(Function() Window.tmrWDecide.Enabled)
            Assert.Contains(Items(Window.lstWOptions), Function(Row) Row.StartsWith("Zoo -> 0 out of "))
        End Using
    End Sub

    <Fact>
    Public Sub Decide_RefusesMixedWeights_PercentagesNotTotalling100_AndNoWeights()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park", "Zoo")
            Window.TabControl.SelectedIndex = 1
            ' Three options with no weights are refused.
            Assert.Equal({"Error!"}, Answered(AddressOf Window.cmdWDecide.PerformClick))

            Weigh(Window, "Beach", "50", "")
            ' A mix of a percentage and a head count is refused.
            Weigh(Window, "Park", "", "1")
            Assert.Equal({"Error!"}, Answered(AddressOf Window.cmdWDecide.PerformClick))

            Weigh(Window, "Park", "40", "")
            ' 50 + 40 + 5 = 95, short of 100, so this is refused as well.
            Weigh(Window, "Zoo", "5", "")
            Assert.Equal({"Error!"}, Answered(AddressOf Window.cmdWDecide.PerformClick))
            ' After three refusals, the timer is still stopped.
            Assert.False(Window.tmrWDecide.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Decide_WithTwoOptionsAndNoWeights_RunsTheEqualPick()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park")
            Window.TabControl.SelectedIndex = 1
            ' With only two options and no weights, DECIDE switches to the Equally tab and starts
            ' its timer instead.
            Window.cmdWDecide.PerformClick()

            Assert.Equal(0, Window.TabControl.SelectedIndex)
            Assert.True(Window.tmrDecide.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Options_SavesTheIntervalAndNumberOfDrawsThatDecideUses()
        Using Window = OpenMainWindow()
            AddOptions(Window, "Beach", "Park")
            Weigh(Window, "Beach", "50", "")
            Weigh(Window, "Park", "50", "")
            ' The Weighted tab's own Options link opens frmWOption, where 30 ms and 4 draws are
            ' saved.
            Answered(Sub() ClickLink(Window.lblWOptions),
                Sub(Dialog)
                    With CType(Dialog, frmWOption)
                        .txtInterval.Text = "30"
                        .txtDecisionCount.Text = "4"
                    End With
                    Accept(Dialog)
                End Sub)
            ' The interval reaches the Weighted timer as soon as the dialog closes.
            Assert.Equal(30, Window.tmrWDecide.Interval)

            Window.cmdWDecide.PerformClick()
            WaitWhile(Function() Window.tmrWDecide.Enabled)
            ' Every row now counts its draws out of 4.
            Assert.All(Items(Window.lstWOptions), Sub(Row) Assert.EndsWith(" out of 4", Row))
        End Using
    End Sub

End Class
