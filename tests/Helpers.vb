''' <summary>
''' Drives the program as a user does: its dialogs are answered from a timer that their own modal loop
''' runs, so no test waits on one.
''' </summary>
Friend Module Helpers

    ''' <summary>
    ''' Runs a step and gives the titles of the dialogs it opened, in order. Answer handles each dialog;
    ''' without it, each dialog's accept button is pressed (OK on a message box).
    ''' </summary>
    Public Function Answered(ByVal [Step] As Action, Optional ByVal Answer As Action(Of Form) = Nothing) As List(Of String)
        Dim Titles As New List(Of String)
        Dim Seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        If Answer Is Nothing Then Answer = AddressOf Accept
        Using Watch As New Timer With {.Interval = 50}
            AddHandler Watch.Tick,
                Sub()
                    For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Seen.Add(f)).ToList()
                        Titles.Add(Dialog.Text)
                        ' Answered after this tick, so that a dialog it opens in turn is answered too.
                        Dialog.BeginInvoke(Answer, Dialog)
                    Next
                End Sub
            Watch.Start()
            [Step]()
        End Using
        Return Titles
    End Function

    Public Sub Accept(ByVal Dialog As Form)
        CType(Dialog.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The main window as Main opens it, over the empty option data of a new start.
    ''' </summary>
    Public Function OpenMainWindow() As frmMain
        PickOption.PKO_DIAG = New PickOption.PickOptionDiagnostics()
        PickOption.Counter = New PickOption.PickOptionCounter()
        ReDim PickOption.PKOD(CInt(PickOption.PickOptionDiagnostics.UBoundMax))
        Dim Window As New frmMain
        Window.Show()
        Return Window
    End Function

    Public Sub AddOptions(ByVal Window As frmMain, ByVal ParamArray Names() As String)
        For Each Name As String In Names
            Window.txtOption.Text = Name
            Window.cmdAdd.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Selects the option on the Weighted tab, enters a percentage or a head count, and saves.
    ''' </summary>
    Public Sub Weigh(ByVal Window As frmMain, ByVal Name As String, ByVal Percentage As String, ByVal Count As String)
        Window.TabControl.SelectedIndex = 1
        Window.lstWOptions.SelectedItem = Items(Window.lstWOptions).First(Function(Row) Row.StartsWith(Name))
        Window.txtWPct.Text = Percentage
        Window.txtWCount.Text = Count
        Window.cmdWSave.PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks a link label's link, raising LinkClicked as the label itself does.
    ''' </summary>
    Public Sub ClickLink(ByVal Label As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Label, {New LinkLabelLinkClickedEventArgs(Label.Links(0))})
    End Sub

    ''' <summary>
    ''' Lets the window's timers run until Running turns False.
    ''' </summary>
    Public Sub WaitWhile(ByVal Running As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(30)
        Do While Running()
            If Now > Deadline Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    Public Function Items(ByVal List As ListBox) As String()
        Return List.Items.Cast(Of String)().ToArray()
    End Function

End Module
