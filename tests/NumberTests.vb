''' <summary>
''' The Number tab.
''' </summary>
Public Class NumberTests

    <Fact>
    Public Sub Decide_ShowsAWholeNumberFromFromToTo_AndClearEmptiesBothFields()
        Using Window = OpenMainWindow()
            ' Index 2 selects the Number tab.
            Window.TabControl.SelectedIndex = 2
            Window.txtNFrom.Text = "1"
            Window.txtNTo.Text = "2"
            Dim Shown As New HashSet(Of String)
            ' With a hundred draws from a range of two, missing either end has a chance of only 2
            ' in 2^100.
            For Pick As Integer = 1 To 100
                Window.cmdNDecide.PerformClick()
                Shown.Add(Window.txtNDecide.Text)
            Next
            ' Both ends are drawn.
            Assert.Equal({"1", "2"}, Shown.OrderBy(Function(n) n))

            Window.cmdNClear.PerformClick()
            Assert.Equal({"", ""}, {Window.txtNFrom.Text, Window.txtNTo.Text})
        End Using
    End Sub

    ''' <summary>
    ''' Each row is one refused case: a word in From, a word in To, and From equal to To.
    ''' </summary>
    <Theory>
    <InlineData("one", "6")>
    <InlineData("1", "six")>
    <InlineData("6", "6")>
    Public Sub Decide_RefusesANonNumericFieldAndAFromNotBelowTo(ByVal From As String, ByVal [To] As String)
        Using Window = OpenMainWindow()
            Window.TabControl.SelectedIndex = 2
            Window.txtNFrom.Text = From
            Window.txtNTo.Text = [To]

            Assert.Equal({"Error!"}, Answered(AddressOf Window.cmdNDecide.PerformClick))
            ' A refused draw leaves the result box empty.
            Assert.Equal("", Window.txtNDecide.Text)
        End Using
    End Sub

End Class
