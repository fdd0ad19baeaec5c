Partial Class frmPGPlot
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _optSecYEbars_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSecYEbars_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSecYEbars_2 As System.Windows.Forms.RadioButton
	Public WithEvents fraSecYEbars As System.Windows.Forms.GroupBox
	Public WithEvents _optSecXEbars_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSecXEbars_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSecXEbars_2 As System.Windows.Forms.RadioButton
	Public WithEvents fraSecXEbars As System.Windows.Forms.GroupBox
	Public WithEvents _optSecPlotFF_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSecPlotFF_1 As System.Windows.Forms.RadioButton
	Public WithEvents fraSecFitFunc As System.Windows.Forms.GroupBox
	Public WithEvents cmdGetSecData As System.Windows.Forms.Button
	Public WithEvents cmdClearSecData As System.Windows.Forms.Button
	Public WithEvents cboSecLineStyle As System.Windows.Forms.ComboBox
	Public WithEvents lblPGSecInfo As System.Windows.Forms.Label
	Public WithEvents lblSecPoint As System.Windows.Forms.Label
	Public WithEvents lblSecPSize As System.Windows.Forms.Label
	Public WithEvents lblSecLine As System.Windows.Forms.Label
	Public WithEvents fraSecondSet As System.Windows.Forms.GroupBox
	Public WithEvents _optNote_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optNote_1 As System.Windows.Forms.RadioButton
	Public WithEvents fraNote As System.Windows.Forms.GroupBox
	Public WithEvents txtNote1 As System.Windows.Forms.TextBox
	Public WithEvents txtNote2 As System.Windows.Forms.TextBox
	Public WithEvents txtNote3 As System.Windows.Forms.TextBox
	Public WithEvents txtNote4 As System.Windows.Forms.TextBox
	Public WithEvents _cboLegend_0 As System.Windows.Forms.ComboBox
	Public WithEvents _cboLegend_1 As System.Windows.Forms.ComboBox
	Public WithEvents _cboLegend_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboLegend_3 As System.Windows.Forms.ComboBox
	Public WithEvents lblNote As System.Windows.Forms.Label
	Public WithEvents lblNoteInfo As System.Windows.Forms.Label
	Public WithEvents lblNoteLegend As System.Windows.Forms.Label
	Public WithEvents lblNoteText As System.Windows.Forms.Label
	Public WithEvents lblPlot As System.Windows.Forms.Label
	Public WithEvents fraAnnote As System.Windows.Forms.GroupBox
	Public WithEvents cboXMTicks As System.Windows.Forms.ComboBox
	Public WithEvents cboFSize As System.Windows.Forms.ComboBox
	Public WithEvents cboPSize As System.Windows.Forms.ComboBox
	Public WithEvents chkLockTL As System.Windows.Forms.CheckBox
	Public WithEvents _optSize_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSize_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraSize As System.Windows.Forms.GroupBox
	Public WithEvents _optOrient_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optOrient_0 As System.Windows.Forms.RadioButton
	Public WithEvents Orientation As System.Windows.Forms.GroupBox
	Public WithEvents fraHardCopy As System.Windows.Forms.GroupBox
	Public WithEvents cboFont As System.Windows.Forms.ComboBox
	Public WithEvents cboPoint As System.Windows.Forms.ComboBox
	Public WithEvents txtYMax As System.Windows.Forms.TextBox
	Public WithEvents txtYMin As System.Windows.Forms.TextBox
	Public WithEvents txtXMax As System.Windows.Forms.TextBox
	Public WithEvents txtXMin As System.Windows.Forms.TextBox
	Public WithEvents txtYAxis As System.Windows.Forms.TextBox
	Public WithEvents txtXAxis As System.Windows.Forms.TextBox
	Public WithEvents txtTitle As System.Windows.Forms.TextBox
	Public WithEvents _optYEbars_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optYEbars_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optYEbars_2 As System.Windows.Forms.RadioButton
	Public WithEvents fraYEbars As System.Windows.Forms.GroupBox
	Public WithEvents _optGrTyp_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optGrTyp_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optGrTyp_2 As System.Windows.Forms.RadioButton
	Public WithEvents fraGraphType As System.Windows.Forms.GroupBox
	Public WithEvents _optPlotFF_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optPlotFF_1 As System.Windows.Forms.RadioButton
	Public WithEvents fraFitFunc As System.Windows.Forms.GroupBox
	Public WithEvents _optXEbars_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optXEbars_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optXEbars_2 As System.Windows.Forms.RadioButton
	Public WithEvents fraXEbars As System.Windows.Forms.GroupBox
	Public WithEvents cboYMTicks As System.Windows.Forms.ComboBox
	Public WithEvents chkLockR As System.Windows.Forms.CheckBox
	Public WithEvents cboLineStyle As System.Windows.Forms.ComboBox
	'Required by the Windows Form Designer: every control the screen's code reads or handles, in a
	'plain layout: the four tabs (graph, more options, annotation, second data set), the output
	'buttons below them, the menus and the information box over the graph tab.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmDlgPGSave = New System.Windows.Forms.SaveFileDialog
		Me.SuspendLayout()
		Me.Text = "PGPlot graph setup"
		Me.ClientSize = New System.Drawing.Size(640, 516)
		Me.KeyPreview = True
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		' the information box, over the tabs
		Me.vsElasticInfo = New System.Windows.Forms.TextBox
		Put(Me, vsElasticInfo, 100, 60, 440, 270)
		vsElasticInfo.Multiline = True : vsElasticInfo.ReadOnly = True
		vsElasticInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		vsElasticInfo.BackColor = System.Drawing.SystemColors.Info
		' menus
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem("&File")
		Me.mnuFileSaveConfig = New System.Windows.Forms.ToolStripMenuItem("&Save Configuration...")
		Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem("&Window")
		Me.mnuWindowHome = New System.Windows.Forms.ToolStripMenuItem("&Home")
		Me.mnuWindowData = New System.Windows.Forms.ToolStripMenuItem("&Data")
		Me.mnuWindowSpread = New System.Windows.Forms.ToolStripMenuItem("&Spreadsheet")
		Me.mnuWindowFit = New System.Windows.Forms.ToolStripMenuItem("F&it")
		Me.mnuPrnOpt = New System.Windows.Forms.ToolStripMenuItem("&Print Options")
		Me.mnuGhost = New System.Windows.Forms.ToolStripMenuItem("Print via &GhostScript")
		Me.mnuGSView = New System.Windows.Forms.ToolStripMenuItem("Print via GS&View")
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem("&Help")
		Me.mnuHelpLin = New System.Windows.Forms.ToolStripMenuItem("&Nonlin Help")
		Me.mnuHelpPGPLot = New System.Windows.Forms.ToolStripMenuItem("&PGPlot Help")
		Me.mnuHelpInfo = New System.Windows.Forms.ToolStripMenuItem("Display &initial Information message")
		Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem("&About")
		mnuFile.DropDownItems.Add(mnuFileSaveConfig)
		mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuWindowHome, mnuWindowData, mnuWindowSpread, mnuWindowFit})
		mnuPrnOpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuGhost, mnuGSView})
		mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuHelpLin, mnuHelpPGPLot, mnuHelpInfo, mnuHelpAbout})
		MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {mnuFile, mnuWindow, mnuPrnOpt, mnuHelp})
		' output buttons
		Me.cmdScreenPlot = New System.Windows.Forms.Button
		Me.cmdPSFile = New System.Windows.Forms.Button
		Me.cmdPSPrint = New System.Windows.Forms.Button
		Me.cmdGS = New System.Windows.Forms.Button
		Me.cmdContinue = New System.Windows.Forms.Button
		Put(Me, cmdScreenPlot, 4, 474, 120, 36, "&Screen Plot")
		Put(Me, cmdPSFile, 130, 474, 120, 36, "PostScript &File")
		Put(Me, cmdPSPrint, 256, 474, 120, 36, "Print Graph (Post&Script)")
		Put(Me, cmdGS, 382, 474, 130, 36, "Print Graph (&GhostScript)")
		Put(Me, cmdContinue, 518, 474, 118, 36, "&Continue")
		ToolTip1.SetToolTip(cmdScreenPlot, "Show the graph in a window")
		ToolTip1.SetToolTip(cmdPSFile, "Save the graph as a PostScript file")
		' the tabs
		Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab
		Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage
		Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage
		Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage
		Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage
		C1DockingTabPage1.Text = "PGPlot" : C1DockingTabPage2.Text = "More Options"
		C1DockingTabPage3.Text = "Annotate" : C1DockingTabPage4.Text = "Second Data Set"
		C1DockingTab1.TabPages.AddRange(New System.Windows.Forms.TabPage() {C1DockingTabPage1, C1DockingTabPage2, C1DockingTabPage3, C1DockingTabPage4})
		Put(Me, C1DockingTab1, 4, 28, 632, 440)
		Me.Controls.Add(MainMenu1)
		Me.MainMenuStrip = MainMenu1
		' tab 1: the graph
		Me.fraPGPlot = New System.Windows.Forms.GroupBox : Put(C1DockingTabPage1, fraPGPlot, 2, 0, 618, 408)
		Me.lblTitle = New System.Windows.Forms.Label : Put(fraPGPlot, lblTitle, 8, 22, 80, 18, "Title:")
		Me.txtTitle = New System.Windows.Forms.TextBox : Put(fraPGPlot, txtTitle, 90, 20, 300, 20)
		Me.lblXAxis = New System.Windows.Forms.Label : Put(fraPGPlot, lblXAxis, 8, 46, 80, 18, "X axis label:")
		Me.txtXAxis = New System.Windows.Forms.TextBox : Put(fraPGPlot, txtXAxis, 90, 44, 300, 20)
		Me.lblYAxis = New System.Windows.Forms.Label : Put(fraPGPlot, lblYAxis, 8, 70, 80, 18, "Y axis label:")
		Me.txtYAxis = New System.Windows.Forms.TextBox : Put(fraPGPlot, txtYAxis, 90, 68, 300, 20)
		Me.chkLockTL = New System.Windows.Forms.CheckBox : Put(fraPGPlot, chkLockTL, 400, 44, 18, 20)
		Me.lblLockTL = New System.Windows.Forms.Label : Put(fraPGPlot, lblLockTL, 420, 46, 160, 18, "Lock title and labels")
		Me.lblXRange = New System.Windows.Forms.Label : Put(fraPGPlot, lblXRange, 8, 102, 80, 18, "X range:")
		Me.txtXMin = New System.Windows.Forms.TextBox : Put(fraPGPlot, txtXMin, 90, 100, 90, 20)
		Me.lblToa = New System.Windows.Forms.Label : Put(fraPGPlot, lblToa, 184, 102, 20, 18, "to")
		Me.txtXMax = New System.Windows.Forms.TextBox : Put(fraPGPlot, txtXMax, 206, 100, 90, 20)
		Me.lblYRange = New System.Windows.Forms.Label : Put(fraPGPlot, lblYRange, 8, 126, 80, 18, "Y range:")
		Me.txtYMin = New System.Windows.Forms.TextBox : Put(fraPGPlot, txtYMin, 90, 124, 90, 20)
		Me.lblTob = New System.Windows.Forms.Label : Put(fraPGPlot, lblTob, 184, 126, 20, 18, "to")
		Me.txtYMax = New System.Windows.Forms.TextBox : Put(fraPGPlot, txtYMax, 206, 124, 90, 20)
		Me.chkLockR = New System.Windows.Forms.CheckBox : Put(fraPGPlot, chkLockR, 400, 112, 18, 20)
		Me.lblLockR = New System.Windows.Forms.Label : Put(fraPGPlot, lblLockR, 420, 114, 160, 18, "Lock ranges")
		Me.fraGraphType = New System.Windows.Forms.GroupBox : Put(fraPGPlot, fraGraphType, 8, 152, 150, 90, "Graph type")
		Me.optGrTyp = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optGrTyp_0 = New System.Windows.Forms.RadioButton : Opt(optGrTyp, 0, _optGrTyp_0, fraGraphType, "Linear")
		Me._optGrTyp_1 = New System.Windows.Forms.RadioButton : Opt(optGrTyp, 1, _optGrTyp_1, fraGraphType, "Semi-log")
		Me._optGrTyp_2 = New System.Windows.Forms.RadioButton : Opt(optGrTyp, 2, _optGrTyp_2, fraGraphType, "Log-log")
		Me.fraFitFunc = New System.Windows.Forms.GroupBox : Put(fraPGPlot, fraFitFunc, 166, 152, 110, 90, "Plot fit function")
		Me.optPlotFF = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optPlotFF_0 = New System.Windows.Forms.RadioButton : Opt(optPlotFF, 0, _optPlotFF_0, fraFitFunc, "Yes")
		Me._optPlotFF_1 = New System.Windows.Forms.RadioButton : Opt(optPlotFF, 1, _optPlotFF_1, fraFitFunc, "No")
		Me.fraYEbars = New System.Windows.Forms.GroupBox : Put(fraPGPlot, fraYEbars, 284, 152, 110, 90, "Y error bars")
		Me.optYEbars = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optYEbars_0 = New System.Windows.Forms.RadioButton : Opt(optYEbars, 0, _optYEbars_0, fraYEbars, "Yes")
		Me._optYEbars_1 = New System.Windows.Forms.RadioButton : Opt(optYEbars, 1, _optYEbars_1, fraYEbars, "No")
		Me._optYEbars_2 = New System.Windows.Forms.RadioButton : Opt(optYEbars, 2, _optYEbars_2, fraYEbars, "Auto")
		Me.fraXEbars = New System.Windows.Forms.GroupBox : Put(fraPGPlot, fraXEbars, 402, 152, 110, 90, "X error bars")
		Me.optXEbars = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optXEbars_0 = New System.Windows.Forms.RadioButton : Opt(optXEbars, 0, _optXEbars_0, fraXEbars, "Yes")
		Me._optXEbars_1 = New System.Windows.Forms.RadioButton : Opt(optXEbars, 1, _optXEbars_1, fraXEbars, "No")
		Me._optXEbars_2 = New System.Windows.Forms.RadioButton : Opt(optXEbars, 2, _optXEbars_2, fraXEbars, "Auto")
		Me.lblPoint = New System.Windows.Forms.Label : Put(fraPGPlot, lblPoint, 8, 252, 80, 18, "Point style:")
		Me.cboPoint = New System.Windows.Forms.ComboBox : Put(fraPGPlot, cboPoint, 90, 250, 130, 21)
		Me.lblLineStyle = New System.Windows.Forms.Label : Put(fraPGPlot, lblLineStyle, 240, 252, 80, 18, "Line style:")
		Me.cboLineStyle = New System.Windows.Forms.ComboBox : Put(fraPGPlot, cboLineStyle, 322, 250, 140, 21)
		Me.lblFont = New System.Windows.Forms.Label : Put(fraPGPlot, lblFont, 8, 278, 80, 18, "Font:")
		Me.cboFont = New System.Windows.Forms.ComboBox : Put(fraPGPlot, cboFont, 90, 276, 130, 21)
		Me.lblXMTick = New System.Windows.Forms.Label : Put(fraPGPlot, lblXMTick, 240, 278, 80, 18, "X minor ticks:")
		Me.cboXMTicks = New System.Windows.Forms.ComboBox : Put(fraPGPlot, cboXMTicks, 322, 276, 100, 21)
		Me.lblYMTick = New System.Windows.Forms.Label : Put(fraPGPlot, lblYMTick, 240, 304, 80, 18, "Y minor ticks:")
		Me.cboYMTicks = New System.Windows.Forms.ComboBox : Put(fraPGPlot, cboYMTicks, 322, 302, 100, 21)
		Me.lblInfo = New System.Windows.Forms.Label : Put(fraPGPlot, lblInfo, 8, 336, 600, 60)
		' tab 2: more options
		Me.fraOptions = New System.Windows.Forms.GroupBox : Put(C1DockingTabPage2, fraOptions, 2, 0, 618, 408)
		Me.fraEBarOpt = New System.Windows.Forms.GroupBox : Put(fraOptions, fraEBarOpt, 8, 20, 260, 96, "Error bars plotted")
		Me.optEBarOpt = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optEBarOpt_0 = New System.Windows.Forms.RadioButton : Opt(optEBarOpt, 0, _optEBarOpt_0, fraEBarOpt, "Every point")
		Me._optEBarOpt_1 = New System.Windows.Forms.RadioButton : Opt(optEBarOpt, 1, _optEBarOpt_1, fraEBarOpt, "Every Nth point, N =")
		Me._optEBarOpt_2 = New System.Windows.Forms.RadioButton : Opt(optEBarOpt, 2, _optEBarOpt_2, fraEBarOpt, "Sparse")
		_optEBarOpt_1.Width = 140
		Me.txtNErr = New System.Windows.Forms.TextBox : Put(fraEBarOpt, txtNErr, 152, 40, 50, 20, "1")
		Me.fraHardCopy = New System.Windows.Forms.GroupBox : Put(fraOptions, fraHardCopy, 280, 20, 310, 160, "Hard copy")
		Me.Orientation = New System.Windows.Forms.GroupBox : Put(fraHardCopy, Orientation, 10, 18, 140, 70, "Orientation")
		Me.optOrient = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optOrient_0 = New System.Windows.Forms.RadioButton : Opt(optOrient, 0, _optOrient_0, Orientation, "Portrait")
		Me._optOrient_1 = New System.Windows.Forms.RadioButton : Opt(optOrient, 1, _optOrient_1, Orientation, "Landscape")
		Me.fraSize = New System.Windows.Forms.GroupBox : Put(fraHardCopy, fraSize, 160, 18, 140, 70, "Size")
		Me.optSize = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optSize_0 = New System.Windows.Forms.RadioButton : Opt(optSize, 0, _optSize_0, fraSize, "Small")
		Me._optSize_1 = New System.Windows.Forms.RadioButton : Opt(optSize, 1, _optSize_1, fraSize, "Large (normal)")
		Me.lblPSize = New System.Windows.Forms.Label : Put(fraHardCopy, lblPSize, 10, 100, 80, 18, "Point size:")
		Me.cboPSize = New System.Windows.Forms.ComboBox : Put(fraHardCopy, cboPSize, 92, 98, 80, 21)
		Me.lblFSize = New System.Windows.Forms.Label : Put(fraHardCopy, lblFSize, 10, 126, 80, 18, "Font size:")
		Me.cboFSize = New System.Windows.Forms.ComboBox : Put(fraHardCopy, cboFSize, 92, 124, 80, 21)
		' tab 3: the note; lblPlot stands for the graph, lblNote is dragged on it
		Me.fraAnnote = New System.Windows.Forms.GroupBox : Put(C1DockingTabPage3, fraAnnote, 2, 0, 618, 408)
		Me.lblNote = New System.Windows.Forms.Label : Put(fraAnnote, lblNote, 150, 40, 80, 40, "Note")
		lblNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle : lblNote.BackColor = System.Drawing.Color.White
		Me.lblPlot = New System.Windows.Forms.Label : Put(fraAnnote, lblPlot, 8, 20, 260, 200)
		lblPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle : lblPlot.BackColor = System.Drawing.Color.Yellow
		Me.fraNote = New System.Windows.Forms.GroupBox : Put(fraAnnote, fraNote, 280, 20, 150, 70, "Graph annotation")
		Me.optNote = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optNote_0 = New System.Windows.Forms.RadioButton : Opt(optNote, 0, _optNote_0, fraNote, "On")
		Me._optNote_1 = New System.Windows.Forms.RadioButton : Opt(optNote, 1, _optNote_1, fraNote, "Off")
		Me.lblNoteText = New System.Windows.Forms.Label : Put(fraAnnote, lblNoteText, 280, 100, 210, 18, "Note text (up to 4 lines):")
		Me.lblNoteLegend = New System.Windows.Forms.Label : Put(fraAnnote, lblNoteLegend, 496, 100, 110, 18, "Legend:")
		Me.txtNote1 = New System.Windows.Forms.TextBox : Put(fraAnnote, txtNote1, 280, 120, 210, 20)
		Me.txtNote2 = New System.Windows.Forms.TextBox : Put(fraAnnote, txtNote2, 280, 146, 210, 20)
		Me.txtNote3 = New System.Windows.Forms.TextBox : Put(fraAnnote, txtNote3, 280, 172, 210, 20)
		Me.txtNote4 = New System.Windows.Forms.TextBox : Put(fraAnnote, txtNote4, 280, 198, 210, 20)
		Me.cboLegend = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(components)
		Me._cboLegend_0 = New System.Windows.Forms.ComboBox : Put(fraAnnote, _cboLegend_0, 496, 120, 110, 21)
		Me._cboLegend_1 = New System.Windows.Forms.ComboBox : Put(fraAnnote, _cboLegend_1, 496, 146, 110, 21)
		Me._cboLegend_2 = New System.Windows.Forms.ComboBox : Put(fraAnnote, _cboLegend_2, 496, 172, 110, 21)
		Me._cboLegend_3 = New System.Windows.Forms.ComboBox : Put(fraAnnote, _cboLegend_3, 496, 198, 110, 21)
		cboLegend.SetIndex(_cboLegend_0, 0) : cboLegend.SetIndex(_cboLegend_1, 1)
		cboLegend.SetIndex(_cboLegend_2, 2) : cboLegend.SetIndex(_cboLegend_3, 3)
		Me.lblNoteInfo = New System.Windows.Forms.Label : Put(fraAnnote, lblNoteInfo, 8, 232, 600, 110)
		' tab 4: the second data set
		Me.fraSecondSet = New System.Windows.Forms.GroupBox : Put(C1DockingTabPage4, fraSecondSet, 2, 0, 618, 408)
		Me.cmdGetSecData = New System.Windows.Forms.Button : Put(fraSecondSet, cmdGetSecData, 8, 20, 160, 30, "Get Second Data Set")
		Me.cmdClearSecData = New System.Windows.Forms.Button : Put(fraSecondSet, cmdClearSecData, 176, 20, 160, 30, "Clear Second Data")
		cmdGetSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
		cmdClearSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF) : cmdClearSecData.Enabled = False
		Me.fraSecFitFunc = New System.Windows.Forms.GroupBox : Put(fraSecondSet, fraSecFitFunc, 8, 60, 110, 90, "Plot fit function")
		Me.optSecPlotFF = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optSecPlotFF_0 = New System.Windows.Forms.RadioButton : Opt(optSecPlotFF, 0, _optSecPlotFF_0, fraSecFitFunc, "Yes")
		Me._optSecPlotFF_1 = New System.Windows.Forms.RadioButton : Opt(optSecPlotFF, 1, _optSecPlotFF_1, fraSecFitFunc, "No")
		Me.fraSecYEbars = New System.Windows.Forms.GroupBox : Put(fraSecondSet, fraSecYEbars, 126, 60, 110, 90, "Y error bars")
		Me.optSecYEbars = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optSecYEbars_0 = New System.Windows.Forms.RadioButton : Opt(optSecYEbars, 0, _optSecYEbars_0, fraSecYEbars, "Yes")
		Me._optSecYEbars_1 = New System.Windows.Forms.RadioButton : Opt(optSecYEbars, 1, _optSecYEbars_1, fraSecYEbars, "No")
		Me._optSecYEbars_2 = New System.Windows.Forms.RadioButton : Opt(optSecYEbars, 2, _optSecYEbars_2, fraSecYEbars, "Auto")
		Me.fraSecXEbars = New System.Windows.Forms.GroupBox : Put(fraSecondSet, fraSecXEbars, 244, 60, 110, 90, "X error bars")
		Me.optSecXEbars = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optSecXEbars_0 = New System.Windows.Forms.RadioButton : Opt(optSecXEbars, 0, _optSecXEbars_0, fraSecXEbars, "Yes")
		Me._optSecXEbars_1 = New System.Windows.Forms.RadioButton : Opt(optSecXEbars, 1, _optSecXEbars_1, fraSecXEbars, "No")
		Me._optSecXEbars_2 = New System.Windows.Forms.RadioButton : Opt(optSecXEbars, 2, _optSecXEbars_2, fraSecXEbars, "Auto")
		Me.lblSecPoint = New System.Windows.Forms.Label : Put(fraSecondSet, lblSecPoint, 370, 64, 80, 18, "Point style:")
		Me.cboSecPoint = New System.Windows.Forms.ComboBox : Put(fraSecondSet, cboSecPoint, 452, 62, 140, 21)
		Me.lblSecPSize = New System.Windows.Forms.Label : Put(fraSecondSet, lblSecPSize, 370, 90, 80, 18, "Point size:")
		Me.cboSecPSize = New System.Windows.Forms.ComboBox : Put(fraSecondSet, cboSecPSize, 452, 88, 80, 21)
		Me.lblSecLine = New System.Windows.Forms.Label : Put(fraSecondSet, lblSecLine, 370, 116, 80, 18, "Line style:")
		Me.cboSecLineStyle = New System.Windows.Forms.ComboBox : Put(fraSecondSet, cboSecLineStyle, 452, 114, 140, 21)
		Me.lblPGSecInfo = New System.Windows.Forms.Label : Put(fraSecondSet, lblPGSecInfo, 8, 160, 600, 160)
		vsElasticInfo.BringToFront()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	' Places a control in its container; an option button's place follows its index.
	Private Sub Put(ByVal Parent As System.Windows.Forms.Control, ByVal Ctl As System.Windows.Forms.Control, ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer, Optional ByVal Caption As String = Nothing)
		Ctl.SetBounds(X, Y, W, H)
		If Not Caption Is Nothing Then Ctl.Text = Caption
		If TypeOf Ctl Is System.Windows.Forms.ComboBox Then CType(Ctl, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Parent.Controls.Add(Ctl)
	End Sub
	Private Sub Opt(ByVal Arr As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray, ByVal Index As Short, ByVal Ctl As System.Windows.Forms.RadioButton, ByVal Parent As System.Windows.Forms.Control, ByVal Caption As String)
		Put(Parent, Ctl, 10, 18 + 22 * Index, 96, 20, Caption)
		Arr.SetIndex(Ctl, Index)
	End Sub
#End Region 
End Class
