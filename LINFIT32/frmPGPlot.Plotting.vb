' Builds plots by writing temporary data and configuration files and running an external
' pgplot.exe on them, either in a window or as PostScript that can be saved, printed, or passed on
' to GSView or Ghostscript. PGPlot is the central routine: it writes the files, locates the
' executable and picks a launch style from an output code. The button handlers choose that code,
' and ShellWait and FindGS support the launch. GetSecData copies the current data set into a
' second temp file and the form's secondary-set fields and controls. The combo box and checkbox
' handlers only copy user choices into form-level fields such as legend, point style, line style,
' minor ticks and axis locks, which persist between plots.
Option Strict Off
Option Explicit On

Imports System.Buffer
Imports System.Runtime.InteropServices
Imports System.IO
Imports SpreadsheetGear
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility.VB6.Support
Imports LinFit32.modPrintText


Partial Friend Class frmPGPlot
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Stores the mode that ScaleAxis reads: values 1, 2 and 3 choose the iauto argument for each
	''' axis, and any other value skips autoscaling.
	''' </summary>
	Public Sub SetLocalLinLog(ByRef Ibuf As Short)

		LocalLinLog = Ibuf

	End Sub

	''' <summary>
	''' Codes 3 to 5 all produce PostScript and wait for pgplot.exe to finish. Code 3 leaves the
	''' file for the caller, 4 then opens pgtemp.ps in GSView, and 5 sends it to a Windows printer
	''' through Ghostscript. Any other code writes the files but launches nothing.
	''' </summary>
	Private Sub PGPlot(ByRef IPlotOut As Short)
		'IPlotOut = 1 for PS
		'         = 2 for window
		' Local String for IPlotOut = 1,2
		'             for GSView = 4,5

		Dim base_Renamed As String
		Dim linestr(30) As String
		Dim i As Short
		Dim ibuf3 As Short
		Dim Answ As Integer
		Dim txt As New FixedLengthString(80)
		Dim idummy As Short
		Dim IAns2 As Integer
		Dim LocDat As String
		Dim LocDat2 As String
		Dim LocCfg As String
		Dim GS As String
		Dim GSV As String
		Dim msg1 As String

		Dim Path As String
		Dim PlotPath As String

		Path = GetTempDir()

		' Delete Old temp file if it's still around
		Call DelTemp(ibuf3)
		If (ibuf3 < 0) Then
			Call MsgBox("DelTemp error " & Str(CDbl(ibuf3)))
		End If

		LocDat = Path & "pgtemp.dat"
		LocDat2 = Path & "pgtemp2.dat"
		LocCfg = Path & "pgtemp.cfg"
		' Sets under 1000 points are written by SavePGFile. Larger ones go through pgdat, which
		' receives the first element of X, Y and sigfile by reference, the point count, and a flag
		' that is 1 when the user supplied Y errors.
		If (npts < 1000) Then
			' Save Configuration File
			Call SavePGFile(LocDat)

		Else

			If (UserYerrInProgram) Then
				i = 1
			Else
				i = 0
			End If

			Call pgdat(X(1), Y(1), sigfile(1), npts, i)
		End If
		' SaveCfg receives both data paths and the output code. pgplot.exe is later given only
		' LocCfg, so everything it needs must reach it through that file.
		Call SaveCfg(LocDat, LocDat2, LocCfg, IPlotOut)

		' Run PGPlot


		If Microsoft.VisualBasic.Right(VBFitPath, 1) <> "\" Then
			' Guarantees a trailing backslash so the executable name can be appended directly.
			VBFitPath = Trim(VBFitPath) & "\"

		End If

		txt.Value = VBFitPath & "pgplot.exe"
		' The code treats a negative result from myexist as "found". The install folder is tried
		' first, then a fixed fallback folder, and the routine aborts with a message if neither
		' holds the executable.
		Call myexist(txt.Value, i)
		If (i < 0) Then
			PlotPath = VBFitPath
		Else
			txt.Value = "e:\my32\pgplot.exe"
			Call myexist(txt.Value, i)
			If (i < 0) Then
				PlotPath = "e:\my32\"
			Else

				msg1 = "Unexpected error:" & vbCrLf
				If (Program = "LIN") Then
					msg1 = msg1 & "Linfit "
				ElseIf (Program = "NON") Then 
					msg1 = msg1 & "Nonlin "
				End If
				msg1 = msg1 & "can't find PGPlot.exe" & vbCrLf
				msg1 = msg1 & "Please check with Physics Department"
				Call MsgBox(msg1)

				Exit Sub
			End If
		End If

		' The program and file paths are quoted, so a folder name with a space stays one argument.
		If (IPlotOut = 2) Then

			base_Renamed = """" & PlotPath & "pgplot.exe"" wv """ & LocCfg & """"
			' Window style 1 shows pgplot normally with focus. Shell returns at once, so the plot
			' window runs alongside this form.
			IAns2 = Shell(base_Renamed, 1)


		ElseIf (IPlotOut = 1) Then 

			base_Renamed = """" & PlotPath & "pgplot.exe"" ps """ & LocCfg & """"
			' Style 6 starts pgplot minimized without focus and does not wait, so pgplot may still
			' be writing when this routine returns.
			IAns2 = Shell(base_Renamed, 6)
		ElseIf (IPlotOut = 3) Then 

			base_Renamed = """" & PlotPath & "pgplot.exe"" ps """ & LocCfg & """"
			' ShellWait blocks until pgplot.exe exits, so the PostScript file is complete before
			' cmdPSPrint_Click opens its print dialog.
			ShellWait(base_Renamed)

		ElseIf (IPlotOut = 4) Then 

			base_Renamed = """" & PlotPath & "pgplot.exe"" ps """ & LocCfg & """"
			' FindGS decides what to search for from the form-level Ghost and GSV flags, not from
			' IPlotOut. The local GSV here only receives the folder it found.
			Call FindGS(GS, GSV)
			If (Len(GS) = 0) Then

				If (Program = "LIN") Then
					msg1 = "Linfit "
				ElseIf (Program = "NON") Then 
					msg1 = "Nonlin "
				End If
				 msg1 = msg1 & "can't find GSView."

			Else

				GS = """" & Trim(GS) & """ """ & Path & "pgtemp.ps"""
				base_Renamed = """" & PlotPath & "pgplot.exe"" ps """ & LocCfg & """"
				' pgplot.exe must finish writing pgtemp.ps before GSView is started on it, hence
				' the blocking ShellWait before the asynchronous Shell.
				ShellWait(base_Renamed)

				IAns2 = Shell(GS, 1)

			End If


		ElseIf (IPlotOut = 5) Then 
			base_Renamed = """" & PlotPath & "pgplot.exe"" ps """ & LocCfg & """"
			Call FindGS(GS, GSV)
			If (Len(GS) = 0) Then

				If (Program = "LIN") Then
					msg1 = "Linfit "
				ElseIf (Program = "NON") Then 
					msg1 = "Nonlin "
				End If
				msg1 = msg1 & "can't find GhostScript."

			Else

				' Ghostscript runs in batch mode with no pause, uses the folder FindGS returned as
				' its include path, and writes to the mswinpr2 Windows printer device. vbHide
				' keeps its console out of sight.
				GSV = " -I""" & GSV & """ -sDEVICE=mswinpr2 -dBATCH -dNOPAUSE """ & Path & "pgtemp.ps"""
				GS = """" & Trim(GS) & """" & GSV
				base_Renamed = """" & PlotPath & "pgplot.exe"" ps """ & LocCfg & """"
				ShellWait(base_Renamed)

				IAns2 = Shell(GS, vbHide)

			End If

		End If

	End Sub

	''' <summary>
	''' Starts cmdline as a new process, minimized without focus, and blocks the UI thread until it
	''' exits. It then closes the thread and process handles that CreateProcess returned in pi.
	''' Failures are reported only by message box; the caller gets no result.
	''' </summary>
	Sub ShellWait(ByRef cmdline As String)
		Dim pi As PROCESS_INFORMATION
		Dim ret As Integer


		Dim si As STARTUPINFO
		' CreateProcess needs cb set to the structure size. dwFlags = 1 makes it honour
		' wShowWindow.
		si.cb = Len(si)
		si.dwFlags = 1   'STARTF_USESHOWWINDOW
		si.wShowWindow = vbMinimizedNoFocus

		' With 0 as the application name, CreateProcess takes the program from the first token of
		' cmdline, which is why callers quote the pgplot path.
		ret = CreateProcess(0, cmdline, 0, 0, 1, NORMAL_PRIORITY_CLASS, 0, 0, si, pi)
		If ret = 0 Then
			MsgBox("CreateProcess failed")
		Else
			' INFINITE means a pgplot.exe that never exits leaves this form frozen.
			ret = WaitForSingleObject(pi.hProcess, INFINITE)
			ret = CloseHandle(pi.hThread)
			If ret = 0 Then
				MsgBox("closehande failed)")
			End If
			ret = CloseHandle(pi.hProcess)
			If ret = 0 Then
				MsgBox("closehandle failed)")
			End If
		End If


	End Sub

	''' <summary>
	''' Scans fixed and network drives in the order Windows lists them and returns the first GSView
	''' or Ghostscript executable found through gspath and gsdir. The form-level GSV flag is checked
	''' before Ghost, so GSV wins when both are set. If nothing is found, it explains the search in
	''' a message box and sets gspath to an empty string, leaving gsdir unchanged.
	''' </summary>
	Sub FindGS(ByRef gspath As String, ByRef gsdir As String)
		'Search for installed gsview program in usual locations

		' Called by PGPlot() if user requests plot that uses
		' Ghostscript ( IPlotOut = 4 or 5 )

		Dim FSO As Scripting.FileSystemObject
		Dim f As Scripting.Folder
		Dim fc As Scripting.Folders

		Dim Length As Integer
		Dim Drives As String = New String(Chr(0), 2048)
		Dim ccc As String
		Dim savedrive As String
		Dim dirun As String
		Dim Drive As String
		Dim i As Integer
		Dim dt As Integer
		Dim found As Boolean
		Dim DirB As String
		Dim VsCom As String
		Dim idummy As Short
		Dim msg1 As String
		Dim GS As String
		Dim GSFolder As String


		' Drives receives root paths, each ended by a null character, with an extra null after the
		' last, e.g. "C:\<nul>D:\<nul><nul>".
		Length = GetLogicalDriveStrings(2047, Drives)
		FSO = New Scripting.FileSystemObjectClass

		' Each pass takes the text before the first null as one root. For the example, the passes
		' yield C:\ and then D:\, leaving a lone null; InStr then returns 1 and the loop stops. A
		' result of 0 also stops it.
		Do
			i = InStr(Drives, Chr(0))
			If (i > 1) Then

				Drive = Microsoft.VisualBasic.Left(Drives, i - 1)
				Drive = Trim(Drive)
				dt = 0
				dt = GetDriveType(Drive)
				If (dt = DRIVE_REMOTE Or dt = DRIVE_FIXED) Then
					' Each folder is tried only while the previous check came back not found
					' (idummy >= 0). The first one that exists (Progra~1 is the short Program
					' Files name) becomes the base for gsview\gsview32.exe and then gsview64.exe.
					If (GSV) Then 'Look for GhostGum
						GS = Trim(Drive) & "gstools"
						Call myexist(GS, idummy)
						If (idummy >= 0) Then
							GS = Trim(Drive) & "ghostgum"
							Call myexist(GS, idummy)
						End If

						If (idummy >= 0) Then
							GS = Trim(Drive) & "Progra~1\ghostgum"
							Call myexist(GS, idummy)
						End If

						If (idummy < 0) Then
							GSFolder = Trim(GS) & "\gsview"
							GS = GSFolder & "\gsview32.exe"
						End If

						Call myexist(GS, idummy)
						If (idummy >= 0) Then
							GS = GSFolder & "\gsview64.exe"
						End If

						' A hit ends the whole drive scan, so an earlier drive always wins over a
						' later one.
						Call myexist(GS, idummy)
						If (idummy < 0) Then
							found = True
							Exit Do
						End If

					ElseIf (Ghost) Then 'Look for GhostScript
						GS = Trim(Drive) & "gstools"
						Call myexist(GS, idummy)
						If (idummy >= 0) Then
							GS = Trim(Drive) & "gs"
							Call myexist(GS, idummy)
						End If

						If (idummy >= 0) Then
							GS = Trim(Drive) & "Progra~1\gs"
							Call myexist(GS, idummy)
						End If

						' Every subfolder whose name starts with gs and contains a dot is probed
						' for gswin32c.exe directly, then under bin, then gswin64c.exe in that
						' last folder. GS is overwritten for each match, so the check after the
						' loop sees only the last matching subfolder enumerated.
						If (idummy < 0) Then
							'See if there is a subdirectory "gs8.41" or somesuch
							f = FSO.GetFolder(GS)
							fc = f.SubFolders
							Dim fa As Scripting.Folder
							DirB = GS
							For Each fa In fc
								ccc = (ccc & fa.Name & vbCrLf)
								If (Microsoft.VisualBasic.Left(fa.Name, 2) = "gs" And _
									InStr(fa.Name, ".") > 0) Then

									GSFolder = DirB & "\" & fa.Name
									GS = GSFolder & "\gswin32c.exe"
									Call myexist(GS, idummy)
									If (idummy >= 0) Then
										GSFolder = GSFolder & "\bin"
										GS = GSFolder & "\gswin32c.exe"
									End If
									Call myexist(GS, idummy)

									If (idummy >= 0) Then
										GS = GSFolder & "\gswin64c.exe"
									End If

								End If

							Next

							Call myexist(GS, idummy)
							If (idummy < 0) Then
								found = True
								Exit Do
							End If
						End If
					End If

				End If

				' Drops the root just handled and its null so the next pass starts on the
				' following root.
				Drives = Mid(Drives, i + 1)

			End If

		Loop Until i <= 1

		If (found) Then

			gspath = GS
			gsdir = GSFolder
		Else

			If (Program = "LIN") Then
				msg1 = "Linfit "
			ElseIf (Program = "NON") Then 
				msg1 = "Nonlin "
			End If
			msg1 = msg1 & "cannot find GSView.  " & msg1 & "looks on both "
			msg1 = msg1 & "local and remote (network) drives for the default "
			msg1 = msg1 & "path \gstools\gsview\gsview32.exe.  It may be "
			msg1 = msg1 & "that the program is not installed on this system "
			msg1 = msg1 & "or is installed in a non-default directory." & vbCrLf & vbCrLf
			msg1 = msg1 & "The on-line help gives instructions for obtaining "
			msg1 = msg1 & "(usually free) a copy of GSView."
			Call MsgBox(msg1, MsgBoxStyle.Information, "GSView not found")

			gspath = ""

		End If

	End Sub

	''' <summary>
	''' Writes the current data to pgtemp2.dat, the second data file PGPlot passes to SaveCfg. It
	''' records the mode, point count, KM and chi-square through the store_ routines with argument
	''' 1. It then sets the secondary fit-function and error-bar options to the choices valid for
	''' this data.
	''' </summary>
	Sub GetSecData()
		Dim i As Short
		Dim base_Renamed As String
		Dim ifr, ifrdum As Short
		Dim IPlotOut As Short
		Dim LocDat As String

		' Subroutine to call when user wishes to send current program
		' data to PGPlot as a secondary data set

		' Make a data file,
		' Not a full cfg file

		PlotSecDataSet = True

		Dim Path As String

		Path = GetTempDir()

		' Delete Old temp file if it's still around
		Call DelTemp2(i)
		If (i < 0) Then
			Call MsgBox("DelTemp error " & Str(CDbl(i)))
		End If


		LocDat = Path & "pgtemp2.dat"

		' Save Configuration File
		Call SavePGFile(LocDat)
		Call store_mode(ModeSec, imodeSec, YerrSec, 1, False)
		Call store_npts(nptSec, 1)
		Call store_KM(KMSec, 1)
		Call store_chisq(ChisqSec, 1)

		If (XYErr) Then
			Call store_modeX(imodeXSec, XErrSec, 1, False)
		End If

		' A fit function is offered for the secondary set only when a fit exists. Otherwise option
		' 1 (off) is selected and the whole frame is disabled.
		If (FitDone <> 0) Then
			secPlotLineStyle = PlotLineStyle
			If (PGPlotFitFunc) Then
				pgSecPlotFitFunc = True
			Else
				pgSecPlotFitFunc = False
			End If
			fraSecFitFunc.Enabled = True
			optSecPlotFF(0).Enabled = True
			optSecPlotFF(1).Enabled = True
			optSecPlotFF(0).Checked = True

			Call store_FitFunc(JFitFuncSec, NTotSec, NCON, IA, 1)
			Call store_FitParam(AASec, Sigfia, 1)
		Else
			pgSecPlotFitFunc = False
			optSecPlotFF(1).Checked = True
			optSecPlotFF(0).Enabled = False
			optSecPlotFF(1).Enabled = False
			fraSecFitFunc.Enabled = False
		End If

		If ((ModeSec = 0) And FitDone) Then
			' For mode 0 after a fit, a single error is derived as SIGMAY(1) times the square root
			' of chi-square. For example, 0.5 with chi-square 4 gives 1.0.
			YerrSec = (SIGMAY(1) * System.Math.Sqrt(ChisqSec))
		End If

		' And binds tighter than Or, so the test means: mode -1, or mode 0 with a fit, or mode 1
		' with imodeSec 1, or imodeSec 2 in any mode, or imodeSec 3 with user Y errors.
		If ((ModeSec = -1) Or ((ModeSec = 0) And FitDone) Or (ModeSec = 1 And imodeSec = 1 Or imodeSec = 2 Or imodeSec = 3 And UserYerrInProgram)) Then
			fraSecYEbars.Enabled = True
			For i = 0 To 2
				optSecYEbars(i).Enabled = True
			Next i
			' Options map as 0 on, 1 off, 2 automatic. The primary settings EBarOn and pgYEbarAuto
			' become the starting choice.
			If (EBarOn) Then
				pgSecYEbarOn = True
				If (pgYEbarAuto) Then
					pgSecYEbarAuto = True
					optSecYEbars(2).Checked = True
				Else
					pgSecYEbarAuto = False
					optSecYEbars(0).Checked = True
				End If
			Else
				pgSecYEbarOn = False
				optSecYEbars(1).Checked = True
			End If
		Else
			pgSecYEbarOn = False
			fraSecYEbars.Enabled = False
			For i = 0 To 2
				optSecYEbars(i).Enabled = False
			Next i
			optSecYEbars(1).Checked = True
		End If

		' When this holds but imodeXSec meets none of the inner cases, the X error-bar controls
		' and pgSecXEbarOn are left as they were.
		If (XYErr And ModeXSet) Then
			If (imodeXSec = 1 Or imodeXSec = 2 Or imodeXSec = 3 And UserXerrInProgram) Then
				fraSecXEbars.Enabled = True
				For i = 0 To 2
					optSecXEbars(i).Enabled = True
				Next i
				pgSecXEbarOn = True
				If (pgXEbarAuto) Then
					pgSecXEbarAuto = True
					optSecXEbars(2).Checked = True
				Else
					pgSecXEbarAuto = False
					optSecXEbars(0).Checked = True
				End If
			End If
		Else
			fraSecXEbars.Enabled = False
			For i = 0 To 2
				optSecXEbars(i).Enabled = False
			Next i
			pgSecXEbarOn = False
		End If

	End Sub

	''' <summary>
	''' Unless LockR is set, recomputes the axis limits through AutoScalePG, passing the error-bar
	''' settings as 0 or 1. LocalLinLog picks iauto: mode 1 uses 0 on both axes, mode 2 uses 1 on Y
	''' only, mode 3 uses 1 on both. The text boxes are refreshed in every case, so locked limits
	''' still display.
	''' </summary>
	Private Sub ScaleAxis()

		Dim iauto As Short

		If (Not LockR) Then
			If (pgXEbarOn) Then
				ebarX = 1
			Else
				ebarX = 0
			End If
			If (pgYEbarOn) Then
				ebarY = 1
			Else
				ebarY = 0
			End If
			If (LocalLinLog = 1) Then
				iauto = 0
				Call AutoScalePG(X(1), SIGMAX(1), npts, KM, XGrMin, XGrMax, iauto, ebarX)
				Call AutoScalePG(Y(1), Sigfit(1), npts, KM, YGrMin, YGrMax, iauto, ebarY)
			ElseIf (LocalLinLog = 2) Then 
				iauto = 0
				Call AutoScalePG(X(1), SIGMAX(1), npts, KM, XGrMin, XGrMax, iauto, ebarX)
				iauto = 1
				Call AutoScalePG(Y(1), Sigfit(1), npts, KM, YGrMin, YGrMax, iauto, ebarY)
			ElseIf (LocalLinLog = 3) Then 
				iauto = 1
				Call AutoScalePG(X(1), SIGMAX(1), npts, KM, XGrMin, XGrMax, iauto, ebarX)
				Call AutoScalePG(Y(1), Sigfit(1), npts, KM, YGrMin, YGrMax, iauto, ebarY)
			End If
		End If
		txtXMin.Text = (Form2B(XGrMin))
		txtXMax.Text = (Form2B(XGrMax))
		txtYMin.Text = (Form2B(YGrMin))
		txtYMax.Text = (Form2B(YGrMax))

	End Sub

	Private Sub cboFont_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFont.SelectedIndexChanged
		' Combo positions start at 0, while IFont starts at 1.
		IFont = cboFont.SelectedIndex + 1

	End Sub

	Private Sub cboLegend_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLegend.SelectedIndexChanged
		' cboLegend is a control array; GetIndex gives the box that raised the event, and legend
		' is 1-based, so box 0 sets legend(1). Positions 0 to 5 store the same codes as cboPoint,
		' and position 6 stores 0.
		Dim index As Short = cboLegend.GetIndex(eventSender)
		Select Case cboLegend(index).SelectedIndex
			Case 0
				legend(index + 1) = 6
			Case 1
				legend(index + 1) = -1
			Case 2
				legend(index + 1) = 1
			Case 3
				legend(index + 1) = 16
			Case 4
				legend(index + 1) = 13
			Case 5
				legend(index + 1) = 17
			Case 6
				legend(index + 1) = 0
		End Select
	End Sub


	Private Sub cboLineStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLineStyle.SelectedIndexChanged
		' Position n stores style n + 1. Positions above 4 leave PlotLineStyle unchanged.
		Select Case cboLineStyle.SelectedIndex
			Case 0
				PlotLineStyle = 1
			Case 1
				PlotLineStyle = 2
			Case 2
				PlotLineStyle = 3
			Case 3
				PlotLineStyle = 4
			Case 4
				PlotLineStyle = 5
		End Select

	End Sub

	Private Sub cboPoint_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPoint.SelectedIndexChanged
		' This code table matches cboLegend and cboSecPoint, so keep all three in step when
		' editing.
		Select Case cboPoint.SelectedIndex
			Case 0
				IPointStyle = 6
			Case 1
				IPointStyle = -1
			Case 2
				IPointStyle = 1
			Case 3
				IPointStyle = 16
			Case 4
				IPointStyle = 13
			Case 5
				IPointStyle = 17
		End Select
	End Sub

	Private Sub cboSecLineStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSecLineStyle.SelectedIndexChanged
		Select Case cboSecLineStyle.SelectedIndex
			Case 0
				secPlotLineStyle = 1
			Case 1
				secPlotLineStyle = 2
			Case 2
				secPlotLineStyle = 3
			Case 3
				secPlotLineStyle = 4
			Case 4
				secPlotLineStyle = 5
		End Select
	End Sub

	Private Sub cboSecPoint_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSecPoint.SelectedIndexChanged
		Select Case cboSecPoint.SelectedIndex
			Case 0
				ISecPointStyle = 6
			Case 1
				ISecPointStyle = -1
			Case 2
				ISecPointStyle = 1
			Case 3
				ISecPointStyle = 16
			Case 4
				ISecPointStyle = 13
			Case 5
				ISecPointStyle = 17
		End Select
	End Sub

	Private Sub cboXMTicks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboXMTicks.SelectedIndexChanged
		' The minor-tick value equals the combo position.
		Select Case cboXMTicks.SelectedIndex
			Case 0
				MinorTickX = 0
			Case 1
				MinorTickX = 1
			Case 2
				MinorTickX = 2
		End Select
	End Sub

	Private Sub cboYMTicks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYMTicks.SelectedIndexChanged
		Select Case cboYMTicks.SelectedIndex
			Case 0
				MinorTickY = 0
			Case 1
				MinorTickY = 1
			Case 2
				MinorTickY = 2
		End Select
	End Sub

	Private Sub chkLockR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLockR.CheckStateChanged
		' LockR stops ScaleAxis from recomputing the limits.
		If (chkLockR.CheckState = 1) Then
			LockR = True
		Else
			LockR = False
		End If
	End Sub

	Private Sub chkLockTL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLockTL.CheckStateChanged
		If (chkLockTL.CheckState = 1) Then
			LockTL = True
		Else
			LockTL = False
		End If
	End Sub

	Private Sub cmdClearSecData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearSecData.Click

		' Clearing drops the flag and swaps which button is enabled and highlighted; no file is
		' deleted here.
		PlotSecDataSet = False
		cmdGetSecData.Enabled = True
		cmdGetSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
		cmdClearSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
		cmdClearSecData.Enabled = False
	End Sub

	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		Me.Hide()
		frmHome.Show()
	End Sub

	Private Sub cmdGetSecData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetSecData.Click
		Dim IAns As Short
		Dim texto As String
		If (PlotSecDataSet) Then
			texto = "A secondary data set is already in the program." & vbCrLf
			texto = (texto & "If you wish to create a new set, press OK," & vbCrLf)
			texto = (texto & "otherwise press Cancel.")
			IAns = MsgBox(texto, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Secondary Data already in PGPlot")
			' MsgBox returns 2 for Cancel, which keeps the existing secondary set.
			If (IAns = 2) Then Exit Sub
		End If
		GetSecData()
		texto = ("A secondary data set should now be in the program." & vbCrLf)
		texto = (texto & "Read a second set into " & ProgName)
		texto = (texto & " and PGPlot will " & vbCrLf)
		texto = (texto & "plot both sets.")
		Call MsgBox(texto)
		cmdClearSecData.Enabled = True
		cmdClearSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
		' Get stays disabled until Clear enables it again.
		cmdGetSecData.Enabled = False
		cmdGetSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
	End Sub

	''' <summary>
	''' Ghost takes precedence, choosing the Ghostscript print path (5) over the GSView path (4).
	''' With neither flag set the click does nothing.
	''' </summary>
	Private Sub cmdGS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGS.Click
		Dim ijunk As Object

		Dim Ans As String
		Ans = "Eventually, this button will save a temporary PostScript file " & vbCrLf
		Ans = Ans & "and open it in GSView (a PostScript viewing and printing program " & vbCrLf
		Ans = Ans & "that can print to non-PostScript printers) if it is installed on " & vbCrLf
		Ans = Ans & "this computer--see the on-line help for more details.  In the " & vbCrLf
		Ans = Ans & " meantime, you can save the Postscript file here and start GSView " & vbCrLf
		Ans = Ans & "from the GS Tools entry on the Start button."

		If (Ghost) Then
			Call PGPlot(5)
		ElseIf (GSV) Then 
			Call PGPlot(4)
		End If

	End Sub

	Private Sub cmdPSFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPSFile.Click

		Dim response As DialogResult
		Dim Answ As Object
		Dim Mesg As String

		' Error 2 ends the handler silently. Every other error is reported with its number,
		' description and source.
		On Error GoTo cmdPSFile_ClickErr

		cmDlgPGSave.Filter = "PostScript Files (*.ps)|*.ps|All Files (*.*)|*.*"
		cmDlgPGSave.FilterIndex = 1
		response = (cmDlgPGSave.ShowDialog())
		If (response = System.Windows.Forms.DialogResult.Cancel) Then Exit Sub
		' PSFile holds the chosen name when PGPlot(1) runs.
		PSFile = cmDlgPGSave.FileName
		Call PGPlot(1)

		Exit Sub
cmdPSFile_ClickErr: 

		If (Err.Number = 2) Then
			Exit Sub
		Else
			Mesg = "Unexpected error--Please inform Physics Dept." & vbCrLf
			Mesg = Mesg & "Error number is " & Str(CDbl(Err.Number)) & vbCrLf
			Mesg = Mesg & "Error description is " & Err.Description & vbCrLf
			Mesg = Mesg & "Error source is " & Err.Source
			Call MsgBox(Mesg)
		End If

	End Sub

	Private Sub cmdPSPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPSPrint.Click
		' Code 3 waits for pgplot.exe, so the PostScript file is finished before the print dialog
		' appears.
		Call PGPlot(3)
		frmPrintPS.ShowDialog()

	End Sub

	Private Sub cmdScreenPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScreenPlot.Click
		' MouseDown clears ScreenPlotEnterPressed before Click fires, so a mouse click always
		' plots. The hide branch runs only when the info panel is showing and Click arrives
		' without a MouseDown first.
		If (vsElasticInfo.Visible And ScreenPlotEnterPressed) Then
			vsElasticInfo.Visible = False
			ScreenPlotEnterPressed = False
		Else
			Call PGPlot(2)
		End If
	End Sub

	Private Sub cmdScreenPlot_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdScreenPlot.MouseDown
		Dim Button As Short = CShort(eventArgs.Button \ &H100000)
		Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		ScreenPlotEnterPressed = False
	End Sub

End Class
