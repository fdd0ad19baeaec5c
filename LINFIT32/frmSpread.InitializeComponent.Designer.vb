Partial Class frmSpread
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpread))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtTip = New System.Windows.Forms.TextBox
        Me.CMDlgSprdOpen = New System.Windows.Forms.OpenFileDialog
        Me.CMDlgSprdSave = New System.Windows.Forms.SaveFileDialog
        Me.VSAwk1 = New AxC1AwkLib.AxC1Awk
        Me.imgBold = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
        Me.imgItal = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
        Me.imgUnderline = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.bar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileBar2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrintArea = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileBar3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPasteVal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditClear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDelRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDelCol = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditBar2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditReplace = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditGoTo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsertRow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsertColumn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatAlignment = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatFont = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFormatColumns = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatColWidth = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatColsAuto = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatRowHeight = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataGetData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataFit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataBar2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDataSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataMove = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDataSort = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDataParse = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSheet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSheetInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSheetDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSheetRename = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowHome = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowPGPlot = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowFit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSpreadHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpOnHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me._imgItal_0 = New System.Windows.Forms.PictureBox
        Me._imgItal_1 = New System.Windows.Forms.PictureBox
        Me._imgBold_0 = New System.Windows.Forms.PictureBox
        Me._imgUnderline_0 = New System.Windows.Forms.PictureBox
        Me._imgBold_1 = New System.Windows.Forms.PictureBox
        Me._imgUnderline_1 = New System.Windows.Forms.PictureBox
        Me.imgPaint = New System.Windows.Forms.PictureBox
        Me.imgLeft = New System.Windows.Forms.PictureBox
        Me.imgPrint = New System.Windows.Forms.PictureBox
        Me.imgCenter = New System.Windows.Forms.PictureBox
        Me.imgPaste = New System.Windows.Forms.PictureBox
        Me.imgRight = New System.Windows.Forms.PictureBox
        Me.imgCut = New System.Windows.Forms.PictureBox
        Me.imgCenterAcross = New System.Windows.Forms.PictureBox
        Me.imgSave = New System.Windows.Forms.PictureBox
        Me.imgOpen = New System.Windows.Forms.PictureBox
        Me.imgNew = New System.Windows.Forms.PictureBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.imgCopy = New System.Windows.Forms.PictureBox
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.grdSpread = New SpreadsheetGear.Windows.Forms.WorkbookView
        Me.FormulaBar1 = New SpreadsheetGear.Windows.Forms.FormulaBar
        CType(Me.VSAwk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgItal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUnderline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        CType(Me._imgItal_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgItal_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBold_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgUnderline_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBold_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgUnderline_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPaint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPaste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCenterAcross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTip
        '
        Me.txtTip.AcceptsReturn = True
        Me.txtTip.BackColor = System.Drawing.Color.Yellow
        Me.txtTip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTip.Location = New System.Drawing.Point(115, 697)
        Me.txtTip.MaxLength = 0
        Me.txtTip.Name = "txtTip"
        Me.txtTip.ReadOnly = True
        Me.txtTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTip.Size = New System.Drawing.Size(50, 20)
        Me.txtTip.TabIndex = 0
        Me.txtTip.Text = "Text1"
        Me.txtTip.Visible = False
        '
        'VSAwk1
        '
        Me.VSAwk1.Enabled = True
        Me.VSAwk1.Location = New System.Drawing.Point(26, 691)
        Me.VSAwk1.Name = "VSAwk1"
        Me.VSAwk1.OcxState = CType(resources.GetObject("VSAwk1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VSAwk1.Size = New System.Drawing.Size(26, 26)
        Me.VSAwk1.TabIndex = 21
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuInsert, Me.mnuFormat, Me.mnuData, Me.mnuSheet, Me.mnuWindow, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(653, 24)
        Me.MainMenu1.TabIndex = 22
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.bar1, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileBar2, Me.mnuFilePageSetup, Me.mnuFilePrintArea, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me.mnuFileBar3, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Size = New System.Drawing.Size(223, 22)
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(223, 22)
        Me.mnuFileOpen.Text = "&Open"
        '
        'bar1
        '
        Me.bar1.Name = "bar1"
        Me.bar1.Size = New System.Drawing.Size(220, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Size = New System.Drawing.Size(223, 22)
        Me.mnuFileSave.Text = "&Save (Excel format)"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(223, 22)
        Me.mnuFileSaveAs.Text = "Save &As ( Excel format)"
        '
        'mnuFileBar2
        '
        Me.mnuFileBar2.Name = "mnuFileBar2"
        Me.mnuFileBar2.Size = New System.Drawing.Size(220, 6)
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(223, 22)
        Me.mnuFilePageSetup.Text = "Page Set&up"
        '
        'mnuFilePrintArea
        '
        Me.mnuFilePrintArea.Name = "mnuFilePrintArea"
        Me.mnuFilePrintArea.Size = New System.Drawing.Size(223, 22)
        Me.mnuFilePrintArea.Text = "Set Prin&t Area from Selection"
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Size = New System.Drawing.Size(223, 22)
        Me.mnuFilePrintPreview.Text = "Print Pre&view"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Size = New System.Drawing.Size(223, 22)
        Me.mnuFilePrint.Text = "&Print"
        '
        'mnuFileBar3
        '
        Me.mnuFileBar3.Name = "mnuFileBar3"
        Me.mnuFileBar3.Size = New System.Drawing.Size(220, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(223, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditPasteVal, Me.mnuEditBar1, Me.mnuEditClear, Me.mnuEditDelRow, Me.mnuEditDelCol, Me.mnuEditBar2, Me.mnuEditFind, Me.mnuEditReplace, Me.mnuEditGoTo})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditCut.Text = "Cu&t"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditCopy.Text = "&Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditPaste.Text = "&Paste"
        '
        'mnuEditPasteVal
        '
        Me.mnuEditPasteVal.Name = "mnuEditPasteVal"
        Me.mnuEditPasteVal.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditPasteVal.Text = "Paste &Values"
        '
        'mnuEditBar1
        '
        Me.mnuEditBar1.Name = "mnuEditBar1"
        Me.mnuEditBar1.Size = New System.Drawing.Size(159, 6)
        '
        'mnuEditClear
        '
        Me.mnuEditClear.Name = "mnuEditClear"
        Me.mnuEditClear.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditClear.Text = "Cle&ar"
        '
        'mnuEditDelRow
        '
        Me.mnuEditDelRow.Name = "mnuEditDelRow"
        Me.mnuEditDelRow.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditDelRow.Text = "Delete &Row"
        '
        'mnuEditDelCol
        '
        Me.mnuEditDelCol.Name = "mnuEditDelCol"
        Me.mnuEditDelCol.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditDelCol.Text = "Delete C&ol"
        '
        'mnuEditBar2
        '
        Me.mnuEditBar2.Name = "mnuEditBar2"
        Me.mnuEditBar2.Size = New System.Drawing.Size(159, 6)
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuEditFind.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditFind.Text = "&Find"
        '
        'mnuEditReplace
        '
        Me.mnuEditReplace.Name = "mnuEditReplace"
        Me.mnuEditReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuEditReplace.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditReplace.Text = "R&eplace"
        '
        'mnuEditGoTo
        '
        Me.mnuEditGoTo.Name = "mnuEditGoTo"
        Me.mnuEditGoTo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuEditGoTo.Size = New System.Drawing.Size(162, 22)
        Me.mnuEditGoTo.Text = "&Go To"
        '
        'mnuInsert
        '
        Me.mnuInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertRow, Me.mnuInsertColumn})
        Me.mnuInsert.Name = "mnuInsert"
        Me.mnuInsert.Size = New System.Drawing.Size(48, 20)
        Me.mnuInsert.Text = "&Insert"
        '
        'mnuInsertRow
        '
        Me.mnuInsertRow.Name = "mnuInsertRow"
        Me.mnuInsertRow.Size = New System.Drawing.Size(120, 22)
        Me.mnuInsertRow.Text = "&Row"
        '
        'mnuInsertColumn
        '
        Me.mnuInsertColumn.Name = "mnuInsertColumn"
        Me.mnuInsertColumn.Size = New System.Drawing.Size(120, 22)
        Me.mnuInsertColumn.Text = "&Column"
        '
        'mnuFormat
        '
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatAlignment, Me.mnuFormatFont, Me.mnuFormatNumber, Me.mnuFormatBar1, Me.mnuFormatColumns, Me.mnuFormatRowHeight})
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Size = New System.Drawing.Size(53, 20)
        Me.mnuFormat.Text = "F&ormat"
        '
        'mnuFormatAlignment
        '
        Me.mnuFormatAlignment.Name = "mnuFormatAlignment"
        Me.mnuFormatAlignment.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormatAlignment.Text = "&Alignment"
        '
        'mnuFormatFont
        '
        Me.mnuFormatFont.Name = "mnuFormatFont"
        Me.mnuFormatFont.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormatFont.Text = "&Font"
        '
        'mnuFormatNumber
        '
        Me.mnuFormatNumber.Name = "mnuFormatNumber"
        Me.mnuFormatNumber.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormatNumber.Text = "&Number"
        '
        'mnuFormatBar1
        '
        Me.mnuFormatBar1.Name = "mnuFormatBar1"
        Me.mnuFormatBar1.Size = New System.Drawing.Size(148, 6)
        '
        'mnuFormatColumns
        '
        Me.mnuFormatColumns.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatColWidth, Me.mnuFormatColsAuto})
        Me.mnuFormatColumns.Name = "mnuFormatColumns"
        Me.mnuFormatColumns.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormatColumns.Text = "Column &Width"
        '
        'mnuFormatColWidth
        '
        Me.mnuFormatColWidth.Name = "mnuFormatColWidth"
        Me.mnuFormatColWidth.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormatColWidth.Text = "Column Width"
        '
        'mnuFormatColsAuto
        '
        Me.mnuFormatColsAuto.Name = "mnuFormatColsAuto"
        Me.mnuFormatColsAuto.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormatColsAuto.Text = "AutoFit"
        '
        'mnuFormatRowHeight
        '
        Me.mnuFormatRowHeight.Name = "mnuFormatRowHeight"
        Me.mnuFormatRowHeight.Size = New System.Drawing.Size(151, 22)
        Me.mnuFormatRowHeight.Text = "Row &Height"
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataGetData, Me.mnuDataFit, Me.mnuDataBar2, Me.mnuDataSelect, Me.mnuDataMove, Me.mnuDataBar1, Me.mnuDataSort, Me.mnuDataParse})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Size = New System.Drawing.Size(42, 20)
        Me.mnuData.Text = "&Data"
        '
        'mnuDataGetData
        '
        Me.mnuDataGetData.Name = "mnuDataGetData"
        Me.mnuDataGetData.Size = New System.Drawing.Size(232, 22)
        Me.mnuDataGetData.Text = "Get &Data from Data Screen"
        '
        'mnuDataFit
        '
        Me.mnuDataFit.Name = "mnuDataFit"
        Me.mnuDataFit.Size = New System.Drawing.Size(232, 22)
        Me.mnuDataFit.Text = "Get &Fit results from Fit Screen"
        '
        'mnuDataBar2
        '
        Me.mnuDataBar2.Name = "mnuDataBar2"
        Me.mnuDataBar2.Size = New System.Drawing.Size(229, 6)
        '
        'mnuDataSelect
        '
        Me.mnuDataSelect.Name = "mnuDataSelect"
        Me.mnuDataSelect.Size = New System.Drawing.Size(232, 22)
        Me.mnuDataSelect.Text = "&Select Data"
        '
        'mnuDataMove
        '
        Me.mnuDataMove.Name = "mnuDataMove"
        Me.mnuDataMove.Size = New System.Drawing.Size(232, 22)
        Me.mnuDataMove.Text = "&Move Selection to Data Screen"
        '
        'mnuDataBar1
        '
        Me.mnuDataBar1.Name = "mnuDataBar1"
        Me.mnuDataBar1.Size = New System.Drawing.Size(229, 6)
        '
        'mnuDataSort
        '
        Me.mnuDataSort.Name = "mnuDataSort"
        Me.mnuDataSort.Size = New System.Drawing.Size(232, 22)
        Me.mnuDataSort.Text = "S&ort Selection"
        '
        'mnuDataParse
        '
        Me.mnuDataParse.Name = "mnuDataParse"
        Me.mnuDataParse.Size = New System.Drawing.Size(232, 22)
        Me.mnuDataParse.Text = "Parse Te&xt to Columns"
        '
        'mnuSheet
        '
        Me.mnuSheet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSheetInsert, Me.mnuSheetDelete, Me.mnuSheetRename})
        Me.mnuSheet.Name = "mnuSheet"
        Me.mnuSheet.Size = New System.Drawing.Size(47, 20)
        Me.mnuSheet.Text = "&Sheet"
        '
        'mnuSheetInsert
        '
        Me.mnuSheetInsert.Name = "mnuSheetInsert"
        Me.mnuSheetInsert.Size = New System.Drawing.Size(155, 22)
        Me.mnuSheetInsert.Text = "&Insert Sheet"
        '
        'mnuSheetDelete
        '
        Me.mnuSheetDelete.Name = "mnuSheetDelete"
        Me.mnuSheetDelete.Size = New System.Drawing.Size(155, 22)
        Me.mnuSheetDelete.Text = "&Delete Sheet"
        '
        'mnuSheetRename
        '
        Me.mnuSheetRename.Name = "mnuSheetRename"
        Me.mnuSheetRename.Size = New System.Drawing.Size(155, 22)
        Me.mnuSheetRename.Text = "&Rename Sheet"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowHome, Me.mnuWindowData, Me.mnuWindowPGPlot, Me.mnuWindowFit})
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
        Me.mnuWindowFit.Text = "&Fit Screen"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuSpreadHelp, Me.mnuHelpOnHelp, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(170, 22)
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuSpreadHelp
        '
        Me.mnuSpreadHelp.Name = "mnuSpreadHelp"
        Me.mnuSpreadHelp.Size = New System.Drawing.Size(170, 22)
        Me.mnuSpreadHelp.Text = "&Spreadsheet Help"
        '
        'mnuHelpOnHelp
        '
        Me.mnuHelpOnHelp.Name = "mnuHelpOnHelp"
        Me.mnuHelpOnHelp.Size = New System.Drawing.Size(170, 22)
        Me.mnuHelpOnHelp.Text = "&How to use Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(170, 22)
        Me.mnuHelpAbout.Text = "&About"
        '
        '_imgItal_0
        '
        Me._imgItal_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgItal_0.Image = CType(resources.GetObject("_imgItal_0.Image"), System.Drawing.Image)
        Me._imgItal_0.Location = New System.Drawing.Point(436, 1)
        Me._imgItal_0.Name = "_imgItal_0"
        Me._imgItal_0.Size = New System.Drawing.Size(33, 20)
        Me._imgItal_0.TabIndex = 10
        Me._imgItal_0.TabStop = False
        Me._imgItal_0.Visible = False
        '
        '_imgItal_1
        '
        Me._imgItal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgItal_1.Image = CType(resources.GetObject("_imgItal_1.Image"), System.Drawing.Image)
        Me._imgItal_1.Location = New System.Drawing.Point(471, 1)
        Me._imgItal_1.Name = "_imgItal_1"
        Me._imgItal_1.Size = New System.Drawing.Size(24, 22)
        Me._imgItal_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._imgItal_1.TabIndex = 9
        Me._imgItal_1.TabStop = False
        Me._imgItal_1.Visible = False
        '
        '_imgBold_0
        '
        Me._imgBold_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._imgBold_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBold_0.Image = CType(resources.GetObject("_imgBold_0.Image"), System.Drawing.Image)
        Me._imgBold_0.Location = New System.Drawing.Point(402, 1)
        Me._imgBold_0.Name = "_imgBold_0"
        Me._imgBold_0.Size = New System.Drawing.Size(32, 20)
        Me._imgBold_0.TabIndex = 11
        Me._imgBold_0.TabStop = False
        Me._imgBold_0.Visible = False
        '
        '_imgUnderline_0
        '
        Me._imgUnderline_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgUnderline_0.Image = CType(resources.GetObject("_imgUnderline_0.Image"), System.Drawing.Image)
        Me._imgUnderline_0.Location = New System.Drawing.Point(504, 1)
        Me._imgUnderline_0.Name = "_imgUnderline_0"
        Me._imgUnderline_0.Size = New System.Drawing.Size(24, 22)
        Me._imgUnderline_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._imgUnderline_0.TabIndex = 8
        Me._imgUnderline_0.TabStop = False
        Me._imgUnderline_0.Visible = False
        '
        '_imgBold_1
        '
        Me._imgBold_1.BackColor = System.Drawing.Color.LightGray
        Me._imgBold_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBold_1.Image = CType(resources.GetObject("_imgBold_1.Image"), System.Drawing.Image)
        Me._imgBold_1.Location = New System.Drawing.Point(372, 1)
        Me._imgBold_1.Name = "_imgBold_1"
        Me._imgBold_1.Size = New System.Drawing.Size(24, 22)
        Me._imgBold_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._imgBold_1.TabIndex = 12
        Me._imgBold_1.TabStop = False
        Me._imgBold_1.Visible = False
        '
        '_imgUnderline_1
        '
        Me._imgUnderline_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgUnderline_1.Image = CType(resources.GetObject("_imgUnderline_1.Image"), System.Drawing.Image)
        Me._imgUnderline_1.Location = New System.Drawing.Point(538, 1)
        Me._imgUnderline_1.Name = "_imgUnderline_1"
        Me._imgUnderline_1.Size = New System.Drawing.Size(24, 22)
        Me._imgUnderline_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._imgUnderline_1.TabIndex = 7
        Me._imgUnderline_1.TabStop = False
        Me._imgUnderline_1.Visible = False
        '
        'imgPaint
        '
        Me.imgPaint.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPaint.Image = CType(resources.GetObject("imgPaint.Image"), System.Drawing.Image)
        Me.imgPaint.Location = New System.Drawing.Point(314, 1)
        Me.imgPaint.Name = "imgPaint"
        Me.imgPaint.Size = New System.Drawing.Size(25, 23)
        Me.imgPaint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgPaint.TabIndex = 13
        Me.imgPaint.TabStop = False
        Me.imgPaint.Visible = False
        '
        'imgLeft
        '
        Me.imgLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgLeft.Image = CType(resources.GetObject("imgLeft.Image"), System.Drawing.Image)
        Me.imgLeft.Location = New System.Drawing.Point(201, 1)
        Me.imgLeft.Name = "imgLeft"
        Me.imgLeft.Size = New System.Drawing.Size(26, 20)
        Me.imgLeft.TabIndex = 6
        Me.imgLeft.TabStop = False
        '
        'imgPrint
        '
        Me.imgPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPrint.Image = CType(resources.GetObject("imgPrint.Image"), System.Drawing.Image)
        Me.imgPrint.Location = New System.Drawing.Point(172, 1)
        Me.imgPrint.Name = "imgPrint"
        Me.imgPrint.Size = New System.Drawing.Size(27, 20)
        Me.imgPrint.TabIndex = 14
        Me.imgPrint.TabStop = False
        '
        'imgCenter
        '
        Me.imgCenter.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCenter.Image = CType(resources.GetObject("imgCenter.Image"), System.Drawing.Image)
        Me.imgCenter.Location = New System.Drawing.Point(229, 1)
        Me.imgCenter.Name = "imgCenter"
        Me.imgCenter.Size = New System.Drawing.Size(26, 20)
        Me.imgCenter.TabIndex = 5
        Me.imgCenter.TabStop = False
        '
        'imgPaste
        '
        Me.imgPaste.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPaste.Image = CType(resources.GetObject("imgPaste.Image"), System.Drawing.Image)
        Me.imgPaste.Location = New System.Drawing.Point(144, 1)
        Me.imgPaste.Name = "imgPaste"
        Me.imgPaste.Size = New System.Drawing.Size(26, 20)
        Me.imgPaste.TabIndex = 15
        Me.imgPaste.TabStop = False
        '
        'imgRight
        '
        Me.imgRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRight.Image = CType(resources.GetObject("imgRight.Image"), System.Drawing.Image)
        Me.imgRight.Location = New System.Drawing.Point(257, 1)
        Me.imgRight.Name = "imgRight"
        Me.imgRight.Size = New System.Drawing.Size(26, 20)
        Me.imgRight.TabIndex = 4
        Me.imgRight.TabStop = False
        '
        'imgCut
        '
        Me.imgCut.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCut.Image = CType(resources.GetObject("imgCut.Image"), System.Drawing.Image)
        Me.imgCut.Location = New System.Drawing.Point(88, 1)
        Me.imgCut.Name = "imgCut"
        Me.imgCut.Size = New System.Drawing.Size(26, 20)
        Me.imgCut.TabIndex = 17
        Me.imgCut.TabStop = False
        '
        'imgCenterAcross
        '
        Me.imgCenterAcross.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCenterAcross.Image = CType(resources.GetObject("imgCenterAcross.Image"), System.Drawing.Image)
        Me.imgCenterAcross.Location = New System.Drawing.Point(285, 1)
        Me.imgCenterAcross.Name = "imgCenterAcross"
        Me.imgCenterAcross.Size = New System.Drawing.Size(27, 20)
        Me.imgCenterAcross.TabIndex = 3
        Me.imgCenterAcross.TabStop = False
        '
        'imgSave
        '
        Me.imgSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgSave.Image = CType(resources.GetObject("imgSave.Image"), System.Drawing.Image)
        Me.imgSave.Location = New System.Drawing.Point(59, 1)
        Me.imgSave.Name = "imgSave"
        Me.imgSave.Size = New System.Drawing.Size(27, 20)
        Me.imgSave.TabIndex = 18
        Me.imgSave.TabStop = False
        '
        'imgOpen
        '
        Me.imgOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgOpen.Image = CType(resources.GetObject("imgOpen.Image"), System.Drawing.Image)
        Me.imgOpen.Location = New System.Drawing.Point(31, 1)
        Me.imgOpen.Name = "imgOpen"
        Me.imgOpen.Size = New System.Drawing.Size(26, 20)
        Me.imgOpen.TabIndex = 19
        Me.imgOpen.TabStop = False
        '
        'imgNew
        '
        Me.imgNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgNew.Image = CType(resources.GetObject("imgNew.Image"), System.Drawing.Image)
        Me.imgNew.Location = New System.Drawing.Point(1, 1)
        Me.imgNew.Name = "imgNew"
        Me.imgNew.Size = New System.Drawing.Size(28, 20)
        Me.imgNew.TabIndex = 20
        Me.imgNew.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Enabled = False
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(570, 1)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(36, 20)
        Me.Command1.TabIndex = 2
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'imgCopy
        '
        Me.imgCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCopy.Image = CType(resources.GetObject("imgCopy.Image"), System.Drawing.Image)
        Me.imgCopy.Location = New System.Drawing.Point(116, 1)
        Me.imgCopy.Name = "imgCopy"
        Me.imgCopy.Size = New System.Drawing.Size(26, 20)
        Me.imgCopy.TabIndex = 16
        Me.imgCopy.TabStop = False
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.grdSpread)
        Me.C1Sizer1.Controls.Add(Me.FormulaBar1)
        Me.C1Sizer1.Controls.Add(Me.Command1)
        Me.C1Sizer1.Controls.Add(Me.imgNew)
        Me.C1Sizer1.Controls.Add(Me.imgOpen)
        Me.C1Sizer1.Controls.Add(Me.imgCenterAcross)
        Me.C1Sizer1.Controls.Add(Me.imgSave)
        Me.C1Sizer1.Controls.Add(Me.imgRight)
        Me.C1Sizer1.Controls.Add(Me.imgCut)
        Me.C1Sizer1.Controls.Add(Me.imgCenter)
        Me.C1Sizer1.Controls.Add(Me.imgCopy)
        Me.C1Sizer1.Controls.Add(Me.imgLeft)
        Me.C1Sizer1.Controls.Add(Me.imgPaste)
        Me.C1Sizer1.Controls.Add(Me._imgUnderline_1)
        Me.C1Sizer1.Controls.Add(Me.imgPrint)
        Me.C1Sizer1.Controls.Add(Me._imgUnderline_0)
        Me.C1Sizer1.Controls.Add(Me.imgPaint)
        Me.C1Sizer1.Controls.Add(Me._imgItal_1)
        Me.C1Sizer1.Controls.Add(Me._imgBold_1)
        Me.C1Sizer1.Controls.Add(Me._imgItal_0)
        Me.C1Sizer1.Controls.Add(Me._imgBold_0)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = resources.GetString("C1Sizer1.GridDefinition")
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 24)
        Me.C1Sizer1.Margin = New System.Windows.Forms.Padding(0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Padding = New System.Windows.Forms.Padding(1)
        Me.C1Sizer1.Size = New System.Drawing.Size(653, 499)
        Me.C1Sizer1.SplitterWidth = 2
        Me.C1Sizer1.TabIndex = 23
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'grdSpread
        '
        Me.grdSpread.Location = New System.Drawing.Point(1, 52)
        Me.grdSpread.Name = "grdSpread"
        Me.grdSpread.Size = New System.Drawing.Size(651, 446)
        Me.grdSpread.TabIndex = 22
        Me.grdSpread.WorkbookSetState = resources.GetString("grdSpread.WorkbookSetState")
        '
        'FormulaBar1
        '
        Me.FormulaBar1.Location = New System.Drawing.Point(1, 23)
        Me.FormulaBar1.Name = "FormulaBar1"
        Me.FormulaBar1.Size = New System.Drawing.Size(651, 27)
        Me.FormulaBar1.TabIndex = 21
        Me.FormulaBar1.TabStop = False
        '
        'frmSpread
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(653, 523)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.txtTip)
        Me.Controls.Add(Me.VSAwk1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(62, 101)
        Me.Name = "frmSpread"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Spreadsheet"
        CType(Me.VSAwk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgItal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUnderline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me._imgItal_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgItal_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBold_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgUnderline_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBold_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgUnderline_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPaint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCenter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPaste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCenterAcross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.C1Sizer1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
