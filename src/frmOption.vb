Option Explicit On

''' <summary>
''' Sets the tick interval of the Equally tab's DECIDE run (setting tmrDecide).
''' </summary>
Public Class frmOption
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtInterval.Text = GetSetting("Jalveto", "JHStatusCount", "tmrDecide", "1000")

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim intValue As Integer

        ' frmMain reads the value back with CInt into a timer's interval.
        If Not Integer.TryParse(txtInterval.Text, intValue) OrElse intValue < 1 Then
            MsgBox("Interval must be a whole number of milliseconds, 1 or more!", MsgBoxStyle.Critical, "Error!")
            Textbox_HighlightText(txtInterval)
            Exit Sub
        End If

        SaveSetting("Jalveto", "JHStatusCount", "tmrDecide", CStr(intValue))
        Me.Close()

    End Sub

End Class
