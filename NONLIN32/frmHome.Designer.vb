<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHome
#Region "Windows Form Designer generated code "
	'You can modify the procedures in this area with the Windows Form Designer.
	'Do not modify the contents with the code editor.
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
	Public WithEvents cmdPGPlot As System.Windows.Forms.Button
	Public WithEvents cmdXMode As System.Windows.Forms.Button
	Public WithEvents cmdFit As System.Windows.Forms.Button
	Public WithEvents cmdFctn As System.Windows.Forms.Button
	Public WithEvents cmdSaveData As System.Windows.Forms.Button
	Public WithEvents cmdEnterData As System.Windows.Forms.Button
	Public WithEvents cmdSpread As System.Windows.Forms.Button
	Public WithEvents picFitFunc As System.Windows.Forms.PictureBox
	Public WithEvents cmdMode As System.Windows.Forms.Button
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Public WithEvents txtExp As System.Windows.Forms.TextBox
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public CMDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents lblXErrorMode As System.Windows.Forms.Label
	Public WithEvents lblHelpMessage As System.Windows.Forms.Label
	Public WithEvents lblSaveData As System.Windows.Forms.Label
	Public WithEvents lblDataInProgram As System.Windows.Forms.Label
	Public WithEvents lblErrorMode As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Name_Renamed As System.Windows.Forms.Label
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuStandard As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAdvanced As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuStyle As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuYFit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuXYFit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuErrorType As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelponHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdFit = New System.Windows.Forms.Button
        Me.cmdPGPlot = New System.Windows.Forms.Button
        Me.cmdXMode = New System.Windows.Forms.Button
        Me.cmdFctn = New System.Windows.Forms.Button
        Me.cmdSaveData = New System.Windows.Forms.Button
        Me.cmdEnterData = New System.Windows.Forms.Button
        Me.cmdSpread = New System.Windows.Forms.Button
        Me.picFitFunc = New System.Windows.Forms.PictureBox
        Me.cmdMode = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.txtExp = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.CMDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.lblXErrorMode = New System.Windows.Forms.Label
        Me.lblHelpMessage = New System.Windows.Forms.Label
        Me.lblSaveData = New System.Windows.Forms.Label
        Me.lblDataInProgram = New System.Windows.Forms.Label
        Me.lblErrorMode = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Name_Renamed = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStyle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStandard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAdvanced = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuErrorType = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuYFit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuXYFit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelponHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.picFitFunc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdFit
        '
        Me.cmdFit.BackColor = System.Drawing.Color.Red
        Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFit.Enabled = False
        Me.cmdFit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFit.Location = New System.Drawing.Point(255, 224)
        Me.cmdFit.Name = "cmdFit"
        Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFit.Size = New System.Drawing.Size(91, 29)
        Me.cmdFit.TabIndex = 9
        Me.cmdFit.Text = "Fi&t"
        Me.ToolTip1.SetToolTip(Me.cmdFit, "Fits using only Y errors")
        Me.cmdFit.UseVisualStyleBackColor = False
        '
        'cmdPGPlot
        '
        Me.cmdPGPlot.BackColor = System.Drawing.Color.Red
        Me.cmdPGPlot.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPGPlot.Enabled = False
        Me.cmdPGPlot.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPGPlot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPGPlot.Location = New System.Drawing.Point(253, 188)
        Me.cmdPGPlot.Name = "cmdPGPlot"
        Me.cmdPGPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPGPlot.Size = New System.Drawing.Size(93, 29)
        Me.cmdPGPlot.TabIndex = 8
        Me.cmdPGPlot.Text = "&PGPlot Graph "
        Me.cmdPGPlot.UseVisualStyleBackColor = False
        '
        'cmdXMode
        '
        Me.cmdXMode.BackColor = System.Drawing.SystemColors.Control
        Me.cmdXMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdXMode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdXMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdXMode.Location = New System.Drawing.Point(16, 104)
        Me.cmdXMode.Name = "cmdXMode"
        Me.cmdXMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdXMode.Size = New System.Drawing.Size(85, 29)
        Me.cmdXMode.TabIndex = 2
        Me.cmdXMode.Text = "&X Error Type"
        Me.cmdXMode.UseVisualStyleBackColor = False
        '
        'cmdFctn
        '
        Me.cmdFctn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFctn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFctn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFctn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFctn.Location = New System.Drawing.Point(16, 277)
        Me.cmdFctn.Name = "cmdFctn"
        Me.cmdFctn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFctn.Size = New System.Drawing.Size(85, 36)
        Me.cmdFctn.TabIndex = 6
        Me.cmdFctn.Text = "Fitting F&unction"
        Me.cmdFctn.UseVisualStyleBackColor = False
        '
        'cmdSaveData
        '
        Me.cmdSaveData.BackColor = System.Drawing.Color.Red
        Me.cmdSaveData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveData.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveData.Location = New System.Drawing.Point(16, 224)
        Me.cmdSaveData.Name = "cmdSaveData"
        Me.cmdSaveData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveData.Size = New System.Drawing.Size(85, 39)
        Me.cmdSaveData.TabIndex = 5
        Me.cmdSaveData.Text = "S&ave Data to File"
        Me.cmdSaveData.UseVisualStyleBackColor = False
        '
        'cmdEnterData
        '
        Me.cmdEnterData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnterData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnterData.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnterData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnterData.Location = New System.Drawing.Point(16, 184)
        Me.cmdEnterData.Name = "cmdEnterData"
        Me.cmdEnterData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnterData.Size = New System.Drawing.Size(85, 29)
        Me.cmdEnterData.TabIndex = 4
        Me.cmdEnterData.Text = "&Data"
        Me.cmdEnterData.UseVisualStyleBackColor = False
        '
        'cmdSpread
        '
        Me.cmdSpread.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpread.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpread.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpread.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpread.Location = New System.Drawing.Point(255, 144)
        Me.cmdSpread.Name = "cmdSpread"
        Me.cmdSpread.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpread.Size = New System.Drawing.Size(88, 29)
        Me.cmdSpread.TabIndex = 7
        Me.cmdSpread.Text = "&Spreadsheet"
        Me.cmdSpread.UseVisualStyleBackColor = False
        '
        'picFitFunc
        '
        Me.picFitFunc.BackColor = System.Drawing.Color.Yellow
        Me.picFitFunc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFitFunc.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFitFunc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picFitFunc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picFitFunc.Location = New System.Drawing.Point(112, 264)
        Me.picFitFunc.Name = "picFitFunc"
        Me.picFitFunc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFitFunc.Size = New System.Drawing.Size(120, 49)
        Me.picFitFunc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFitFunc.TabIndex = 15
        Me.picFitFunc.TabStop = False
        '
        'cmdMode
        '
        Me.cmdMode.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMode.Location = New System.Drawing.Point(16, 144)
        Me.cmdMode.Name = "cmdMode"
        Me.cmdMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMode.Size = New System.Drawing.Size(85, 29)
        Me.cmdMode.TabIndex = 3
        Me.cmdMode.Text = "&Y Error Type"
        Me.cmdMode.UseVisualStyleBackColor = False
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(304, 304)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(81, 33)
        Me.cmdQuit.TabIndex = 10
        Me.cmdQuit.Text = "&Quit"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'txtExp
        '
        Me.txtExp.AcceptsReturn = True
        Me.txtExp.BackColor = System.Drawing.SystemColors.Window
        Me.txtExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExp.Location = New System.Drawing.Point(104, 64)
        Me.txtExp.MaxLength = 0
        Me.txtExp.Multiline = True
        Me.txtExp.Name = "txtExp"
        Me.txtExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExp.Size = New System.Drawing.Size(281, 25)
        Me.txtExp.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(80, 32)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(305, 21)
        Me.txtName.TabIndex = 0
        '
        'lblXErrorMode
        '
        Me.lblXErrorMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblXErrorMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXErrorMode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXErrorMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXErrorMode.Location = New System.Drawing.Point(112, 104)
        Me.lblXErrorMode.Name = "lblXErrorMode"
        Me.lblXErrorMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXErrorMode.Size = New System.Drawing.Size(97, 29)
        Me.lblXErrorMode.TabIndex = 18
        Me.lblXErrorMode.Text = "X Error Type not set"
        '
        'lblHelpMessage
        '
        Me.lblHelpMessage.BackColor = System.Drawing.Color.White
        Me.lblHelpMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHelpMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpMessage.ForeColor = System.Drawing.Color.Blue
        Me.lblHelpMessage.Location = New System.Drawing.Point(56, 328)
        Me.lblHelpMessage.Name = "lblHelpMessage"
        Me.lblHelpMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHelpMessage.Size = New System.Drawing.Size(178, 18)
        Me.lblHelpMessage.TabIndex = 17
        Me.lblHelpMessage.Text = "Press F1 at any time for Help"
        Me.lblHelpMessage.Visible = False
        '
        'lblSaveData
        '
        Me.lblSaveData.AutoSize = True
        Me.lblSaveData.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSaveData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveData.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSaveData.Location = New System.Drawing.Point(112, 222)
        Me.lblSaveData.Name = "lblSaveData"
        Me.lblSaveData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveData.Size = New System.Drawing.Size(111, 14)
        Me.lblSaveData.TabIndex = 16
        Me.lblSaveData.Text = "No data in program"
        '
        'lblDataInProgram
        '
        Me.lblDataInProgram.AutoSize = True
        Me.lblDataInProgram.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDataInProgram.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataInProgram.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataInProgram.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDataInProgram.Location = New System.Drawing.Point(112, 184)
        Me.lblDataInProgram.Name = "lblDataInProgram"
        Me.lblDataInProgram.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataInProgram.Size = New System.Drawing.Size(111, 14)
        Me.lblDataInProgram.TabIndex = 14
        Me.lblDataInProgram.Text = "No data in program"
        '
        'lblErrorMode
        '
        Me.lblErrorMode.AutoSize = True
        Me.lblErrorMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblErrorMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblErrorMode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblErrorMode.Location = New System.Drawing.Point(112, 143)
        Me.lblErrorMode.Name = "lblErrorMode"
        Me.lblErrorMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblErrorMode.Size = New System.Drawing.Size(117, 14)
        Me.lblErrorMode.TabIndex = 13
        Me.lblErrorMode.Text = "Y Error Type not set"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(24, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Experiment:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Name_Renamed
        '
        Me.Name_Renamed.BackColor = System.Drawing.SystemColors.Window
        Me.Name_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name_Renamed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name_Renamed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Name_Renamed.Location = New System.Drawing.Point(16, 32)
        Me.Name_Renamed.Name = "Name_Renamed"
        Me.Name_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Name_Renamed.Size = New System.Drawing.Size(57, 17)
        Me.Name_Renamed.TabIndex = 11
        Me.Name_Renamed.Text = "Name(s):"
        Me.Name_Renamed.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuErrorType, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(406, 24)
        Me.MainMenu1.TabIndex = 19
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(103, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStyle})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(56, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'mnuStyle
        '
        Me.mnuStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStandard, Me.mnuAdvanced})
        Me.mnuStyle.Name = "mnuStyle"
        Me.mnuStyle.Size = New System.Drawing.Size(109, 22)
        Me.mnuStyle.Text = "&Style"
        '
        'mnuStandard
        '
        Me.mnuStandard.Checked = True
        Me.mnuStandard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuStandard.Name = "mnuStandard"
        Me.mnuStandard.Size = New System.Drawing.Size(133, 22)
        Me.mnuStandard.Text = "Standard"
        '
        'mnuAdvanced
        '
        Me.mnuAdvanced.Name = "mnuAdvanced"
        Me.mnuAdvanced.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdvanced.Text = "Advanced"
        '
        'mnuErrorType
        '
        Me.mnuErrorType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuYFit, Me.mnuXYFit})
        Me.mnuErrorType.Name = "mnuErrorType"
        Me.mnuErrorType.Size = New System.Drawing.Size(70, 20)
        Me.mnuErrorType.Text = "&Error Type"
        '
        'mnuYFit
        '
        Me.mnuYFit.Checked = True
        Me.mnuYFit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuYFit.Name = "mnuYFit"
        Me.mnuYFit.Size = New System.Drawing.Size(238, 22)
        Me.mnuYFit.Text = "Use &Y Errors only in Fit (default)"
        '
        'mnuXYFit
        '
        Me.mnuXYFit.Name = "mnuXYFit"
        Me.mnuXYFit.Size = New System.Drawing.Size(238, 22)
        Me.mnuXYFit.Text = "Allow both &X and Y Errors in Fit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelponHelp, Me.mnuHelpAbout})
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
        'mnuHelponHelp
        '
        Me.mnuHelponHelp.Name = "mnuHelponHelp"
        Me.mnuHelponHelp.Size = New System.Drawing.Size(163, 22)
        Me.mnuHelponHelp.Text = "&How to use Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(163, 22)
        Me.mnuHelpAbout.Text = "&About"
        '
        'frmHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(406, 370)
        Me.Controls.Add(Me.cmdPGPlot)
        Me.Controls.Add(Me.cmdXMode)
        Me.Controls.Add(Me.cmdFit)
        Me.Controls.Add(Me.cmdFctn)
        Me.Controls.Add(Me.cmdSaveData)
        Me.Controls.Add(Me.cmdEnterData)
        Me.Controls.Add(Me.cmdSpread)
        Me.Controls.Add(Me.picFitFunc)
        Me.Controls.Add(Me.cmdMode)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.txtExp)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblXErrorMode)
        Me.Controls.Add(Me.lblHelpMessage)
        Me.Controls.Add(Me.lblSaveData)
        Me.Controls.Add(Me.lblDataInProgram)
        Me.Controls.Add(Me.lblErrorMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Name_Renamed)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(108, 75)
        Me.Name = "frmHome"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.picFitFunc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
