<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdContinue As System.Windows.Forms.Button
	Public WithEvents cmdSaveData As System.Windows.Forms.Button
	Public WithEvents cmdClearData As System.Windows.Forms.Button
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents cmdSwitchXY As System.Windows.Forms.Button
	Public WithEvents cmdAddPoint As System.Windows.Forms.Button
	Public WithEvents cmdEnterData As System.Windows.Forms.Button
	Public CMDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CMDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents VSAwk1 As AxC1AwkLib.AxC1Awk
	Public WithEvents lblErrorMode As System.Windows.Forms.Label
	Public WithEvents mnuWindowHome As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowSpreadsheet As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowPGPlot As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowFit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DirectDataEntry As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Options As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpOnHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmData))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.cmdContinue = New System.Windows.Forms.Button
Me.cmdSaveData = New System.Windows.Forms.Button
Me.cmdClearData = New System.Windows.Forms.Button
Me.cmdEdit = New System.Windows.Forms.Button
Me.cmdSwitchXY = New System.Windows.Forms.Button
Me.cmdAddPoint = New System.Windows.Forms.Button
Me.cmdEnterData = New System.Windows.Forms.Button
Me.CMDialog1Open = New System.Windows.Forms.OpenFileDialog
Me.CMDialog1Save = New System.Windows.Forms.SaveFileDialog
Me.VSAwk1 = New AxC1AwkLib.AxC1Awk
Me.lblErrorMode = New System.Windows.Forms.Label
Me.MainMenu1 = New System.Windows.Forms.MenuStrip
Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
Me.mnuWindowHome = New System.Windows.Forms.ToolStripMenuItem
Me.mnuWindowSpreadsheet = New System.Windows.Forms.ToolStripMenuItem
Me.mnuWindowPGPlot = New System.Windows.Forms.ToolStripMenuItem
Me.mnuWindowFit = New System.Windows.Forms.ToolStripMenuItem
Me.Options = New System.Windows.Forms.ToolStripMenuItem
Me.DirectDataEntry = New System.Windows.Forms.ToolStripMenuItem
Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
Me.mnuHelpOnHelp = New System.Windows.Forms.ToolStripMenuItem
Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
Me.lblXErr = New System.Windows.Forms.Label
Me.lblX = New System.Windows.Forms.Label
Me.lblY = New System.Windows.Forms.Label
Me.lblYErr = New System.Windows.Forms.Label
Me.grdData = New SpreadsheetGear.Windows.Forms.WorkbookView
Me.txtInfo = New System.Windows.Forms.TextBox
Me.cmdTest = New System.Windows.Forms.Button
CType(Me.VSAwk1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.MainMenu1.SuspendLayout()
Me.SuspendLayout()
'
'cmdContinue
'
Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdContinue.Location = New System.Drawing.Point(12, 331)
Me.cmdContinue.Name = "cmdContinue"
Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdContinue.Size = New System.Drawing.Size(89, 38)
Me.cmdContinue.TabIndex = 6
Me.cmdContinue.Text = "Continue (&Home)"
Me.cmdContinue.UseVisualStyleBackColor = False
'
'cmdSaveData
'
Me.cmdSaveData.BackColor = System.Drawing.Color.Red
Me.cmdSaveData.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdSaveData.Enabled = False
Me.cmdSaveData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdSaveData.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdSaveData.Location = New System.Drawing.Point(12, 283)
Me.cmdSaveData.Name = "cmdSaveData"
Me.cmdSaveData.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdSaveData.Size = New System.Drawing.Size(89, 42)
Me.cmdSaveData.TabIndex = 5
Me.cmdSaveData.Text = "Save Data to &File"
Me.cmdSaveData.UseVisualStyleBackColor = False
'
'cmdClearData
'
Me.cmdClearData.BackColor = System.Drawing.SystemColors.Control
Me.cmdClearData.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClearData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClearData.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClearData.Location = New System.Drawing.Point(12, 232)
Me.cmdClearData.Name = "cmdClearData"
Me.cmdClearData.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClearData.Size = New System.Drawing.Size(89, 42)
Me.cmdClearData.TabIndex = 4
Me.cmdClearData.Text = "&Clear Data in Program"
Me.cmdClearData.UseVisualStyleBackColor = False
'
'cmdEdit
'
Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdEdit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdEdit.Location = New System.Drawing.Point(12, 86)
Me.cmdEdit.Name = "cmdEdit"
Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdEdit.Size = New System.Drawing.Size(89, 42)
Me.cmdEdit.TabIndex = 1
Me.cmdEdit.Text = "Edit/Delete Data &Point"
Me.cmdEdit.UseVisualStyleBackColor = False
'
'cmdSwitchXY
'
Me.cmdSwitchXY.BackColor = System.Drawing.SystemColors.Control
Me.cmdSwitchXY.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdSwitchXY.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdSwitchXY.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdSwitchXY.Location = New System.Drawing.Point(12, 187)
Me.cmdSwitchXY.Name = "cmdSwitchXY"
Me.cmdSwitchXY.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdSwitchXY.Size = New System.Drawing.Size(89, 33)
Me.cmdSwitchXY.TabIndex = 3
Me.cmdSwitchXY.Text = "&Switch X  && Y"
Me.cmdSwitchXY.UseVisualStyleBackColor = False
'
'cmdAddPoint
'
Me.cmdAddPoint.BackColor = System.Drawing.SystemColors.Control
Me.cmdAddPoint.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdAddPoint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdAddPoint.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdAddPoint.Location = New System.Drawing.Point(12, 139)
Me.cmdAddPoint.Name = "cmdAddPoint"
Me.cmdAddPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdAddPoint.Size = New System.Drawing.Size(89, 33)
Me.cmdAddPoint.TabIndex = 2
Me.cmdAddPoint.Text = "&Add Point"
Me.cmdAddPoint.UseVisualStyleBackColor = False
'
'cmdEnterData
'
Me.cmdEnterData.BackColor = System.Drawing.SystemColors.Control
Me.cmdEnterData.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdEnterData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdEnterData.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdEnterData.Location = New System.Drawing.Point(12, 43)
Me.cmdEnterData.Name = "cmdEnterData"
Me.cmdEnterData.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdEnterData.Size = New System.Drawing.Size(89, 33)
Me.cmdEnterData.TabIndex = 0
Me.cmdEnterData.Text = "&Enter Data"
Me.cmdEnterData.UseVisualStyleBackColor = False
'
'VSAwk1
'
Me.VSAwk1.Enabled = True
Me.VSAwk1.Location = New System.Drawing.Point(12, 409)
Me.VSAwk1.Name = "VSAwk1"
Me.VSAwk1.OcxState = CType(resources.GetObject("VSAwk1.OcxState"), System.Windows.Forms.AxHost.State)
Me.VSAwk1.Size = New System.Drawing.Size(26, 26)
Me.VSAwk1.TabIndex = 9
'
'lblErrorMode
'
Me.lblErrorMode.AutoSize = True
Me.lblErrorMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
Me.lblErrorMode.Cursor = System.Windows.Forms.Cursors.Default
Me.lblErrorMode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblErrorMode.ForeColor = System.Drawing.SystemColors.WindowText
Me.lblErrorMode.Location = New System.Drawing.Point(4, 379)
Me.lblErrorMode.Name = "lblErrorMode"
Me.lblErrorMode.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblErrorMode.Size = New System.Drawing.Size(69, 14)
Me.lblErrorMode.TabIndex = 7
Me.lblErrorMode.Text = "Error Mode"
'
'MainMenu1
'
Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindow, Me.Options, Me.mnuHelp})
Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
Me.MainMenu1.Name = "MainMenu1"
Me.MainMenu1.Size = New System.Drawing.Size(508, 24)
Me.MainMenu1.TabIndex = 10
'
'mnuWindow
'
Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowHome, Me.mnuWindowSpreadsheet, Me.mnuWindowPGPlot, Me.mnuWindowFit})
Me.mnuWindow.Name = "mnuWindow"
Me.mnuWindow.Size = New System.Drawing.Size(57, 20)
Me.mnuWindow.Text = "&Window"
'
'mnuWindowHome
'
Me.mnuWindowHome.Name = "mnuWindowHome"
Me.mnuWindowHome.Size = New System.Drawing.Size(148, 22)
Me.mnuWindowHome.Text = "&Home Screen"
'
'mnuWindowSpreadsheet
'
Me.mnuWindowSpreadsheet.Name = "mnuWindowSpreadsheet"
Me.mnuWindowSpreadsheet.Size = New System.Drawing.Size(148, 22)
Me.mnuWindowSpreadsheet.Text = "&Spreadsheet"
'
'mnuWindowPGPlot
'
Me.mnuWindowPGPlot.Name = "mnuWindowPGPlot"
Me.mnuWindowPGPlot.Size = New System.Drawing.Size(148, 22)
Me.mnuWindowPGPlot.Text = "&PGPlot Graph"
'
'mnuWindowFit
'
Me.mnuWindowFit.Name = "mnuWindowFit"
Me.mnuWindowFit.Size = New System.Drawing.Size(148, 22)
Me.mnuWindowFit.Text = "Fit Screen"
'
'Options
'
Me.Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DirectDataEntry})
Me.Options.Name = "Options"
Me.Options.Size = New System.Drawing.Size(56, 20)
Me.Options.Text = "&Options"
'
'DirectDataEntry
'
Me.DirectDataEntry.Name = "DirectDataEntry"
Me.DirectDataEntry.Size = New System.Drawing.Size(206, 22)
Me.DirectDataEntry.Text = "&Direct Spreadsheet Entry"
'
'mnuHelp
'
Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpOnHelp, Me.mnuHelpAbout})
Me.mnuHelp.Name = "mnuHelp"
Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
Me.mnuHelp.Text = "&Help"
'
'mnuHelpContents
'
Me.mnuHelpContents.Name = "mnuHelpContents"
Me.mnuHelpContents.Size = New System.Drawing.Size(163, 22)
Me.mnuHelpContents.Text = "&Contents"
'
'mnuHelpOnHelp
'
Me.mnuHelpOnHelp.Name = "mnuHelpOnHelp"
Me.mnuHelpOnHelp.Size = New System.Drawing.Size(163, 22)
Me.mnuHelpOnHelp.Text = "&How to use Help"
'
'mnuHelpAbout
'
Me.mnuHelpAbout.Name = "mnuHelpAbout"
Me.mnuHelpAbout.Size = New System.Drawing.Size(163, 22)
Me.mnuHelpAbout.Text = "&About"
'
'lblXErr
'
Me.lblXErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lblXErr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblXErr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.lblXErr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblXErr.Location = New System.Drawing.Point(280, 2)
Me.lblXErr.Name = "lblXErr"
Me.lblXErr.Size = New System.Drawing.Size(94, 21)
Me.lblXErr.TabIndex = 15
Me.lblXErr.Text = "X Error"
Me.lblXErr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblX
'
Me.lblX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lblX.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.lblX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
Me.lblX.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblX.Location = New System.Drawing.Point(153, 25)
Me.lblX.Name = "lblX"
Me.lblX.Size = New System.Drawing.Size(110, 20)
Me.lblX.TabIndex = 16
Me.lblX.Text = "X"
Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblY
'
Me.lblY.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lblY.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.lblY.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblY.Location = New System.Drawing.Point(265, 25)
Me.lblY.Name = "lblY"
Me.lblY.Size = New System.Drawing.Size(110, 20)
Me.lblY.TabIndex = 17
Me.lblY.Text = "Y"
Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblYErr
'
Me.lblYErr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lblYErr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblYErr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.lblYErr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblYErr.Location = New System.Drawing.Point(378, 25)
Me.lblYErr.Name = "lblYErr"
Me.lblYErr.Size = New System.Drawing.Size(110, 20)
Me.lblYErr.TabIndex = 18
Me.lblYErr.Text = "Y Error"
Me.lblYErr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'grdData
'
Me.grdData.AllowChartExplorer = False
Me.grdData.AllowEditCommands = False
Me.grdData.AllowShapeExplorer = False
Me.grdData.AllowWorkbookDesigner = False
Me.grdData.AllowWorkbookExplorer = False
Me.grdData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.grdData.Location = New System.Drawing.Point(122, 25)
Me.grdData.Name = "grdData"
Me.grdData.Size = New System.Drawing.Size(386, 546)
Me.grdData.TabIndex = 11
Me.grdData.WorkbookSetState = resources.GetString("grdData.WorkbookSetState")
'
'txtInfo
'
Me.txtInfo.AcceptsReturn = True
Me.txtInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
Me.txtInfo.HideSelection = False
Me.txtInfo.Location = New System.Drawing.Point(45, 403)
Me.txtInfo.MaxLength = 0
Me.txtInfo.Multiline = True
Me.txtInfo.Name = "txtInfo"
Me.txtInfo.ReadOnly = True
Me.txtInfo.Size = New System.Drawing.Size(41, 20)
Me.txtInfo.TabIndex = 19
Me.txtInfo.Text = "Info"
Me.txtInfo.Visible = False
'
'cmdTest
'
Me.cmdTest.Location = New System.Drawing.Point(52, 444)
Me.cmdTest.Name = "cmdTest"
Me.cmdTest.Size = New System.Drawing.Size(49, 22)
Me.cmdTest.TabIndex = 20
Me.cmdTest.Text = "Test"
Me.cmdTest.UseVisualStyleBackColor = True
Me.cmdTest.Visible = False
'
'frmData
'
Me.AcceptButton = Me.cmdEnterData
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Window
Me.ClientSize = New System.Drawing.Size(508, 570)
Me.ControlBox = False
Me.Controls.Add(Me.cmdTest)
Me.Controls.Add(Me.txtInfo)
Me.Controls.Add(Me.lblYErr)
Me.Controls.Add(Me.lblY)
Me.Controls.Add(Me.lblX)
Me.Controls.Add(Me.lblXErr)
Me.Controls.Add(Me.cmdContinue)
Me.Controls.Add(Me.cmdSaveData)
Me.Controls.Add(Me.cmdClearData)
Me.Controls.Add(Me.cmdEdit)
Me.Controls.Add(Me.cmdSwitchXY)
Me.Controls.Add(Me.cmdAddPoint)
Me.Controls.Add(Me.cmdEnterData)
Me.Controls.Add(Me.VSAwk1)
Me.Controls.Add(Me.lblErrorMode)
Me.Controls.Add(Me.MainMenu1)
Me.Controls.Add(Me.grdData)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ForeColor = System.Drawing.SystemColors.WindowText
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(80, 53)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmData"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Linfit -- Data Screen"
CType(Me.VSAwk1, System.ComponentModel.ISupportInitialize).EndInit()
Me.MainMenu1.ResumeLayout(False)
Me.MainMenu1.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
	Friend WithEvents lblXErr As System.Windows.Forms.Label
	Friend WithEvents lblX As System.Windows.Forms.Label
	Friend WithEvents lblY As System.Windows.Forms.Label
	Friend WithEvents lblYErr As System.Windows.Forms.Label
	Friend WithEvents grdData As SpreadsheetGear.Windows.Forms.WorkbookView
	Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents cmdTest As System.Windows.Forms.Button
#End Region 
End Class
