' Declares the plot form's designer-generated constructor, disposal and control fields, together
' with the form-level state used for drawing one primary and one optional secondary data set. The
' constructor builds the controls, and Dispose releases them. The remaining fields hold axis
' bounds, labels, fit parameters, error-bar settings and output choices. The form's methods share
' these fields. Small integer constants give names to the mode, orientation, size, port, output
' and scale codes stored in the Short fields.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO 'required for  diskdrive info
Imports System.Runtime.InteropServices
#Const DEBUGON = 0
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPGPlot
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The base Form constructor runs before InitializeComponent, so the control fields are only
	''' usable after this constructor returns.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Components are released only on an explicit Dispose (Disposing True). components stays
		' Nothing when the designer added nothing that needs the container, hence the check.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base Form cleanup runs on every path, whether or not the managed components were
		' disposed.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtNErr As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Three radio buttons share one base name with trailing indexes 0 to 2.
    ''' </summary>
    Public WithEvents _optEBarOpt_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optEBarOpt_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optEBarOpt_0 As System.Windows.Forms.RadioButton
    Public WithEvents fraEBarOpt As System.Windows.Forms.GroupBox
    Public WithEvents fraOptions As System.Windows.Forms.GroupBox
    Public WithEvents cboSecPoint As System.Windows.Forms.ComboBox
    Public WithEvents cboSecPSize As System.Windows.Forms.ComboBox
    Public cmDlgPGSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage4 As C1.Win.C1Command.C1DockingTabPage
#End Region
    Public Dragging As Boolean


    Dim XLabel, title, YLabel As String
    Dim YGrMin, XGrMin, XGrMax, YGrMax As Single

    Dim YGrMin1, XGrMin1, XGrMax1, YGrMax1 As Single
    Dim MinorTickX, MinorTickY As Short 'Minor tick mark variables
    Const MinorTickAuto As Short = 0 'if true auto change minor tick number
    Const MinorTickOn As Short = 1 'if true add 1 to #intervals (true=5, false=4)
    Const MinorTickOff As Short = 2 'Plot no minor ticks
    Dim pgYEbarOn As Boolean
    Dim pgXEbarOn As Boolean
    Dim IEbarSkip As Short
    Dim pgYEbarAuto As Boolean
    Dim pgXEbarAuto As Boolean
    Dim imodeX As Short
    Const ModeXPercent As Short = 1
    Const ModeXConst As Short = 2
    Dim npts As Short
    Dim LocalLinLog As Short
    Dim MODE As Short
    Dim imode As Short
    Dim Yerr As Single
    Dim Xerr As Single
    Dim XErrNum As Single
    ''' <summary>
    ''' VB array bounds are inclusive, so each of these fixed arrays has 11 elements, indexes 0
    ''' through 10.
    ''' </summary>
    Dim AA(10) As Single
    Dim IA(10) As Short
    Dim dyda(10), Sigfia(10) As Single
    Dim NTOT As Short
    Dim JFitFunc As Short
    Dim NCON As Short
    ''' <summary>
    ''' These dynamic arrays have no storage and are Nothing until they are sized with ReDim.
    ''' </summary>
    Dim X() As Single
    Dim Y() As Single
    Dim SIGMAY() As Single
    Dim Sigfit() As Single
    Dim sigfile() As Single
    Dim YEbar() As Single
    Dim sigfileX() As Single
    Dim SIGMAX() As Single
    Dim CHISQ As Single
    Dim KM As Short
    Dim PGPlotFitFunc As Boolean
    Dim IFont As Short
    Dim I, IPointStyle, ILPT As Short
    Dim PlotLineStyle As Short
    Dim secPlotLineStyle As Short
    ''' <summary>
    ''' KLandscape and KSmall are both 0, and KPortrait and KLarge are both 1, so KOrient must be
    ''' tested only against the orientation pair and KSize only against the size pair.
    ''' </summary>
    Const KLandscape As Short = 0
    Const KPortrait As Short = 1
    Const KSmall As Short = 0
    Const KLarge As Short = 1
    Const LPTNone As Short = 0
    Const LPT1 As Short = 1
    Const LPT2 As Short = 2
    Const LPT3 As Short = 3
    Const LPT4 As Short = 4
    Dim KOrient, KSize As Short
    ''' <summary>
    ''' The output-target codes are distinct values from 1 to 5. Zero matches none of them.
    ''' </summary>
    Const IPostscript As Short = 1
    Const IScreen As Short = 2
    Const IPSPrint As Short = 3
    Const IGSView As Short = 4
    Const IGhost As Short = 5
    Dim GSV, Ghost As Boolean
    Const LinScale As Short = 0
    Const LogScale As Short = 1
    Dim ebarX, ebarY As Short
    Dim PSFile As String
    Dim LockTL, LockR As Boolean
    Dim ProgName As String
    Dim ScreenPlotEnterPressed As Boolean 'used by PGPlot to determine if enter key pressed which closes the form
    Dim MouseX, MouseY As Integer
    Dim XNotePos, YNotePos As Single
    Dim NoteOn As Boolean
    ''' <summary>
    ''' Legend(4) has five elements, indexes 0 to 4.
    ''' </summary>
    Dim Legend(4) As Short
    ''' <summary>
    ''' The initializer creates a new TextFile for each form instance before the constructor body
    ''' runs.
    ''' </summary>
    Dim cfgTextFile As New TextFile
    Private Const DRIVE_FIXED As Short = 3
    Private Const DRIVE_REMOTE As Short = 4

    Private Const NORMAL_PRIORITY_CLASS As Integer = &H20
    ''' <summary>
    ''' Stored as a Short. -1 widened to Integer sets all bits, which is the Win32 wait-forever
    ''' value.
    ''' </summary>
    Private Const INFINITE As Short = -1
    Private Const STARTF_USESHOWWINDOW As Integer = &H1
    Private Const SW_MINIMIZE As Short = 6
    ' The kernel32 routines and their structures are in the kernel32 module (stubs/kernel32).
    Dim PlotSecDataSet As Boolean
    ''' <summary>
    ''' The fields from here down to NTotSec hold the secondary data set's copies of the primary
    ''' plot's error-bar, fit, mode and point-count settings.
    ''' </summary>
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
    ''' <summary>
    ''' Starts False explicitly for each new form instance.
    ''' </summary>
    Dim frmPGPlotActive As Boolean = False 'used to redraw form when active

End Class
