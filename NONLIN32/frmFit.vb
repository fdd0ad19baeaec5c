' Runs a least-squares fit of stored data and lays the result out as a paged report in the vsPrn
' report control. Each time the form is activated it reads the data, error settings,
' fitting-function choice and user parameter estimates from shared storage through store_* calls
' with iget. It checks them and goes back to the home form when they cannot be fitted. Go, started
' from F5 or the Run menu items, seeds the parameters and calls the linear or non-linear routine
' selected by Program, XYErr, XYFit and JQuadAlg. It then stores chi-square and the parameters
' with iput and calls Report, which uses Messages and Functm for its text. FitDone is set after a
' successful fit and cleared on close, and it decides which of the print, page and save menu
' handlers are usable.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmFit
	Inherits System.Windows.Forms.Form
	' ==== Non-linear Least-Squares Curve Fitting Program ===
	Dim X() As Single
	Dim Y() As Single
	Dim SIGMAY() As Single
	''' <summary>
	''' Y uncertainty shown for each point: SIGMAY itself, or SIGMAY times the square root of the
	''' fitted chi-square when MODE is 0; Go fills it.
	''' </summary>
	Dim Sigfit() As Single
	''' <summary>
	''' Per-point X errors, read only when XYErr is set; when a Linfit fit ignores X errors, Go
	''' shrinks this to two elements.
	''' </summary>
	Dim SIGMAX() As Single
	Dim dyda(10) As Single
	''' <summary>
	''' Fitted Y values returned by the fitting routines; Resid is Y minus yfit and is filled only
	''' while Report lays out the data table.
	''' </summary>
	Dim yfit() As Single
	Dim Resid() As Single
	''' <summary>
	''' KM is the stored array bound used to size Sigfit, yfit and Resid; KMX is the bound passed
	''' with SIGMAX, equal to KM when X errors are used and 2 otherwise.
	''' </summary>
	Dim KM As Short
	Dim KMX As Short
	''' <summary>
	''' True when the fit should use X errors (set on load and by mnuGo), False after mnuRunFitxy;
	''' it only matters while XYErr is on.
	''' </summary>
	Dim XYFit As Boolean
	''' <summary>
	''' Y error treatment as Report describes it: 0 no errors entered, -1 square root of Y, 1 user
	''' errors, with imode 1 a percentage, 2 one constant, 3 a value per point.
	''' </summary>
	Dim MODE As Short
	Dim imode As Short
	Dim Yerr As Single
	Dim imodeX As Short
	''' <summary>
	''' Chooses joliette (Jol) or lybanon (Lyb) for Linfit fits that use X errors with a function
	''' number above 3; the Options menu switches it and Load resets it to Jol.
	''' </summary>
	Dim JQuadAlg As Short
	Dim Xerr As Single
	Const Jol As Short = 1
	Const Lyb As Short = 2
	'ANALYTIC VARIABLES
	Dim npts As Short
	Dim NTOT As Short
	''' <summary>
	''' JFitFunc numbers the fitting function, with different meanings for Program "LIN" and "NON"
	''' (see Functm); NTOT is the parameter count, and NTOT less NCON is printed as the free
	''' parameters.
	''' </summary>
	Dim JFitFunc As Short
	Dim NCON As Short
	''' <summary>
	''' AA holds the current parameter values from index 1 to NTOT and is overwritten by each fit; a
	''' parameter whose IA flag is 0 is reset to its AAUser value before every fit.
	''' </summary>
	Dim IA(10) As Short
	Dim AA(10) As Single
	''' <summary>
	''' Reduced chi-square from the last fit; Go treats a negative value after lsnonw as a failed
	''' fit. pchi is printed only in advanced mode.
	''' </summary>
	Dim CHISQ As Single
	Dim Sigfia(10) As Single
	Dim pchi As Single
	''' <summary>
	''' flamda and niter come back from lsnonw and are printed for Nonlin; niter of 100 or more is
	''' treated as reaching the iteration limit.
	''' </summary>
	Dim flamda As Single
	Dim niter As Short
	Dim StringToPrint As String 'Holds word from GetWord.
	Dim FullRpt As Boolean 'Indicates whether full (.TRUE.) or
	'abridged (.FALSE.) report is desired.
	Dim AAUser(10) As Single
	Dim here As Single
	Dim ICurrentPage As Short
	''' <summary>
	''' Reset to 1 on each activation. Go reseeds every Nonlin parameter from AAUser while it is at
	''' most 1, and raises it only after a fit reaches 100 iterations, so the next Go continues from
	''' the current values.
	''' </summary>
	Dim INumCalls As Short
	''' <summary>
	''' 80-character buffer that holdstringbuf fills with the error text after a failed non-linear
	''' fit.
	''' </summary>
	Dim ErrString As New VB6.FixedLengthString(80)
	Dim InString As New VB6.FixedLengthString(200)
	Dim iputget As Short
	Dim ident As Short
	''' <summary>
	''' Page range, copy count and flags handed to MyPrint by the two print menu items.
	''' </summary>
	Dim IEndPage As Short
	Dim NumCopies As Short
	Dim IBeginPage As Short
	Dim IMaxPages As Short
	Dim CancelFitRptPrn As Boolean
	Dim PrintRangeAll As Boolean
	Dim ReloadPrint As Boolean
	' Ending declarations required for MyPrint

	Private Sub frmFit_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' Runs every time the form gains focus, so each return from another screen reloads the
		' stored data and settings and repeats the checks below; a failed check shows the home
		' form and hides this one.
		Dim iresponse As Short
		Dim errstat As Short
		Dim xstat As Short
		Dim ystat As Short
		Dim msg As String
		'Initial instructions form
		If Not FitDone Then
			lblInit.Visible = True
		Else
			lblInit.Visible = False
		End If

		vsPrn.NavBarText = "Use up/down arrow keys to scroll page"
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' Before any fit, an empty preview document is started and ended so the control shows a
		' blank page, and the page navigation and save items stay disabled.
		If Not FitDone Then
			vsPrn.Preview = True
			vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionStartDoc
			vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionEndDoc
			mnuNextPage.Enabled = False
			mnuPrevPage.Enabled = False
			mnuReportPage.Enabled = False
			mnuSaveRpt.Enabled = False
			mnuSaveRtf.Enabled = False
		End If
		'ACTIVATE FIT SCREEN
		xstat = 0
		ystat = 0
		errstat = 0
		' A final argument of iget fetches the stored values into this form's fields. Go passes
		' iput when it stores results.
		Call store_KM(KM, iget)
		Call store_xysig(X, Y, SIGMAY, KM, iget)
		' The working arrays are resized to the stored bound KM before any fit writes into them.
		ReDim Sigfit(KM)
		ReDim yfit(KM)
		ReDim Resid(KM)
		Call store_mode(MODE, imode, Yerr, iget, False)
		Call store_npts(npts, iget)
		Call store_FitFunc(JFitFunc, NTOT, NCON, IA, iget)
		Call store_AAUser(AAUser, iget)
		' The X error settings and per-point X errors are read only when X errors are enabled.
		If XYErr Then
			Call store_modeX(imodeX, Xerr, iget, False)
			'Retrieve Xerrors with messages if mode indicates separate error array
			'for each data point value.
			Call store_sigX(SIGMAX, KM, iget)
		End If
		If XYErr And Not AllowedXErrFunc(JFitFunc) Then
			'Make sure that we are not asking for a fit using X errors when the
			'function chosen does not allow for x errors.  This would happen if
			'the use switched from quad. to linear, or switched from linear data
			'to a log fit, for example.
			msg = "Linfit cannot do fits using X Errors with this"
			msg = msg & " function.  Please choose a different fitting"
			msg = msg & " function."
			MsgBox(msg)
			frmHome.Show()
			Me.Hide()
			GoTo Leave
		End If
		' The extra run item and mnuOptionsQuad are visible only while X errors are enabled.
		If XYErr = True Then
			mnuGo.Text = "Fit using both X and Y Errors (F5)"
			mnuRunFitxy.Visible = True
			mnuOptionsQuad.Visible = True
		Else
			mnuGo.Text = "Fit (F5)"
			mnuRunFitxy.Visible = False
			mnuOptionsQuad.Visible = False
		End If
		If MODE = 1 And imode = 3 And UserYerrInProgram = False Then
			'Tell the user that separate errors for each data point
			'have not yet been entered.
			msg = "The Y error mode is set for separate Y errors for each"
			msg = msg & " data point, but those errors have not yet been"
			msg = msg & " entered.  Please either enter them on the data"
			msg = msg & " screen, or enter them in the spreadsheet and transfer"
			msg = msg & " them to the data screen."
			iresponse = MsgBox(msg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Y errors not in program")
			frmHome.Show()
			Me.Hide()
			GoTo Leave
		End If
		If XYErr = True And imodeX = 3 And UserXerrInProgram = False Then
			'Tell the user that separate X errors for each data point
			'have not yet been entered.
			msg = "The X error mode is set for separate X errors for each"
			msg = msg & " data point, but those errors have not yet been"
			msg = msg & " entered.  Please either enter them on the data"
			msg = msg & " screen, or enter them in the spreadsheet and transfer"
			msg = msg & " them to the data screen."
			iresponse = MsgBox(msg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "X errors not in program")
			frmHome.Show()
			Me.Hide()
			GoTo Leave
		End If
		' The report detail defaults from the point count: 100 points gives the full report with
		' its data table, 101 gives the summary only; the Options menu can change it afterwards.
		If npts <= 100 Then
			FullRpt = True
			mnuOptShowFull.Checked = True
			mnuOptShowSum.Checked = False
		Else
			FullRpt = False
			mnuOptShowFull.Checked = False
			mnuOptShowSum.Checked = True
		End If
		' trapzero reports problem data through errstat, ystat and xstat, each set to 1 on a
		' problem; the messages below spell out which cases each flag covers.
		Call trapzero(X, Y, SIGMAY, JFitFunc, npts, KM, xstat, ystat, errstat)
		If errstat = 1 Then
			msg = "At least one Yerror value is set to zero.  The program divides "
			msg = msg & "by these values in order to find the reduced chi-squared "
			msg = msg & " value--hence YError values of zero are not allowed.  "
			msg = msg & "Please check your data and YError values "
			msg = msg & "and try again."
			MsgBox(msg)
			frmHome.Show()
			Me.Hide()
		End If
		' The Y and X value checks apply only to Linfit, where the function numbers tested below
		' take logarithms or reciprocals of the data.
		If Program = "LIN" Then
			If ystat = 1 Then
				If JFitFunc = 2 Or JFitFunc = 3 Then
					msg = "At least one Y value is <= 0.  The program takes logarithms"
					msg = msg & " of these values for this fitting function, and so"
					msg = msg & " negative or zero values are not permitted.  Please"
					msg = msg & " check your data and try again."
					MsgBox(msg)
				ElseIf JFitFunc = 9 Or JFitFunc = 10 Then
					msg = "At least one Y value is zero.  Zero Y values are not allowed"
					msg = msg & " for inverse Y fitting functions, since they would"
					msg = msg & " force the program to divide by zero.  Please check"
					msg = msg & " your data and try again."
					MsgBox(msg)
				End If
				frmHome.Show()
				Me.Hide()
			End If
			If xstat = 1 Then
				If JFitFunc = 2 Then
					msg = "At least one X value is <= 0.  The program takes logarithms"
					msg = msg & " of these values for this fitting function, and so"
					msg = msg & " negative or zero values are not permitted.  Please"
					msg = msg & " check your data and try again."
					MsgBox(msg)
				ElseIf JFitFunc = 8 Or JFitFunc = 10 Or JFitFunc = 11 Then
					msg = "At least one X value is zero.  Zero X values are not allowed"
					msg = msg & " for inverse X fitting functions, since they would"
					msg = msg & " force the program to divide by zero.  Please check "
					msg = msg & " your data and try again."
					MsgBox(msg)
				End If
				frmHome.Show()
				Me.Hide()
			End If
		End If
		' Resetting INumCalls makes the next Nonlin fit start again from the user's parameter
		' estimates.
		INumCalls = 1
		If Program = "NON" Then
			Me.Text = "Nonlin -- Fit Screen"
		ElseIf Program = "LIN" Then
			Me.Text = "Linfit -- Fit Screen"
		End If
Leave:
	End Sub

	Private Sub frmFit_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData carries the modifier keys above bit 16, so dividing by &H10000 gives 1 for
		' Shift, 2 for Ctrl and 4 for Alt, summed; Ctrl+Shift gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim ShCtrl As Boolean
		Dim IPage As Short
		'--------ON KEY DOWN----
		'Set shift variable to 1 if shift key is down; 2 if Ctrl is down;
		'and 4 if alt key is down.  Sum values if more than one down.
		'Use binary logic to test which keys are down.
		ShCtrl = (Shift And 2) > 0
		If KeyCode = System.Windows.Forms.Keys.PageUp And Not (ShCtrl) Then
			IPage = 0
		ElseIf KeyCode = System.Windows.Forms.Keys.F5 Then
			If FullRpt Then
				Go(0)
			Else
				Go(-2)
			End If
		End If
	End Sub

	''' <summary>
	''' Returns a readable name for the function numbered JFitFunc and also writes it into Func. The
	''' numbering differs between Linfit and Nonlin, so Linfit 4 is Quadratic while Nonlin 4 is
	''' Exponential Form #1. A number with no match returns Func unchanged.
	''' </summary>
	Private Function Functm(ByRef Func As String, ByRef JFitFunc As Short) As String
		'---------------------TEXT FUNCTION-----------------
		Dim i, i1, i2 As Short
		Dim sfunc As String
		Dim func1, func2, func3, func4, func5, func6, func7, func8 As String
		Dim funcx, funcz, func9, funcu, func10, funcs, funcExp3, funcExp1 As String
		Dim funcExp2 As String
		Dim ILeft As Short
		Dim Left, Right, UserFunc As String
		'********PRINT READABLE FITTING FUNCTION***************
		'DETERMINE WHICH FUNCTION WAS CHOSEN.
		'LINEAR
		func1 = "Linear: Y = A + BX"
		'POWER
		func2 = "Power: Y = AX^B"
		'EXPONENTIAL
		func3 = "Exponential: Y = A Exp(BX)"
		'QUADRATIC
		func4 = "Quadratic: Y = A + BX + CX^2"
		'SPECIAL ASYMPTOTIC
		func5 = "Complete elliptic integral of first kind: Y = A K(sin x/2)"
		'SPECIAL CLASSICAL
		func6 = "Special Power: Y = A + BX^2 + CX^4"
		'NATURAL LOG FIT
		func7 = "Natural Log: Y = A + B ln (X)"
		'INVERSE X
		func8 = "Inverse X: Y = A + B/X"
		'INVERSE Y
		func9 = "Inverse Y: 1/Y = A + BX"
		'INVERSE X AND Y
		funcu = "Inverse X & Y: 1/Y = A + B/X"
		'SPECIAL INVERSE
		funcx = "Special Inverse: Y = A + B/(X^2) + C/(X^4)"
		'Exponential form #1
		funcExp1 = "Exponential Form #1:  Y = A [exp(BX) - 1]"
		'Exponential form #2
		funcExp2 = "Exponential Form #2:  Y = A - (A - B) exp(CX)'"
		'Exponential form #3
		funcExp3 = "Exponential Form #3:  Y = A exp(Bx) + C"
		'Special: Spectroscopy
		funcz = "Special: Y = A*SQRT( (B*X - C)^2 + D^2)"
		'REAL PART OF COMPLEX FUNCTION
		func10 = "Real Z: Y = A + B/( 1 + B^2 (CX - 1/DX)^2 )"
		'IMAGINARY PART OF COMPLEX FUNCTION
		funcs = "Imag Z: Y = AX - (CX - 1/DX) / ( 1/B^2 + (CX - 1/DX)^2)"
		If Program = "LIN" Then
			If JFitFunc = 1 Then
				Func = func1
			ElseIf JFitFunc = 2 Then
				Func = func2
			ElseIf JFitFunc = 3 Then
				Func = func3
			ElseIf JFitFunc = 4 Then
				Func = func4
			ElseIf JFitFunc = 5 Then
				Func = func5
			ElseIf JFitFunc = 6 Then
				Func = func6
			ElseIf JFitFunc = 7 Then
				Func = func7
			ElseIf JFitFunc = 8 Then
				Func = func8
			ElseIf JFitFunc = 9 Then
				Func = func9
			ElseIf JFitFunc = 10 Then
				Func = funcu
			ElseIf JFitFunc = 11 Then
				Func = funcx
			End If
		ElseIf Program = "NON" Then
			If JFitFunc = 1 Then
				Func = func1
			ElseIf JFitFunc = 2 Then
				Func = func2
			ElseIf JFitFunc = 3 Then
				Func = func3
			ElseIf JFitFunc = 4 Then
				Func = funcExp1
			ElseIf JFitFunc = 5 Then
				Func = funcExp2
			ElseIf JFitFunc = 6 Then
				Func = funcExp3
			ElseIf JFitFunc = 7 Then
				Func = funcu
			ElseIf JFitFunc = 8 Then
				Func = funcz
			ElseIf JFitFunc = 9 Then
				Func = func10
			ElseIf JFitFunc = 10 Then
				Func = funcs
			ElseIf JFitFunc = 11 Then
				' User-defined functions show only the text before the first line break of the
				' stored function. A stored text of a1*x + a2 followed by more lines becomes
				' User-Defined: Y = a1*x + a2 (analytic derivatives); with no line break the whole
				' text is used.
				Call store_UserFunc(UserFunc, iget)
				ILeft = InStr(UserFunc, vbCrLf)
				If ILeft = 0 Then
					Left = UserFunc
				Else
					Left = Mid(UserFunc, 1, ILeft - 1)
				End If
				Func = "User-Defined: Y = " & Left & " (analytic derivatives)"
			ElseIf JFitFunc = 12 Then
				Call store_UserFunc(UserFunc, iget)
				ILeft = InStr(UserFunc, vbCrLf)
				If ILeft = 0 Then
					Left = UserFunc
				Else
					Left = Mid(UserFunc, 1, ILeft - 1)
				End If
				Func = "User-Defined: Y = " & Left & " (numeric derivatives)"
			End If
		End If
		Functm = Func
		Exit Function
	End Function

	''' <summary>
	''' Removes and returns the first word of StringToPrint with its trailing space: for "fit the
	''' data" it returns "fit " and leaves "the data". The last word is returned whole and
	''' StringToPrint becomes empty, so further calls return an empty string.
	''' </summary>
	Private Function GetWord() As String
		'Extracts a word from the sentence.
		If InStr(StringToPrint, " ") = 0 Then 'no spaces found in StringToPrint.
			'Last word in sentence.
			GetWord = StringToPrint
			StringToPrint = ""
		Else
			GetWord = VB.Left(StringToPrint, InStr(StringToPrint, " "))
			StringToPrint = VB.Right(StringToPrint, Len(StringToPrint) - InStr(StringToPrint, " "))
		End If
		Exit Function
	End Function

	Private Sub Go(ByRef IPrn As Short)
		'Either fit the data and then call the report subroutine directly from this
		'procedure, or print the already existing report, depending upon the value
		'of IPrn:
		'           IPrn > 0 -> Fit and then print report on printer.
		'           IPrn < 0 -> Fit and then show report in preview screen
		'           IPrn = 0 -> Fit but do not print.
		'           IPrn = -2 -> Just show the current report again on screen
		Dim res, errmessage As String
		Dim i As Short
		Dim msg As String
		Dim iresponse As Short
		'X and Y data contained in dynamic map symbolic name BUFFER with
		'NPTS equal to the number of data points.
		Dim resume4, resume999 As String
		lblInit.Visible = False
		'SUBROUTINE FOR NEW FIT WITH PARAMETERS
		'GET NEW PARAMETER ESTIMATES IF REQUESTING NEW FIT
		If Program = "NON" And INumCalls <= 1 Then
			For i = 1 To NTOT
				'Mark the revised fitting function such that its parameters start out
				'equal to the original values programmed by the user.
				AA(i) = AAUser(i)
			Next i
		End If
		' Parameters flagged 0 in IA are put back to the user's value on every call, so a fit
		' never carries a changed value for them into the next one.
		For i = 1 To NTOT
			If IA(i) = 0 Then AA(i) = AAUser(i)
		Next i
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		' A run-time error in the fitting routines jumps to FITERR, which shows a message and
		' skips storing results and building the report.
		On Error GoTo FITERR
		'FIT MADE HERE
		If Program = "LIN" Then
			' Linfit with X errors in use: functions 1 to 3 go to lslinw with the real X errors
			' and KMX = KM, and higher numbers go to the algorithm selected in JQuadAlg.
			If XYErr = True And XYFit Then
				KMX = KM
				Call store_sigX(SIGMAX, KM, iget)
				'test to see if fitting function is one of the regular ones that
				'LSLIN routines know about.
				If JFitFunc <= 3 Then
					Call lslinw(X(1), Y(1), SIGMAY(1), npts, MODE, NTOT, NCON, AA(1), Sigfia(1), IA(1), JFitFunc, CHISQ, pchi, yfit(1), KM, 10, SIGMAX(1), KMX)
				Else
					If JQuadAlg = Jol Then
						Call joliette(X(1), Y(1), SIGMAX(1), SIGMAY(1), npts, NTOT, AA(1), Sigfia(1), JFitFunc, CHISQ, pchi, yfit(1), KM, 10)
					ElseIf JQuadAlg = Lyb Then
						Call lybanon(X(1), Y(1), SIGMAX(1), SIGMAY(1), npts, MODE, NTOT, NCON, JFitFunc, IA(1), KM, 10, yfit(1), AA(1), Sigfia(1), CHISQ, pchi)
					End If
				End If
			ElseIf Not (XYErr And XYFit) Then
				' Without X errors, SIGMAX is cut to a two-element array and KMX set to 2, so
				' lslinw still receives an X error argument.
				KMX = 2
				ReDim SIGMAX(KMX)
				Call lslinw(X(1), Y(1), SIGMAY(1), npts, MODE, NTOT, NCON, AA(1), Sigfia(1), IA(1), JFitFunc, CHISQ, pchi, yfit(1), KM, 10, SIGMAX(1), KMX)
			End If
		ElseIf Program = "NON" Then
			' The report then reads AA, Sigfia, CHISQ, pchi, flamda, niter and yfit from this
			' call.
			Call lsnonw(X, Y, SIGMAY, npts, MODE, NTOT, NCON, AA, Sigfia, IA, JFitFunc, CHISQ, pchi, flamda, niter, yfit, KM, 10)
			' A negative CHISQ counts as a failure: holdstringbuf, called with iputget 3 and ident
			' 0, fills ErrString with the message, and the sub exits before anything is stored,
			' reported or FitDone set.
			If CHISQ < 0 Then
				MsgBox("chisq:  " & Str(CHISQ))
				ident = 0
				iputget = 3
				Call holdstringbuf(InString.Value, ErrString.Value, iputget, ident)
				MsgBox(ErrString.Value)
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
		End If
		'CALCULATE SIGMA-FIT
		For i = 1 To npts
			' MODE 0 has no entered errors, so each point's error is scaled by the square root of
			' the reduced chi-square: SIGMAY 1 and CHISQ 4 give Sigfit 2. Other modes report
			' SIGMAY as it is.
			If MODE = 0 Then
				Sigfit(i) = CSng(SIGMAY(i) * System.Math.Sqrt(CHISQ))
			Else
				Sigfit(i) = SIGMAY(i)
			End If
		Next i
		'STORE CHISQ
		Call store_chisq(CHISQ, iput)
		Call store_FitParam(AA, Sigfia, iput)
		Call Report(IPrn)
		' FitDone becomes -1 (True) only after a successful fit; mnuFile_Click checks it to enable
		' printing, and Activated checks it to hide the instruction label.
		FitDone = -1
		mnuSaveRpt.Enabled = True
		mnuSaveRtf.Enabled = True
		' Reaching 100 iterations lets the next Go continue from the current parameters instead of
		' the user's estimates.
		If niter >= 100 Then INumCalls = INumCalls + 1
Leave:
		Exit Sub
FITERR:
		' Linfit errors all get the generic number, description and source text; Nonlin adds a
		' hint about parameter estimates and names overflow (6) and division by zero (11).
		If Program = "LIN" Then
			errmessage = errmessage & "Unanticipated Error: Please report to Physics Department" & vbCrLf & vbCrLf
			errmessage = errmessage & "Error number is " & Str(Err.Number) & vbCrLf
			errmessage = errmessage & "Error description is " & Err.Description & vbCrLf
			errmessage = errmessage & "Error source is " & Err.Source & vbCrLf
			MsgBox(errmessage)
		ElseIf Program = "NON" Then
			errmessage = "Floating Point Errors are often caused by inaccurate estimates of function"
			errmessage = errmessage & " parameters.  Reasonably accurate estimates are important for"
			errmessage = errmessage & " non-linear fits."
			Select Case Err.Number
				Case 6
					MsgBox("Error 6 -- Overflow   " & vbCrLf & errmessage)
				Case 11
					MsgBox("Error 11 -- Division by zero   " & vbCrLf & errmessage)
				Case Else
					errmessage = errmessage & "Unanticipated Error: Please report to Physics Department" & vbCrLf & vbCrLf
					errmessage = errmessage & "Error number is " & Str(Err.Number) & vbCrLf
					errmessage = errmessage & "Error description is " & Err.Description & vbCrLf
					errmessage = errmessage & "Error source is " & Err.Source & vbCrLf
					MsgBox(errmessage)
			End Select
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	''' <summary>
	''' Builds all eight report texts on every call and returns the one numbered IMsg in Msg; any
	''' other number leaves Msg as passed in. Texts 1 and 5 open the report, 2 to 4 judge the
	''' chi-square, and 6 to 8 qualify the parameter errors; Report picks the number.
	''' </summary>
	Private Sub Messages(ByRef Msg As String, ByRef IMsg As Short)

		'---------------------TEXT MESSAGES-----------------
		Dim rchisq As String
		Dim FName As String
		Dim Func1, Func2, Func3, Func4, Func5, Func6, Func7, Func8 As String
		' The chi-square is formatted once by Form2 and then embedded in texts 1 to 4.
		rchisq = Form2(CHISQ)
		'MESSAGE #1
		Func1 = "On " & VB6.Format(Today, "Long Date") & ", an analysis of the experiment " & EXPNAME & " conducted by "
		Func1 = Func1 & eNAME & " indicates that the function " & Functm(FName, JFitFunc) & " can fit "
		Func1 = Func1 & "the data with a reduced chi-square of " & rchisq & "."
		'MESSAGE #2
		Func2 = "Ideally, the reduced chi-square value should not be too much "
		Func2 = Func2 & "larger or smaller than 1.  The reduced chi-square for "
		Func2 = Func2 & "this run, " & rchisq & " lies reasonably close "
		Func2 = Func2 & "to 1 and may represent a good fit."
		'MESSAGE #3
		Func3 = "Ideally, the reduced chi-square value should not be too much "
		Func3 = Func3 & "larger or smaller than 1.  The reduced chi-square for "
		Func3 = Func3 & "this run, " & rchisq & " is larger than usual.  "
		Func3 = Func3 & "If the data and error bars were plotted, the fitted "
		Func3 = Func3 & "curve would lie outside many of the error bars.  "
		Func3 = Func3 & "Values this large often result either from a poor choice "
		Func3 = Func3 & "of fitting function, or from underestimating experimental error."
		'MESSAGE #4
		Func4 = "Ideally, the reduced chi-square value should not be too much "
		Func4 = Func4 & "larger or smaller than 1.  The reduced chi-square for "
		Func4 = Func4 & "this run, " & rchisq & " is smaller than usual.  "
		Func4 = Func4 & "If the data and error bars were plotted, the fitted curve "
		Func4 = Func4 & "would lie inside almost all the error bars.  Such a "
		Func4 = Func4 & "result often means that the data were measured more "
		Func4 = Func4 & "accurately than the error reported here suggests."
		'NONLIN REPORTS
		'MESSAGE #5
		Func5 = "On " & VB6.Format(Today, "Long Date") & ", an analysis of the experiment "
		Func5 = Func5 & EXPNAME & " conducted by " & eNAME
		Func5 = Func5 & " resulted in a fit to the function " & Functm(FName, JFitFunc)
		Func5 = Func5 & ".  "
		Func5 = Func5 & "This fit was done without using error estimates and so "
		Func5 = Func5 & "there is no calculation of a reduced chi-square value, "
		Func5 = Func5 & "and therefore no statistical measure of goodness of fit.  "
		Func5 = Func5 & "The program scales the error for the data to reduced "
		Func5 = Func5 & "chi-square = 1, assuming that each point has the same"
		Func5 = Func5 & " constant error.  USE THIS TECHNIQUE WITH GREAT CAUTION!!"
		'MESSAGE #6
		Func6 = "This Fit cannot calculate a reduced "
		Func6 = Func6 & "chi-squared value because it does not use estimates of "
		Func6 = Func6 & "experimental error.  See the note above.  Parameter "
		Func6 = Func6 & "errors are scaled to reduced chi-squared = 1 and are "
		Func6 = Func6 & "therefore of UNCERTAIN reliability!"
		'MESSAGE #7
		Func7 = "The parameter errors are scaled to reduced chi-squared = 1.  "
		'MESSAGE #8
		Func8 = "Since the reduced chi-squared value is not close to 1, the "
		Func8 = Func8 & "PARAMETER ERRORS CANNOT BE TRUSTED"
		'PRINT SMALL OR LARGE MESSAGE
		Select Case IMsg
			Case 1
				Msg = Func1
			Case 2
				Msg = Func2
			Case 3
				Msg = Func3
			Case 4
				Msg = Func4
			Case 5
				Msg = Func5
			Case 6
				Msg = Func6
			Case 7
				Msg = Func7
			Case 8
				Msg = Func8
		End Select

	End Sub

	''' <summary>
	''' The control is grown to a full page, converting its twip page size to pixels, before the
	''' page is copied to the clipboard.
	''' </summary>
	Private Sub mnuClipboard_Click()
		vsPrn.Height = VB6.TwipsToPixelsY(vsPrn.PageHeight)
		vsPrn.Width = VB6.TwipsToPixelsX(vsPrn.PageWidth)
		vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionCopyToClipboard
	End Sub


	''' <summary>
	''' Runs once when the form is created: it picks the icon for the running program from VBFitPath
	''' and defaults to fitting with X errors using the Jol algorithm.
	''' </summary>
	Private Sub frmFit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'GETS SET WITH FIRST SCREEN
		'NOTE: Values of JCOV, EXPNAME and enam are defined in subroutine ENTER

		lblInit.Visible = True

		If Program = "LIN" Then
			Me.Icon = New System.Drawing.Icon(VBFitPath & "linfit.ico")
		ElseIf Program = "NON" Then
			Me.Icon = New System.Drawing.Icon(VBFitPath & "nonlin.ico")
		End If

		XYFit = True
		JQuadAlg = Jol
		mnuOptionsJoliette.Checked = True
	End Sub

	Private Sub frmFit_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		' KEEP PRINTER OBJECT CENTERED ON RESIZE
		On Error Resume Next
		With vsPrn
			' Keeps vsPrn's left and top, sets its width to the client width less twice its left
			' offset and its height to the client height less its top and left offsets. A 600 by
			' 400 client with Left 12 and Top 30 gives 576 by 358; errors here are ignored.
			.SetBounds(.Left, .Top, VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.ClientRectangle.Width) - 2 * VB6.PixelsToTwipsX(.Left)), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.ClientRectangle.Height) - VB6.PixelsToTwipsY(.Top) - VB6.PixelsToTwipsX(.Left)))
		End With
	End Sub

	Private Sub frmFit_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Dim iret As Short
		With Me
			' HELP_QUIT closes any help window opened for this form.
			' Resetting FitDone makes the next activation show the blank page and the instruction
			' label again.
			iret = WinHelp(.Handle.ToInt32, "dummy", HELP_QUIT, 0)
			FitDone = 0
			frmHome.Show()
		End With
	End Sub


	Private Sub lblInit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInit.Click
		lblInit.Visible = False
	End Sub


	Private Sub Load_Click()
		'    TEST DOCUMENT LOAD
		vsPrn.ZoomMode = VSPrinter8Lib.ZoomModeSettings.paZoomModeTwoPages
		vsPrn.Preview = True
		vsPrn.PageBorder = VSPrinter8Lib.PageBorderSettings.pbNone
		vsPrn.Height = VB6.TwipsToPixelsY(vsPrn.PageHeight * 0.8)
		vsPrn.Width = VB6.TwipsToPixelsX(vsPrn.PageWidth * 0.8)
		vsPrn.LoadDoc("d:\test.rpt")
	End Sub

	Public Sub mnuContinu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContinu.Click

		Me.Hide()
		frmHome.Show()
	End Sub

	''' <summary>
	''' Closes help first, then the form; FormClosed then resets FitDone and shows the home form.
	''' </summary>
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		Dim iret As Short
		With Me
			iret = WinHelp(.Handle.ToInt32, "dummy", HELP_QUIT, 0)
			Me.Close()
		End With
	End Sub

	''' <summary>
	''' The print and export items are enabled only after a fit, and the last-page print item also
	''' needs a report of more than one page.
	''' </summary>
	Public Sub mnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
		If FitDone <> 0 Then
			mnuExport.Enabled = True
			mnuPrFit.Enabled = True
			If vsPrn.CurrentPage > 1 Then
				mnuFileSumPage.Enabled = True
			End If
		Else
			mnuExport.Enabled = False
			mnuPrFit.Enabled = False
			mnuFileSumPage.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Prints one copy of only the last page, where the report's summary ends; a report with no
	''' pages prints nothing. Error 2 is handled separately from all other errors.
	''' </summary>
	Public Sub mnuFileSumPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSumPage.Click
		On Error GoTo ErrorHandler
		IMaxPages = vsPrn.PageCount
		If IMaxPages = 0 Then
			Exit Sub
		End If
		IBeginPage = IMaxPages
		IEndPage = IMaxPages
		NumCopies = 1
		PrintRangeAll = True
		MyPrint(NumCopies, IBeginPage, IEndPage, IMaxPages, PrintRangeAll, CancelFitRptPrn, ReloadPrint)

		Exit Sub

ErrorHandler:
		If Err.Number = 2 Then
			MsgBox("cancel error works")
			Exit Sub
		End If
		Dim ErrMessage As String
		ErrMessage = "Unexpected error--Please inform Physics Dept." & vbCrLf
		ErrMessage = ErrMessage & "Error number is " & Str(Err.Number) & vbCrLf
		ErrMessage = ErrMessage & "Error description is " & Err.Description & vbCrLf
		ErrMessage = ErrMessage & "Error source is " & Err.Source
		MsgBox(ErrMessage)
	End Sub

	''' <summary>
	''' Fits with X errors whenever they are enabled; with the summary-only setting Go gets -2, so
	''' Report skips the data table. For 150 points the default is summary only.
	''' </summary>
	Public Sub mnuGo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGo.Click
		XYFit = True
		If FullRpt Then
			Go(0)
		Else
			Go(-2)
		End If
	End Sub

	Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
		ShowAboutBox()
	End Sub

	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		MyHelp()
	End Sub

	Public Sub mnuHelponHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOnHelp.Click
		MyHelpOnHelp()
	End Sub


	''' <summary>
	''' Moves the preview forward one page and stops at CurrentPage, which is the last page once a
	''' report is finished.
	''' </summary>
	Public Sub mnuNextPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNextPage.Click
		Dim i As Short = vsPrn.PreviewPage
		If i = vsPrn.CurrentPage Then
		Else
			vsPrn.PreviewPage = i + 1
		End If
	End Sub


	''' <summary>
	''' Affects only Linfit fits that use X errors with a function number above 3; the choice lasts
	''' until the form is loaded again.
	''' </summary>
	Public Sub mnuOptionsJoliette_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsJoliette.Click
		JQuadAlg = Jol
		mnuOptionsJoliette.Checked = True
		mnuOptionsLybanon.Checked = False
	End Sub

	Public Sub mnuOptionsLybanon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptionsLybanon.Click
		JQuadAlg = Lyb
		mnuOptionsJoliette.Checked = False
		mnuOptionsLybanon.Checked = True
	End Sub

	''' <summary>
	''' Changes only the setting; the report changes at the next fit started from F5 or the Run
	''' menu.
	''' </summary>
	Public Sub mnuOptShowFull_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptShowFull.Click
		FullRpt = True
		mnuOptShowFull.Checked = True
		mnuOptShowSum.Checked = False
	End Sub

	Public Sub mnuOptShowSum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptShowSum.Click
		FullRpt = False
		mnuOptShowSum.Checked = True
		mnuOptShowFull.Checked = False
	End Sub

	Private Sub mnuPGPlot_Click()
	End Sub

	''' <summary>
	''' Moves the preview back one page and stops at page 1.
	''' </summary>
	Public Sub mnuPrevPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrevPage.Click
		Dim i As Short = vsPrn.PreviewPage
		If i = 1 Then
		Else
			vsPrn.PreviewPage = i - 1
		End If
	End Sub

	''' <summary>
	''' Prints one copy of pages 1 through the last; error 2 exits quietly and other errors are
	''' shown.
	''' </summary>
	Public Sub mnuPrFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrFit.Click
		On Error GoTo ErrorHandler
		IMaxPages = vsPrn.PageCount
		If IMaxPages = 0 Then
			Exit Sub
		End If
		'Initialize variables.

		IBeginPage = 1
		IEndPage = IMaxPages
		NumCopies = 1
		PrintRangeAll = True
		MyPrint(NumCopies, IBeginPage, IEndPage, IMaxPages, PrintRangeAll, CancelFitRptPrn, ReloadPrint)

		Exit Sub

