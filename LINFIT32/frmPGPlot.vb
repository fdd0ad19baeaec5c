' Holds the state of a Windows Forms dialog for plot and print options: axis limits and labels,
' error-bar and minor-tick settings, a primary data set and an optional second one with their fit
' values, note and legend choices, hard-copy choices, and kernel32 imports for listing drives,
' starting a process and waiting for it to finish. The numeric settings are Short codes, and the
' Private constants declared beside them give their allowed values. Option Strict Off allows
' implicit narrowing conversions and late binding anywhere in the class.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPGPlot
	Inherits System.Windows.Forms.Form
	'************************************************************************
	'--- Form:  frmPGPlot  Printing/Plot Options
	'--- Last Update:   9/11/03
	'************************************************************************
	
	'--- Used for Dragging function
	Public Dragging As Boolean
	
	'--- Graph Specifications
	Private XLabel As String
	Private title As String
	Private YLabel As String
	Private YGrMin As Single
	Private XGrMin As Single
	Private XGrMax As Single
	Private YGrMax As Single
	Private YGrMin1 As Single
	Private XGrMin1 As Single
	Private XGrMax1 As Single
	Private YGrMax1 As Single
	Private MinorTickX As Short
	Private MinorTickY As Short
	Private Const MinorTickAuto As Short = 0
	Private Const MinorTickOn As Short = 1
	Private Const MinorTickOff As Short = 2
	Private pgYEbarOn As Boolean
	Private pgXEbarOn As Boolean
	Private IEbarSkip As Short
	Private pgYEbarAuto As Boolean
	Private pgXEbarAuto As Boolean
	Private imodeX As Short
	Private Const ModeXPercent As Short = 1
	Private Const ModeXConst As Short = 2
	
	'--- Data Set to be plotted
	Private npts As Short
	Private LocalLinLog As Short
	Private MODE As Short
	Private imode As Short
	Private Yerr As Single
	Private Xerr As Single
	Private XErrNum As Single
	''' <summary>
	''' Each of these four arrays is declared with an upper bound of 10, so it has eleven elements,
	''' indexed 0 to 10.
	''' </summary>
	Private AA(10) As Single
	Private IA(10) As Short
	Private dyda(10) As Single
	Private Sigfia(10) As Single
	Private NTOT As Short
	Private JFitFunc As Short
	Private NCON As Short
	''' <summary>
	''' These arrays are declared without bounds, so they stay Nothing until a ReDim or an
	''' assignment sizes them, and indexing one before that throws.
	''' </summary>
	Private X() As Single
	Private Y() As Single
	Private SIGMAY() As Single
	Private Sigfit() As Single
	Private sigfile() As Single
	Private YEbar() As Single
	Private sigfileX() As Single
	Private SIGMAX() As Single
	Private CHISQ As Single
	Private KM As Short
	Private PGPlotFitFunc As Boolean
	
	'--- Graph Annotations
	Private IFont As Short
	Private I As Short
	Private IPointStyle As Short
	Private ILPT As Short
	Private PlotLineStyle As Short
	Private secPlotLineStyle As Short
	
	'--- Hard Copy options
	Private Const KLandscape As Short = 0
	Private Const KPortrait As Short = 1
	Private Const KSmall As Short = 0
	Private Const KLarge As Short = 1
	Private Const LPTNone As Short = 0 ' No Printer port
	Private Const LPT1 As Short = 1 ' Printer port is LPT1
	Private Const LPT2 As Short = 2 ' Printer port is LPT2
	Private Const LPT3 As Short = 3 ' Printer port is LPT3
	Private Const LPT4 As Short = 4 ' Printer port is LPT4
	Private KOrient As Short
	Private KSize As Short
	
	Private Const IPostscript As Short = 1
	Private Const IScreen As Short = 2
	Private Const IPSPrint As Short = 3
	Private Const IGSView As Short = 4
	Private Const IGhost As Short = 5
	Private GSV As Boolean
	Private Ghost As Boolean
	
	Private Const LinScale As Short = 0
	Private Const LogScale As Short = 1
	Private ebarX As Short
	Private ebarY As Short
	Private PSFile As String
	Private LockTL As Boolean
	Private LockR As Boolean
	Private ProgName As String
	Private ScreenPlotEnterPressed As Boolean
	Private MouseX As Integer
	Private MouseY As Integer
	Private XNotePos As Single
	Private YNotePos As Single
	Private NoteOn As Boolean
	''' <summary>
	''' Upper bound 4 gives five elements, indexed 0 to 4.
	''' </summary>
	Private Legend(4) As Short
	
	''' <summary>
	''' As New creates this object during construction, after MyBase.New and before the constructor
	''' calls InitializeComponent.
	''' </summary>
	Private cfgTextFile As New TextFile
	
	''' <summary>
	''' These are GetDriveType's return codes for a local hard disk (3) and a network drive (4).
	''' </summary>
	Private Const DRIVE_FIXED As Short = 3
	Private Const DRIVE_REMOTE As Short = 4
	
	''' <summary>
	''' Fills lpBuffer with null-separated root paths such as C:\. The string passed must already be
	''' at least nBufferLength characters long, and a return value larger than nBufferLength means
	''' the buffer was too short.
	''' </summary>
	Private Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
	Private Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
	''' <summary>
	''' Blocks the calling thread until the handle is signalled. With INFINITE the form cannot
	''' respond to input until the launched process exits.
	''' </summary>
	Private Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
	
	'--- Used for Ghostview
	Private Declare Function CreateProcess Lib "kernel32" Alias "CreateProcessA" (ByVal lpApplicationName As Integer, ByVal lpCommandLine As String, ByVal lpProcessAttributes As Integer, ByVal lpThreadAttributes As Integer, ByVal bInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As Integer, ByVal lpCurrentDirectory As Integer, ByRef lpStartupInfo As STARTUPINFO, ByRef lpProcessInformation As PROCESS_INFORMATION) As Integer
	''' <summary>
	''' The process and thread handles returned through PROCESS_INFORMATION each need their own
	''' CloseHandle call, or they stay open.
	''' </summary>
	Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
	Private Const NORMAL_PRIORITY_CLASS As Integer = &H20
	''' <summary>
	''' Declared as Short, but widened to Integer -1 it becomes &amp;HFFFFFFFF, the Win32 value for
	''' an unbounded wait.
	''' </summary>
	Private Const INFINITE As Short = -1
	
	''' <summary>
	''' This flag makes CreateProcess honour the startup info's show-window field, and SW_MINIMIZE
	''' (6) starts the new window minimized.
	''' </summary>
	Private Const STARTF_USESHOWWINDOW As Integer = &H1
	Private Const SW_MINIMIZE As Short = 6
	
	'--- Second Data Set
	Dim PlotSecDataSet As Boolean
	Dim pgSecYEbarOn As Boolean
	Dim pgSecYEbarAuto As Boolean
	Dim pgSecPlotFitFunc As Boolean
	Dim pgSecXEbarOn As Boolean
	Dim pgSecXEbarAuto As Boolean
	Dim nptSec As Short
	Dim ModeSec As Short
	Dim imodeSec As Short
	Dim KMSec As Short
	Dim YerrSec As Single
	Dim ChisqSec As Single
	Dim imodeXSec As Short
	Dim XErrSec As Single
	Dim AASec(10) As Single
	Dim JFitFuncSec As Short
	Dim ISecPointStyle As Short
	Dim NTotSec As Short
	Dim frmPGPlotActive As Boolean = False
	
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Field initializers such as cfgTextFile and frmPGPlotActive run before InitializeComponent,
	''' so none of the controls exist yet at that point.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False when the call comes from the finalizer, and managed members such as
		' components must not be touched then.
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
	Public WithEvents txtNErr As System.Windows.Forms.TextBox
	''' <summary>
	''' These three radio buttons share one container, so checking one unchecks the others
	''' automatically.
	''' </summary>
	Public WithEvents _optEBarOpt_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optEBarOpt_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optEBarOpt_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraEBarOpt As System.Windows.Forms.GroupBox
	Public WithEvents fraOptions As System.Windows.Forms.GroupBox
	Public WithEvents cboSecPoint As System.Windows.Forms.ComboBox
	Public WithEvents cboSecPSize As System.Windows.Forms.ComboBox
	''' <summary>
	''' This dialog is not declared WithEvents, so no Handles clause can attach to its events.
	''' </summary>
	Public cmDlgPGSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
	Public WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
	Public WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
	Public WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
	Public WithEvents C1DockingTabPage4 As C1.Win.C1Command.C1DockingTabPage
#End Region
End Class
