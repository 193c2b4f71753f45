Partial Class frmMain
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

    Friend WithEvents cmdNDecide As System.Windows.Forms.Button
    Friend WithEvents txtNDecide As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents txtNTo As System.Windows.Forms.TextBox
    Friend WithEvents lblWCount As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents txtNFrom As System.Windows.Forms.TextBox
    Friend WithEvents tmrDecide As System.Windows.Forms.Timer
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuLoad As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents tabEqually As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tabWeighted As System.Windows.Forms.TabPage
    Friend WithEvents txtOption As System.Windows.Forms.TextBox
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdDecide As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents lstOptions As System.Windows.Forms.ListBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents lstWOptions As System.Windows.Forms.ListBox
    Friend WithEvents tabNumber As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdWClearAll As System.Windows.Forms.Button
    Friend WithEvents cmdWClear As System.Windows.Forms.Button
    Friend WithEvents cmdNClear As System.Windows.Forms.Button
    Friend WithEvents cmdWSave As System.Windows.Forms.Button
    Friend WithEvents txtWPct As System.Windows.Forms.TextBox
    Friend WithEvents txtWCount As System.Windows.Forms.TextBox
    Friend WithEvents cmdWDecide As System.Windows.Forms.Button
    Friend WithEvents tmrWDecide As System.Windows.Forms.Timer
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents cmdDeleteAll As System.Windows.Forms.Button
    Friend WithEvents lblOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.tmrDecide = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuLoad = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.tabEqually = New System.Windows.Forms.TabPage
        Me.cmdDeleteAll = New System.Windows.Forms.Button
        Me.lblOptions = New System.Windows.Forms.LinkLabel
        Me.cmdTest = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.txtOption = New System.Windows.Forms.TextBox
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdDecide = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.lstOptions = New System.Windows.Forms.ListBox
        Me.tabWeighted = New System.Windows.Forms.TabPage
        Me.lblWOptions = New System.Windows.Forms.LinkLabel
        Me.cmdWDecide = New System.Windows.Forms.Button
        Me.cmdWClearAll = New System.Windows.Forms.Button
        Me.cmdWClear = New System.Windows.Forms.Button
        Me.cmdWSave = New System.Windows.Forms.Button
        Me.txtWCount = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtWPct = New System.Windows.Forms.TextBox
        Me.lstWOptions = New System.Windows.Forms.ListBox
        Me.tabNumber = New System.Windows.Forms.TabPage
        Me.cmdNClear = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNTo = New System.Windows.Forms.TextBox
        Me.txtNDecide = New System.Windows.Forms.TextBox
        Me.cmdNDecide = New System.Windows.Forms.Button
        Me.lblFrom = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNFrom = New System.Windows.Forms.TextBox
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.tmrWDecide = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCount = New System.Windows.Forms.Label
        Me.lblWCount = New System.Windows.Forms.Label
        Me.TabControl.SuspendLayout()
        Me.tabEqually.SuspendLayout()
        Me.tabWeighted.SuspendLayout()
        Me.tabNumber.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrDecide
        '
        Me.tmrDecide.Interval = 1000
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLoad, Me.mnuSave})
        Me.mnuFile.Text = "File"
        '
        'mnuLoad
        '
        Me.mnuLoad.Index = 0
        Me.mnuLoad.Text = "Load Options"
        '
        'mnuSave
        '
        Me.mnuSave.Index = 1
        Me.mnuSave.Text = "Save Opions"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 1
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout})
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 0
        Me.mnuAbout.Text = "About JaPicker"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.CheckFileExists = False
        Me.OpenFileDialog.DefaultExt = "pik"
        Me.OpenFileDialog.Filter = "JaPicker files|*.pik"
        '
        'TabControl
        '
        Me.TabControl.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabEqually, Me.tabWeighted, Me.tabNumber})
        Me.TabControl.Location = New System.Drawing.Point(8, 8)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(400, 344)
        Me.TabControl.TabIndex = 8
        '
        'tabEqually
        '
        Me.tabEqually.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCount, Me.cmdDeleteAll, Me.lblOptions, Me.cmdTest, Me.cmdClear, Me.txtOption, Me.cmdDelete, Me.cmdDecide, Me.cmdAdd, Me.lstOptions})
        Me.tabEqually.Location = New System.Drawing.Point(4, 22)
        Me.tabEqually.Name = "tabEqually"
        Me.tabEqually.Size = New System.Drawing.Size(392, 318)
        Me.tabEqually.TabIndex = 0
        Me.tabEqually.Text = "Equally"
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDeleteAll.Location = New System.Drawing.Point(208, 248)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.TabIndex = 15
        Me.cmdDeleteAll.Text = "Delete All"
        '
        'lblOptions
        '
        Me.lblOptions.Location = New System.Drawing.Point(320, 288)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(64, 23)
        Me.lblOptions.TabIndex = 14
        Me.lblOptions.TabStop = True
        Me.lblOptions.Text = "Options"
        Me.lblOptions.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(8, 232)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(48, 23)
        Me.cmdTest.TabIndex = 13
        Me.cmdTest.Text = "TEST"
        Me.cmdTest.Visible = False
        '
        'cmdClear
        '
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClear.Location = New System.Drawing.Point(304, 248)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.TabIndex = 12
        Me.cmdClear.Text = "Clear"
        '
        'txtOption
        '
        Me.txtOption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOption.Location = New System.Drawing.Point(16, 208)
        Me.txtOption.Name = "txtOption"
        Me.txtOption.Size = New System.Drawing.Size(368, 20)
        Me.txtOption.TabIndex = 11
        Me.txtOption.Text = ""
        '
        'cmdDelete
        '
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete.Location = New System.Drawing.Point(120, 248)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.TabIndex = 10
        Me.cmdDelete.Text = "Delete"
        '
        'cmdDecide
        '
        Me.cmdDecide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDecide.Location = New System.Drawing.Point(112, 288)
        Me.cmdDecide.Name = "cmdDecide"
        Me.cmdDecide.Size = New System.Drawing.Size(168, 23)
        Me.cmdDecide.TabIndex = 9
        Me.cmdDecide.Text = "DECIDE"
        '
        'cmdAdd
        '
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Location = New System.Drawing.Point(24, 248)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.TabIndex = 8
        Me.cmdAdd.Text = "Add"
        '
        'lstOptions
        '
        Me.lstOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstOptions.Location = New System.Drawing.Point(16, 24)
        Me.lstOptions.Name = "lstOptions"
        Me.lstOptions.Size = New System.Drawing.Size(368, 171)
        Me.lstOptions.Sorted = True
        Me.lstOptions.TabIndex = 7
        '
        'tabWeighted
        '
        Me.tabWeighted.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblWCount, Me.lblWOptions, Me.cmdWDecide, Me.cmdWClearAll, Me.cmdWClear, Me.cmdWSave, Me.txtWCount, Me.Label2, Me.Label1, Me.txtWPct, Me.lstWOptions})
        Me.tabWeighted.Location = New System.Drawing.Point(4, 22)
        Me.tabWeighted.Name = "tabWeighted"
        Me.tabWeighted.Size = New System.Drawing.Size(392, 318)
        Me.tabWeighted.TabIndex = 1
        Me.tabWeighted.Text = "Weighted"
        '
        'lblWOptions
        '
        Me.lblWOptions.Location = New System.Drawing.Point(320, 295)
        Me.lblWOptions.Name = "lblWOptions"
        Me.lblWOptions.Size = New System.Drawing.Size(64, 16)
        Me.lblWOptions.TabIndex = 21
        Me.lblWOptions.TabStop = True
        Me.lblWOptions.Text = "Options"
        Me.lblWOptions.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'cmdWDecide
        '
        Me.cmdWDecide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWDecide.Location = New System.Drawing.Point(64, 280)
        Me.cmdWDecide.Name = "cmdWDecide"
        Me.cmdWDecide.Size = New System.Drawing.Size(168, 23)
        Me.cmdWDecide.TabIndex = 20
        Me.cmdWDecide.Text = "DECIDE"
        '
        'cmdWClearAll
        '
        Me.cmdWClearAll.Enabled = False
        Me.cmdWClearAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWClearAll.Location = New System.Drawing.Point(280, 272)
        Me.cmdWClearAll.Name = "cmdWClearAll"
        Me.cmdWClearAll.Size = New System.Drawing.Size(80, 23)
        Me.cmdWClearAll.TabIndex = 19
        Me.cmdWClearAll.Text = "Clear All"
        '
        'cmdWClear
        '
        Me.cmdWClear.Enabled = False
        Me.cmdWClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWClear.Location = New System.Drawing.Point(280, 240)
        Me.cmdWClear.Name = "cmdWClear"
        Me.cmdWClear.TabIndex = 18
        Me.cmdWClear.Text = "Clear"
        '
        'cmdWSave
        '
        Me.cmdWSave.Enabled = False
        Me.cmdWSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWSave.Location = New System.Drawing.Point(280, 208)
        Me.cmdWSave.Name = "cmdWSave"
        Me.cmdWSave.TabIndex = 17
        Me.cmdWSave.Text = "Save"
        '
        'txtWCount
        '
        Me.txtWCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWCount.Location = New System.Drawing.Point(160, 240)
        Me.txtWCount.Name = "txtWCount"
        Me.txtWCount.Size = New System.Drawing.Size(64, 20)
        Me.txtWCount.TabIndex = 16
        Me.txtWCount.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 23)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Individuals/Count"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Percentage/Probability"
        '
        'txtWPct
        '
        Me.txtWPct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWPct.Location = New System.Drawing.Point(160, 216)
        Me.txtWPct.Name = "txtWPct"
        Me.txtWPct.Size = New System.Drawing.Size(64, 20)
        Me.txtWPct.TabIndex = 13
        Me.txtWPct.Text = ""
        '
        'lstWOptions
        '
        Me.lstWOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstWOptions.Location = New System.Drawing.Point(16, 24)
        Me.lstWOptions.Name = "lstWOptions"
        Me.lstWOptions.Size = New System.Drawing.Size(368, 171)
        Me.lstWOptions.Sorted = True
        Me.lstWOptions.TabIndex = 8
        '
        'tabNumber
        '
        Me.tabNumber.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdNClear, Me.GroupBox1, Me.Label4, Me.txtNTo, Me.txtNDecide, Me.cmdNDecide, Me.lblFrom, Me.Label3, Me.txtNFrom})
        Me.tabNumber.Location = New System.Drawing.Point(4, 22)
        Me.tabNumber.Name = "tabNumber"
        Me.tabNumber.Size = New System.Drawing.Size(392, 318)
        Me.tabNumber.TabIndex = 2
        Me.tabNumber.Text = "Number"
        '
        'cmdNClear
        '
        Me.cmdNClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNClear.Location = New System.Drawing.Point(304, 288)
        Me.cmdNClear.Name = "cmdNClear"
        Me.cmdNClear.TabIndex = 26
        Me.cmdNClear.Text = "Clear"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 8)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "TO"
        '
        'txtNTo
        '
        Me.txtNTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNTo.Location = New System.Drawing.Point(84, 128)
        Me.txtNTo.MaxLength = 9
        Me.txtNTo.Name = "txtNTo"
        Me.txtNTo.Size = New System.Drawing.Size(296, 62)
        Me.txtNTo.TabIndex = 23
        Me.txtNTo.Text = ""
        Me.txtNTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNDecide
        '
        Me.txtNDecide.BackColor = System.Drawing.Color.Black
        Me.txtNDecide.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNDecide.Enabled = False
        Me.txtNDecide.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNDecide.ForeColor = System.Drawing.Color.White
        Me.txtNDecide.Location = New System.Drawing.Point(48, 216)
        Me.txtNDecide.Name = "txtNDecide"
        Me.txtNDecide.ReadOnly = True
        Me.txtNDecide.Size = New System.Drawing.Size(296, 62)
        Me.txtNDecide.TabIndex = 22
        Me.txtNDecide.Text = ""
        Me.txtNDecide.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdNDecide
        '
        Me.cmdNDecide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNDecide.Location = New System.Drawing.Point(112, 288)
        Me.cmdNDecide.Name = "cmdNDecide"
        Me.cmdNDecide.Size = New System.Drawing.Size(168, 23)
        Me.cmdNDecide.TabIndex = 21
        Me.cmdNDecide.Text = "DECIDE"
        '
        'lblFrom
        '
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(12, 64)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(64, 23)
        Me.lblFrom.TabIndex = 16
        Me.lblFrom.Text = "FROM"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(44, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 23)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "JaPicker will randomly pick a number"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtNFrom
        '
        Me.txtNFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNFrom.Location = New System.Drawing.Point(84, 48)
        Me.txtNFrom.MaxLength = 9
        Me.txtNFrom.Name = "txtNFrom"
        Me.txtNFrom.Size = New System.Drawing.Size(296, 62)
        Me.txtNFrom.TabIndex = 12
        Me.txtNFrom.Text = ""
        Me.txtNFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(176, 8)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(232, 16)
        Me.ProgressBar.TabIndex = 9
        Me.ProgressBar.Visible = False
        '
        'tmrWDecide
        '
        Me.tmrWDecide.Interval = 1000
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "pik"
        Me.SaveFileDialog.Filter = "JaPicker files|*.pik"
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(312, 8)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(72, 16)
        Me.lblCount.TabIndex = 16
        Me.lblCount.Text = "0 options"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWCount
        '
        Me.lblWCount.Location = New System.Drawing.Point(312, 8)
        Me.lblWCount.Name = "lblWCount"
        Me.lblWCount.Size = New System.Drawing.Size(72, 16)
        Me.lblWCount.TabIndex = 22
        Me.lblWCount.Text = "0 options"
        Me.lblWCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 361)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProgressBar, Me.TabControl})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Jalveto's JaPicker"
        Me.TabControl.ResumeLayout(False)
        Me.tabEqually.ResumeLayout(False)
        Me.tabWeighted.ResumeLayout(False)
        Me.tabNumber.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
