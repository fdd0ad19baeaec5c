<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmSpread
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents txtTip As System.Windows.Forms.TextBox
	Public CMDlgSprdOpen As System.Windows.Forms.OpenFileDialog
	Public CMDlgSprdSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents VSAwk1 As AxC1AwkLib.AxC1Awk
	Public WithEvents imgBold As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents imgItal As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents imgUnderline As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents bar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileBar2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePrintArea As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileBar3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditPasteVal As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEditClear As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditDelRow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditDelCol As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditBar2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
	Friend WithEvents grdSpread As SpreadsheetGear.Windows.Forms.WorkbookView
	Friend WithEvents FormulaBar1 As SpreadsheetGear.Windows.Forms.FormulaBar
	Friend WithEvents mnuFormatColWidth As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFormatColsAuto As System.Windows.Forms.ToolStripMenuItem
#End Region
	' Form level variables
	Private Const RowHeadWidth As Short = 1200
	Dim WorkbookChanged As Boolean 'Initialized in NewBook
	Dim MySaveAs As Boolean '        File saved with SaveAs or SaveCopyAs.
	Dim FileInProgram As Boolean 'Set True when opening or saving files from within the program.
	Dim ExcelFileName As String ' Name of the Excel File.
	Dim FileName As String ' Name of file being worked on.
	Dim TextFileName As String
	Dim FileType As Short ' Status of file.
	Dim MyCap As String
	Dim ReturnToSpreadFromModal As Boolean
	Dim X() As Single
	Dim Y() As Single
	Dim SIGMAY() As Single
	Dim sigfile() As Single
	Dim SIGMAX() As Single
	Dim sigfileX() As Single
	Dim KM As Short
	Dim imode As Short
	Dim MODE As Short
	Dim npts As Short
	Dim Yerr As Single
	Dim imodeX As Short
	Dim Xerr As Single
	Dim MyTimer As Short
End Class