ErrorHandler:
		If Err.Number = 2 Then
			Exit Sub
		End If
		Dim ErrMessage As String
		ErrMessage = "Unexpected error--Please inform Physics Dept." & vbCrLf
		ErrMessage = ErrMessage & "Error number is " & Str(Err.Number) & vbCrLf
		ErrMessage = ErrMessage & "Error description is " & Err.Description & vbCrLf
		ErrMessage = ErrMessage & "Error source is " & Err.Source
		MsgBox(ErrMessage)
	End Sub

	''' <summary>
	''' Jumps to the last page of the report.
	''' </summary>
	Public Sub mnuReportPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportPage.Click
		Dim i As Short = vsPrn.PreviewPage
		If i = vsPrn.CurrentPage Then
		Else
			vsPrn.PreviewPage = vsPrn.CurrentPage
		End If
	End Sub


	''' <summary>
	''' Fits with Y errors only even though X errors are enabled; the item is visible only in that
	''' case, and Report then states that X errors were not used.
	''' </summary>
	Public Sub mnuRunFitxy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRunFitxy.Click
		XYFit = False
		If FullRpt Then
			Go(0)
		Else
			Go(-2)
		End If
	End Sub

	Public Sub mnuSaveRpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveRpt.Click
		'LET USER SELECT MAIN REPORT BASENAME, e.g. Report.RPT
		'CREATES REPORT
		CMDialog1Save.FileName = ""
		On Error GoTo ErrorHandler
		'Set the Filter property to define patterns.
		CMDialog1Save.Filter = "All Files (*.*)|*.*|Report Files (*.pdf)|*.pdf"

		'Preset a new filter index.
		CMDialog1Save.FilterIndex = 2

		'Display the Save dialog.
		If CMDialog1Save.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
			MsgBox("here")
			Exit Sub
		End If
		Dim jfilen As String
		'Get the name of the file to save.
		jfilen = CMDialog1Save.FileName
		Dim LName, PName, Name As String
		Dim iprn As Integer
		'retrieve file name
		jfilen = Trim(jfilen)
		' Everything from the first "." after the last folder separator onward is dropped; a "."
		' in a folder name stays. The document is saved as base.rpt, converted to base.pdf, and
		' the .rpt file is then deleted.
		iprn = InStr(InStrRev(jfilen, IO.Path.DirectorySeparatorChar) + 1, jfilen, ".")
		' For D:\exp.v2\run.1.dat the search starts after the last backslash and stops at "run.",
		' giving D:\exp.v2\run.rpt and D:\exp.v2\run.pdf; a name with no dot keeps its full text.
		If iprn = 0 Then
			PName = jfilen
		Else
			PName = Mid(jfilen, 1, iprn - 1)
		End If
		LName = PName & ".rpt"
		Name = PName & ".pdf"
		'SAVE REPORT
		vsPrn.SaveDoc(LName)
		VSPDF8Fit.ConvertFile(LName, Name)
		Kill(LName)
		Exit Sub
ErrorHandler:
		If Err.Number = 2 Then
			Exit Sub
		End If
		Dim ErrMessage As String
		ErrMessage = "Unexpected error--Please inform Physics Dept." & vbCrLf
		ErrMessage = ErrMessage & "Error number is " & Str(Err.Number) & vbCrLf
		ErrMessage = ErrMessage & "Error description is " & Err.Description & vbCrLf
		ErrMessage = ErrMessage & "Error source is " & Err.Source
		MsgBox(ErrMessage)
		Exit Sub
	End Sub

	''' <summary>
	''' Lays out the whole report in vsPrn from the current fit results. IPrn of 0 or below builds a
	''' preview and above 0 sends it to the printer; an IPrn of 2 or -2 skips the opening texts and
	''' the data table and prints only the summary. Go calls it, and mnuSaveRtf calls it with -1.
	''' </summary>
	Private Sub Report(ByRef IPrn As Short)

		'---------------------REPORT-----------------
		Dim i, temppage, lastp As Short
		Dim rchisq, pchis, pchi1 As String
		Dim namex As String
		Dim Data, Sig, Y1, Sigy, CalcY, Resid1 As String
		Dim Msg As String
		Dim IMsg As Short
		Dim DATAT As String
		Dim AAfake As String
		Dim Func5, Func6 As String
		Dim Delimiter As String
		Dim userfunctext As String
		Dim BackPage As Boolean
		' Now print report on report screen (Visible property = False) or
		' sent to printer if IPrn > 0.
