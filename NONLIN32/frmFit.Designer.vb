<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFit
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		AddHandler mnuExport.Click, AddressOf mnuExport_Click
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
	Public CMDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents VSPDF8Fit As AxVSPDF8Lib.AxVSPDF8
	Public WithEvents lblInit As System.Windows.Forms.Label
	Public WithEvents vsPrn As AxVSPrinter8Lib.AxVSPrinter
	Public WithEvents mnuContinu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSaveRpt As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSaveRtf As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuPrFit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSumPage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuGo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRunBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuRunFitxy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptShowFull As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptShowSum As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsJoliette As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsLybanon As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionsQuad As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOpt As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNextPage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrevPage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuReportPage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowHome As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowData As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowSpread As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowPGPlot As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpOnHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFit))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CMDialog1Save = New System.Windows.Forms.SaveFileDialog
		Me.vsPrn = New AxVSPrinter8Lib.AxVSPrinter
		Me.VSPDF8Fit = New AxVSPDF8Lib.AxVSPDF8
		Me.lblInit = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuContinu = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSaveRpt = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSaveRtf = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpBar1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuPrFit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileSumPage = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuGo = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuRunBar1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuRunFitxy = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOpt = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptShowFull = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptShowSum = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptionsQuad = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptionsJoliette = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptionsLybanon = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPage = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuNextPage = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPrevPage = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuReportPage = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuWindowHome = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuWindowData = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuWindowSpread = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuWindowPGPlot = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpOnHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
		CType(Me.vsPrn, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.vsPrn.SuspendLayout()
		CType(Me.VSPDF8Fit, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'vsPrn
		'
		Me.vsPrn.Controls.Add(Me.VSPDF8Fit)
		Me.vsPrn.Controls.Add(Me.lblInit)
		Me.vsPrn.Dock = System.Windows.Forms.DockStyle.Top
		Me.vsPrn.Location = New System.Drawing.Point(0, 24)
		Me.vsPrn.Name = "vsPrn"
		Me.vsPrn.OcxState = CType(resources.GetObject("vsPrn.OcxState"), System.Windows.Forms.AxHost.State)
		Me.vsPrn.Size = New System.Drawing.Size(667, 457)
		Me.vsPrn.TabIndex = 0
		'
		'VSPDF8Fit
		'
		Me.VSPDF8Fit.Enabled = True
		Me.VSPDF8Fit.Location = New System.Drawing.Point(40, 200)
		Me.VSPDF8Fit.Name = "VSPDF8Fit"
		Me.VSPDF8Fit.OcxState = CType(resources.GetObject("VSPDF8Fit.OcxState"), System.Windows.Forms.AxHost.State)
		Me.VSPDF8Fit.Size = New System.Drawing.Size(26, 26)
		Me.VSPDF8Fit.TabIndex = 0
		'
		'lblInit
		'
		Me.lblInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblInit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInit.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInit.Location = New System.Drawing.Point(192, 104)
		Me.lblInit.Name = "lblInit"
		Me.lblInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInit.Size = New System.Drawing.Size(281, 57)
		Me.lblInit.TabIndex = 1
		Me.lblInit.Text = "Please press function key F 5 or choose Run from the top menu to do fit."
		Me.lblInit.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuRun, Me.mnuOpt, Me.mnuPage, Me.mnuWindow, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(667, 24)
		Me.MainMenu1.TabIndex = 1
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContinu, Me.mnuSaveRpt, Me.mnuSaveRtf, Me.mnuHelpBar1, Me.mnuPrFit, Me.mnuFileSumPage, Me.mnuExport, Me.mnuExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(35, 20)
		Me.mnuFile.Text = "&File"
		'
		'mnuContinu
		'
		Me.mnuContinu.Name = "mnuContinu"
		Me.mnuContinu.Size = New System.Drawing.Size(249, 22)
		Me.mnuContinu.Text = "&Continue (Home Screen)"
		'
		'mnuSaveRpt
		'
		Me.mnuSaveRpt.Name = "mnuSaveRpt"
		Me.mnuSaveRpt.Size = New System.Drawing.Size(249, 22)
		Me.mnuSaveRpt.Text = "&Save Fit Report to PDF  File"
		'
		'mnuSaveRtf
		'
		Me.mnuSaveRtf.Name = "mnuSaveRtf"
		Me.mnuSaveRtf.Size = New System.Drawing.Size(249, 22)
		Me.mnuSaveRtf.Text = "&Save Fit Report to Word (RTF) file"
		'
		'mnuHelpBar1
		'
		Me.mnuHelpBar1.Name = "mnuHelpBar1"
		Me.mnuHelpBar1.Size = New System.Drawing.Size(246, 6)
		'
		'mnuPrFit
		'
		Me.mnuPrFit.Name = "mnuPrFit"
		Me.mnuPrFit.Size = New System.Drawing.Size(249, 22)
		Me.mnuPrFit.Text = "Print Fit &Report"
		'
		'mnuFileSumPage
		'
		Me.mnuFileSumPage.Name = "mnuFileSumPage"
		Me.mnuFileSumPage.Size = New System.Drawing.Size(249, 22)
		Me.mnuFileSumPage.Text = "Print Fit &Summary Page"
		'
		'mnuExport
		'
		Me.mnuExport.Enabled = False
		Me.mnuExport.Name = "mnuExport"
		Me.mnuExport.Size = New System.Drawing.Size(249, 22)
		Me.mnuExport.Text = "&Export Fit Results for Graph"
		Me.mnuExport.Visible = False
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(249, 22)
		Me.mnuExit.Text = "E&xit"
		'
		'mnuRun
		'
		Me.mnuRun.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGo, Me.mnuRunBar1, Me.mnuRunFitxy})
		Me.mnuRun.Name = "mnuRun"
		Me.mnuRun.Size = New System.Drawing.Size(38, 20)
		Me.mnuRun.Text = "&Run"
		'
		'mnuGo
		'
		Me.mnuGo.Name = "mnuGo"
		Me.mnuGo.Size = New System.Drawing.Size(189, 22)
		Me.mnuGo.Text = "&Go (F5)"
		'
		'mnuRunBar1
		'
		Me.mnuRunBar1.Name = "mnuRunBar1"
		Me.mnuRunBar1.Size = New System.Drawing.Size(186, 6)
		'
		'mnuRunFitxy
		'
		Me.mnuRunFitxy.Name = "mnuRunFitxy"
		Me.mnuRunFitxy.Size = New System.Drawing.Size(189, 22)
		Me.mnuRunFitxy.Text = "Fit using only &Y Errors"
		'
		'mnuOpt
		'
		Me.mnuOpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptShowFull, Me.mnuOptShowSum, Me.mnuOptionsQuad})
		Me.mnuOpt.Name = "mnuOpt"
		Me.mnuOpt.Size = New System.Drawing.Size(56, 20)
		Me.mnuOpt.Text = "&Options"
		'
		'mnuOptShowFull
		'
		Me.mnuOptShowFull.Name = "mnuOptShowFull"
		Me.mnuOptShowFull.Size = New System.Drawing.Size(256, 22)
		Me.mnuOptShowFull.Text = "Show &Full Report"
		'
		'mnuOptShowSum
		'
		Me.mnuOptShowSum.Name = "mnuOptShowSum"
		Me.mnuOptShowSum.Size = New System.Drawing.Size(256, 22)
		Me.mnuOptShowSum.Text = "Show &SummaryRpt"
		'
		'mnuOptionsQuad
		'
		Me.mnuOptionsQuad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsJoliette, Me.mnuOptionsLybanon})
		Me.mnuOptionsQuad.Name = "mnuOptionsQuad"
		Me.mnuOptionsQuad.Size = New System.Drawing.Size(256, 22)
		Me.mnuOptionsQuad.Text = "For quadratic fits with x-errors, use"
		'
		'mnuOptionsJoliette
		'
		Me.mnuOptionsJoliette.Name = "mnuOptionsJoliette"
		Me.mnuOptionsJoliette.Size = New System.Drawing.Size(212, 22)
		Me.mnuOptionsJoliette.Text = "Joliette algorithm (default)"
		'
		'mnuOptionsLybanon
		'
		Me.mnuOptionsLybanon.Name = "mnuOptionsLybanon"
		Me.mnuOptionsLybanon.Size = New System.Drawing.Size(212, 22)
		Me.mnuOptionsLybanon.Text = "Lybanon algorithm"
		'
		'mnuPage
		'
		Me.mnuPage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNextPage, Me.mnuPrevPage, Me.mnuReportPage})
		Me.mnuPage.Name = "mnuPage"
		Me.mnuPage.Size = New System.Drawing.Size(72, 20)
		Me.mnuPage.Text = "Go to &Page"
		'
		'mnuNextPage
		'
		Me.mnuNextPage.Name = "mnuNextPage"
		Me.mnuNextPage.Size = New System.Drawing.Size(276, 22)
		Me.mnuNextPage.Text = "&Next Page (F3 or <CTRL> Page Down)"
		'
		'mnuPrevPage
		'
		Me.mnuPrevPage.Name = "mnuPrevPage"
		Me.mnuPrevPage.Size = New System.Drawing.Size(276, 22)
		Me.mnuPrevPage.Text = "&Previous Page (F2 or <CTRL> Page Up)"
		'
		'mnuReportPage
		'
		Me.mnuReportPage.Name = "mnuReportPage"
		Me.mnuReportPage.Size = New System.Drawing.Size(276, 22)
		Me.mnuReportPage.Text = "R&eport Page"
		'
		'mnuWindow
		'
		Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowHome, Me.mnuWindowData, Me.mnuWindowSpread, Me.mnuWindowPGPlot})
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
		'mnuWindowData
		'
		Me.mnuWindowData.Name = "mnuWindowData"
		Me.mnuWindowData.Size = New System.Drawing.Size(148, 22)
		Me.mnuWindowData.Text = "&Data Screen"
		'
		'mnuWindowSpread
		'
		Me.mnuWindowSpread.Name = "mnuWindowSpread"
		Me.mnuWindowSpread.Size = New System.Drawing.Size(148, 22)
		Me.mnuWindowSpread.Text = "&Spreadsheet"
		'
		'mnuWindowPGPlot
		'
		Me.mnuWindowPGPlot.Name = "mnuWindowPGPlot"
		Me.mnuWindowPGPlot.Size = New System.Drawing.Size(148, 22)
		Me.mnuWindowPGPlot.Text = "&PGPlot Graph"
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
		Me.mnuHelpContents.Text = "Contents"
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
		'frmFit
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(667, 463)
		Me.Controls.Add(Me.vsPrn)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(16, 63)
		Me.Name = "frmFit"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		CType(Me.vsPrn, System.ComponentModel.ISupportInitialize).EndInit()
		Me.vsPrn.ResumeLayout(False)
		CType(Me.VSPDF8Fit, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
