Partial Class frmWOption
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents lblDecisionCount As System.Windows.Forms.Label
    Friend WithEvents txtDecisionCount As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblInterval = New System.Windows.Forms.Label
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.lblDecisionCount = New System.Windows.Forms.Label
        Me.txtDecisionCount = New System.Windows.Forms.TextBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblInterval
        '
        Me.lblInterval.Location = New System.Drawing.Point(16, 18)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(176, 23)
        Me.lblInterval.TabIndex = 0
        Me.lblInterval.Text = "Milliseconds between draws"
        '
        'txtInterval
        '
        Me.txtInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterval.Location = New System.Drawing.Point(200, 16)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(64, 20)
        Me.txtInterval.TabIndex = 1
        Me.txtInterval.Text = ""
        '
        'lblDecisionCount
        '
        Me.lblDecisionCount.Location = New System.Drawing.Point(16, 50)
        Me.lblDecisionCount.Name = "lblDecisionCount"
        Me.lblDecisionCount.Size = New System.Drawing.Size(176, 23)
        Me.lblDecisionCount.TabIndex = 2
        Me.lblDecisionCount.Text = "Number of draws"
        '
        'txtDecisionCount
        '
        Me.txtDecisionCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDecisionCount.Location = New System.Drawing.Point(200, 48)
        Me.txtDecisionCount.Name = "txtDecisionCount"
        Me.txtDecisionCount.Size = New System.Drawing.Size(64, 20)
        Me.txtDecisionCount.TabIndex = 3
        Me.txtDecisionCount.Text = ""
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Location = New System.Drawing.Point(189, 88)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "Save"
        '
        'frmWOption
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(280, 128)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdSave, Me.txtDecisionCount, Me.lblDecisionCount, Me.txtInterval, Me.lblInterval})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Weighted Options"
        Me.ResumeLayout(False)

    End Sub

End Class