Page2:
		vsPrn.ZoomMode = VSPrinter8Lib.ZoomModeSettings.paZoomModeWholePage
		vsPrn.Navigation = VSPrinter8Lib.NavigationSettings.paNavPageScroll
		vsPrn.LargeChangeVert = 2000
		If IPrn <= 0 Then
			vsPrn.Preview = True
			vsPrn.PageBorder = VSPrinter8Lib.PageBorderSettings.pbTopMargin
		ElseIf IPrn > 0 Then
			vsPrn.Preview = False
			vsPrn.PageBorder = VSPrinter8Lib.PageBorderSettings.pbTopMargin
		End If
		vsPrn.SpaceAfter = 240
		vsPrn.TableBorder = VSPrinter8Lib.TableBorderSettings.tbNone
		vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionStartDoc
		' A start failure shows the control's error number; no data aborts the document, and no
		' printers adds an explanation. The cursor is reset before leaving.
		If vsPrn.Error Then
			MsgBox("Error " & Str(vsPrn.Error))
			If vsPrn.Error = VSPrinter8Lib.PrinterErrorSettings.paErrNoData Then
				vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionAbortDoc
			ElseIf vsPrn.Error = VSPrinter8Lib.PrinterErrorSettings.paErrNoPrinters Then
				'Tell user to install a printer in Windows.
				Msg = "This error often means that no printer is installed" & vbCrLf
				Msg = Msg & "in Windows.  A printer does not need to be physically " & vbCrLf
				Msg = Msg & "connected to the computer, but at least one printer must be" & vbCrLf
				Msg = Msg & "installed in Windows.  If you do not have a printer, then just" & vbCrLf
				Msg = Msg & "install any convenient printer in Windows."
				MsgBox(Msg)
			End If
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		vsPrn.PaperSize = VSPrinter8Lib.PaperSizeSettings.pprLetter
		vsPrn.LineSpacing = 100
		'---NON ABBREVIATED REPORTS--------------------------
		'---FIRST PAGE-------------------------
		If System.Math.Abs(IPrn) <> 2 Then
			vsPrn.Font = VB6.FontChangeName(vsPrn.Font, "arial")
			vsPrn.Font = VB6.FontChangeSize(vsPrn.Font, 11)
			vsPrn.Font = VB6.FontChangeBold(vsPrn.Font, False)
			If MODE <> 0 Then
				Call Messages(Msg, 1)
				vsPrn.Paragraph = Msg
			End If
			' Chi-square verdict: MODE 0 gives text 5; otherwise 0.25 to 4 inclusive gives 2,
			' above 4 gives 3, and below 0.25 gives 4. CHISQ 5.1 picks 3, and CHISQ 0.25 picks 2.
			If MODE = 0 Then
				IMsg = 5
			ElseIf MODE <> 0 Then
				If CHISQ >= 0.25 And CHISQ <= 4 Then
					IMsg = 2
				ElseIf CHISQ > 4 Then
					IMsg = 3
				ElseIf CHISQ < 0.25 Then
					IMsg = 4
				End If
			End If
			Call Messages(Msg, IMsg)
			vsPrn.Paragraph = Msg
			'WRITE OUT WHETHER QUAD. FIT USED X ERRORS OR
			'NOT----------------------------------------------
			If XYErr = True And XYFit = True Then
				Msg = "X errors are enabled and were used in this fit."
			ElseIf XYErr = True And XYFit = False Then
				Msg = "X errors are enabled, but were not used in this fit."
			Else
				Msg = "X errors are not enabled."
			End If
			vsPrn.Paragraph = Msg

			' Residuals are computed here and only for the full report: Y 3.2 with a fitted value
			' of 3.0 gives 0.2.
			For i = 1 To npts
				Resid(i) = Y(i) - yfit(i)
			Next i
			vsPrn.SpaceAfter = 0
			vsPrn.LineSpacing = 100
			vsPrn.Font = VB6.FontChangeBold(vsPrn.Font, True)
			' In each table string, the part before the first semicolon lists the column widths in
			' twips, with <, > or ^ for left, right or centre; each later semicolon ends a row and
			' | separates cells. The two header rows are sent in bold.
			If XYErr And XYFit Then
				'If we come here, then function is linear, power or exponential and
				'there should be errors in both x and y.
				Delimiter = "|1400|1500|1650|^1600|^1800;"
				userfunctext = Delimiter & "| |Uncertainty|Experimental|Uncertainty|Calculated;"
				vsPrn.Table = userfunctext
				Delimiter = "800|1100|^1800|^1300|350|^1500|^1800|1800;"
				userfunctext = Delimiter & "|X|in X|Y| |in Y|Y|Yexp - Ycalc;"
				vsPrn.Table = userfunctext
			ElseIf Not (XYErr And XYFit) Then
				'Errors in x are not enabled, or the user chose to do a fit that
				'does not use them; we print out only the errors in y.
				Delimiter = "720|2000|1600|350|1800|1800|1800;"
				userfunctext = Delimiter & "| |Experimental| |Uncertainty|Calculated;"
				vsPrn.Table = userfunctext
				Delimiter = "720|^1800|^1800|350|^1500|^1800|1800;"
				userfunctext = Delimiter & "|X|Y| |in Y|Y|Yexp - Ycalc;"
				vsPrn.Table = userfunctext
			End If
			vsPrn.Font = VB6.FontChangeBold(vsPrn.Font, False)
			vsPrn.Font = VB6.FontChangeName(vsPrn.Font, "Courier New")
			vsPrn.Font = VB6.FontChangeSize(vsPrn.Font, 11)
			If XYErr And XYFit Then
				'If we come here, then function is linear, power or exponential and
				'there should be errors in both x and y.
				Delimiter = "1600|>350|1500|1600|>350|1500|1600|1500;"
				' The body starts with an empty spacer row. Each point then adds X, ±, X error, Y,
				' ±, Y error, fitted Y and residual, with Chr(177) supplying the ± sign.
				userfunctext = Delimiter & "| |;"
				For i = 1 To npts
					Data = Form3A(X(i)) 'Assuming errors in x are ALWAYS
					Sig = Form2A(SIGMAX(i)) 'percentages.
					Y1 = Form3A(Y(i))
					Sigy = Form2A(Sigfit(i))
					CalcY = Form3A(yfit(i))
					Resid1 = Form2A(Resid(i))
					userfunctext = userfunctext & Data & "|" & Chr(177) & "|" & Sig & "|" & Y1 & "|" & Chr(177) & "|" & Sigy & "|" & CalcY & "|" & Resid1 & ";"
				Next i
			ElseIf Not (XYErr And XYFit) Then
				'Only the errors in y are printed.
				Delimiter = "<720|<1800|<1800|<350|<1600|<1700|<1500;"
				userfunctext = Delimiter & "| |;"
				For i = 1 To npts
					' Str gives the positive point number a leading space in the first column.
					namex = Str(i)
					Data = " " & Form3A(X(i))
					Y1 = " " & Form3A(Y(i))
					Sigy = Form2A(Sigfit(i))
					CalcY = Form3A(yfit(i))
					Resid1 = Form2A(Resid(i))
					userfunctext = userfunctext & namex & "|" & Data & "|" & Y1 & "|" & Chr(177) & "|" & Sigy & "|" & CalcY & "|" & Resid1 & ";"
				Next i
			End If
			'SEND TABLE TO VSPRINT
			vsPrn.Table = userfunctext
			' More than 25 points, or the second pass, pushes the summary onto a new page.
			If npts > 25 Or BackPage Then
				vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionNewPage
			End If
		Else
			vsPrn.SpaceAfter = 0
		End If

		'REPORT
		temppage = vsPrn.CurrentPage
		vsPrn.Font = VB6.FontChangeName(vsPrn.Font, "Arial")
		vsPrn.LineSpacing = 100
		vsPrn.Paragraph = ""
		vsPrn.Paragraph = VB6.Format(Today, "mmmm dd, yyyy")
		vsPrn.Paragraph = "ANALYSIS OF DATA FROM EXPERIMENT " & EXPNAME
		vsPrn.Paragraph = "PERFORMED BY " & eNAME
		vsPrn.Paragraph = ""
		'----------------------print data-----------------------------
		vsPrn.Paragraph = "FITTING FUNCTION IS " & Functm(pchis, JFitFunc)
		' Free parameters are NTOT less NCON: NTOT 3 with NCON 1 prints 2.
		vsPrn.Paragraph = Str(npts) & " data points" & Space(6) & Str((NTOT - NCON)) & " free parameters"
		'-----------------------PRINT ERROR INFORMATION
		If MODE = 0 Then
			Func5 = "No Error entered; constant Y error scaled to reduced chi-squared = 1"
		ElseIf MODE = -1 Then
			Func5 = "Y error is SQRT(Y)"
		ElseIf MODE = 1 Then
			If imode = 1 Then
				Func5 = "Y Error is a percentage of Y.  (" & VB6.Format(Yerr, "0.0%") & ")"
			ElseIf imode = 2 Then
				Func5 = "same constant Y error for all Y values"
			ElseIf imode = 3 Then
				Func5 = "separate Y error for each Y value"
			End If
		End If
		'-----------------PRINT X ERROR INFORMATION
		vsPrn.Paragraph = ""
		' The X error description is added after two tabs on the same line, and only when the fit
		' used X errors.
		If XYErr = True And XYFit = True Then
			If imodeX = 1 Then
				Func6 = "X Error is a percentage of X.  (" & VB6.Format(Xerr, "0.0%") & ")"
			ElseIf imodeX = 2 Then
				Func6 = "same constant X error for all X values"
			ElseIf imodeX = 3 Then
				Func6 = "separate X error for each X value"
			End If
			Func5 = Func5 & vbTab & vbTab & Func6
		End If
		vsPrn.Paragraph = Func5
		'-----------------
		vsPrn.Paragraph = ""
		'------------LEAST SQUARES ESTIMATES -------------------------------
		vsPrn.Font = VB6.FontChangeBold(vsPrn.Font, True)
		Delimiter = "1440|>1800|>2520|>2520;"
		userfunctext = Delimiter & "Parameter|Least Squares|Least Squares|Your Estimated;"
		vsPrn.Table = userfunctext
		Delimiter = "900|>1800|>2520|>2520;"
		userfunctext = Delimiter & " |Value|Error|Value;"
		vsPrn.Table = userfunctext
		vsPrn.Font = VB6.FontChangeBold(vsPrn.Font, False)
		vsPrn.Font = VB6.FontChangeName(vsPrn.Font, "Courier New")
		vsPrn.Font = VB6.FontChangeSize(vsPrn.Font, 11)
		' Each parameter row holds a label, the fitted value, ±, its error and the user's
		' estimate. Labels run a1, a2, and so on for a user-programmed Nonlin function, otherwise
		' A to E for the first five parameters.
		Delimiter = "^1440|2160|^710|2160|2160;" 'Changing all
		userfunctext = Delimiter & "  |;" '720 width to 710 to get
		For i = 1 To NTOT 'rid of VSPrinter width message
			'Label parameters "a1", "a2", ... when the user programmed the
			'fitting function, and "A", "B", ... otherwise.
			If Program = "NON" And UserFuncInProg Then
				DATAT = "a" & Trim(Str(i)) & " = "
			ElseIf i = 1 Then
				DATAT = "A = "
			ElseIf i = 2 Then
				DATAT = "B = "
			ElseIf i = 3 Then
				DATAT = "C = "
			ElseIf i = 4 Then
				DATAT = "D = "
			ElseIf i = 5 Then
				DATAT = "E = "
			End If

			Data = "  " & Form3B(AA(i))
			Sig = Form3C(Sigfia(i))
			AAfake = "  " & Form3B(AAUser(i))
			userfunctext = userfunctext & DATAT & "|" & Data & "|" & Chr(177) & "|" & Sig & "|" & AAfake & ";"
		Next i
		vsPrn.Table = userfunctext
		vsPrn.LineSpacing = 100
		vsPrn.Font = VB6.FontChangeName(vsPrn.Font, "Arial")
		vsPrn.Paragraph = ""
		'FORMAT CHI NUMBER
		rchisq = Form2(CHISQ)
		pchi1 = Form2(pchi)
		' MODE 0 has no real chi-square, so the same value is printed as Variance. The probability
		' line appears only in advanced mode, which Shift+right-click on the report toggles.
		If MODE <> 0 Then
			vsPrn.Paragraph = "Reduced chi-square = " & rchisq
			If ADV = True Then
				vsPrn.Paragraph = "Probability of exceeding chi-square = " & pchi1
			End If
		ElseIf MODE = 0 Then
			vsPrn.Paragraph = "Variance = " & rchisq
		End If
		vsPrn.Paragraph = ""
		If Program = "NON" Then
			'PRINT MESSAGE "# iterations = XXX and flamda = XXX
			vsPrn.Paragraph = "Number of Iterations = " & Str(niter) & "     flamda = " & Form2(flamda)
			vsPrn.Paragraph = ""
		End If

		If MODE = 0 Then
			'MESSAGE #6
			Call Messages(Msg, 6)
			vsPrn.Paragraph = Msg
		End If
		If MODE <> 0 Then
			'MESSAGE #7
			Call Messages(Msg, 7)
			vsPrn.Paragraph = Msg
			vsPrn.Paragraph = ""
		End If
		'DECIDE TO SEND Msg8 OR NOT
		If (CHISQ < 0.25 Or CHISQ > 4) And Not (MODE = 0) Then
			Call Messages(Msg, 8)
			vsPrn.Paragraph = Msg
		End If

		vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionEndDoc
		' After EndDoc, CurrentPage is the number of the last page; page navigation is enabled
		' only for reports longer than one page.
		ICurrentPage = vsPrn.CurrentPage
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		' A niter of 100 or more means the limit was reached; pressing F5 again continues from the
		' current parameters because Go has already raised INumCalls.
		If Program = "NON" And niter >= 100 Then
			Msg = "Iteration Limit of 100 iterations has been reached"
			Msg = Msg & "without finding a minimum in chi-square space."
			Msg = Msg & "  It can sometimes take many iterations to find"
			Msg = Msg & " a minimum.  To continue iterating with current"
			Msg = Msg & " parameter values, choose menu Run/Go or F5."
			MsgBox(Msg)
		End If

		If ICurrentPage > 1 Then
			mnuNextPage.Enabled = True
			mnuPrevPage.Enabled = True
			mnuReportPage.Enabled = True
		Else
			mnuNextPage.Enabled = False
			mnuPrevPage.Enabled = False
			mnuReportPage.Enabled = False
		End If
		If vsPrn.Error Then
			MsgBox("Error " & Str(vsPrn.Error))
			If vsPrn.Error = VSPrinter8Lib.PrinterErrorSettings.paErrNoData Then
				vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionAbortDoc
			ElseIf vsPrn.Error = VSPrinter8Lib.PrinterErrorSettings.paErrNoPrinters Then
				'Tell user to install a printer in Windows.
				Msg = "This error often means that no printer is installed" & vbCrLf
				Msg = Msg & "in Windows.  A printer does not need to be physically " & vbCrLf
				Msg = Msg & "connected to the computer, but at least one printer must be" & vbCrLf
				Msg = Msg & "installed in Windows.  If you do not have a printer, then just" & vbCrLf
				Msg = Msg & "install any convenient printer in Windows."
				MsgBox(Msg)
			End If
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		' For example, a summary that started on page 1 and ended on page 2 gives lastp 2 above
		' temppage 1, so the report is rebuilt once with BackPage set; the second pass always
		' exits here.
		lastp = vsPrn.CurrentPage
		If lastp <= temppage Or BackPage = True Then
			Exit Sub
		Else
			BackPage = True
			GoTo Page2
		End If
	End Sub

	''' <summary>
	''' Runs Report(-1) with the export file and RTF format set, so the full report is built in
	''' preview and written as RTF whatever the summary setting; the export file name is cleared
	''' once the report is built.
	''' </summary>
	Public Sub mnuSaveRtf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveRtf.Click
		CMDialog1Save.FileName = ""
		On Error GoTo ErrorHandler
		'Set the Filter property to define patterns.
		CMDialog1Save.Filter = "All Files (*.*)|*.*|Report Files (*.rtf)|*.rtf"
		'Preset a new filter index.
		CMDialog1Save.FilterIndex = 2
		'Display the Save dialog.
		If CMDialog1Save.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
			Exit Sub
		Else
			'Otherwise, get the name of the file to save.
			Dim jfilen As String = CMDialog1Save.FileName
			vsPrn.ExportFile = jfilen
			vsPrn.ExportFormat = VSPrinter8Lib.ExportFormatSettings.paExportFormatRTF
			Report(-1)
			vsPrn.ExportFile = ""
		End If
		Exit Sub
ErrorHandler:
		If Err.Number = 2 Then
			Exit Sub
		End If
		Dim ErrMessage As String
		ErrMessage = "Unexpected error--Please inform Physics Dept." & vbCrLf
		ErrMessage = ErrMessage & "Error number is " & Str(Err.Number) & vbCrLf
		ErrMessage = ErrMessage & "Error description is " & Err.Description & vbCrLf
		ErrMessage = ErrMessage & "Error source is " & Err.Source
		MsgBox(ErrMessage)
	End Sub


	Public Sub mnuWindowData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowData.Click
		frmData.Show()
		Me.Hide()
	End Sub

	Public Sub mnuWindowHome_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowHome.Click
		Me.Hide()
		frmHome.Show()
	End Sub

	''' <summary>
	''' Shows a wait cursor on this form before switching to the plotting screen.
	''' </summary>
	Public Sub mnuWindowPGPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowPGPlot.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		frmPGPlot.Show()
		Me.Hide()
	End Sub

	Public Sub mnuWindowSpread_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowSpread.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		frmSpread.Show()
		Me.Hide()
	End Sub

	Private Sub mnyOptShowSum_Click()
	End Sub

	' The Designer wires this to the never-shown Export item; nothing reaches it.
	Private Sub mnuExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub


	''' <summary>
	''' Shift+right-click on the report toggles advanced mode (ADV), which shows or hides the PGPlot
	''' window item and decides whether the next report prints the chi-square probability. Shift
	''' must equal 1, so Shift has to be the only modifier held.
	''' </summary>
	Private Sub vsPrn_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxVSPrinter8Lib._IVSPrinterEvents_MouseDownEvent) Handles vsPrn.MouseDownEvent
		If eventArgs.button = VB6.MouseButtonConstants.RightButton And eventArgs.shift = 1 Then
			'Was the SHIFT+Right button clicked?
			' toggle advanced mode
			If ADV = True Then
				ADV = False
				mnuWindowPGPlot.Visible = False
			ElseIf ADV = False Then
				ADV = True
				mnuWindowPGPlot.Visible = True
			End If
		End If
	End Sub
End Class
