Option Explicit On

Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick

        ' Main waits on this dialog, so closing it lets the main window open.
        tmrSplash.Enabled = False
        Me.Close()

    End Sub

End Class
