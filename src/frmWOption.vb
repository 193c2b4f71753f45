Option Explicit On

''' <summary>
''' Sets the tick interval (setting tmrWDecide) and the number of draws (setting DecisionCount) of
''' the Weighted tab's DECIDE run.
''' </summary>
Public Class frmWOption
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmWOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtInterval.Text = GetSetting("Jalveto", "JHStatusCount", "tmrWDecide", "1000")
        txtDecisionCount.Text = GetSetting("Jalveto", "JHStatusCount", "DecisionCount", "11")

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim intInterval As Integer, intDecisionCount As Integer

        ' frmMain reads both values back with CInt: a timer's interval and a count of draws.
        If Not Integer.TryParse(txtInterval.Text, intInterval) OrElse intInterval < 1 Then
            MsgBox("Interval must be a whole number of milliseconds, 1 or more!", MsgBoxStyle.Critical, "Error!")
            Textbox_HighlightText(txtInterval)
            Exit Sub
        End If

        If Not Integer.TryParse(txtDecisionCount.Text, intDecisionCount) OrElse intDecisionCount < 1 Then
            MsgBox("Number of decisions must be a whole number, 1 or more!", MsgBoxStyle.Critical, "Error!")
            Textbox_HighlightText(txtDecisionCount)
            Exit Sub
        End If

        SaveSetting("Jalveto", "JHStatusCount", "tmrWDecide", CStr(intInterval))
        SaveSetting("Jalveto", "JHStatusCount", "DecisionCount", CStr(intDecisionCount))
        Me.Close()

    End Sub

End Class
