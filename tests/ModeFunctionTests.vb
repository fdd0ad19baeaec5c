' Issue 6: the Y error mode, fit function and user function screens, worked from the Home screen
' as a user does: options chosen, numbers typed (each box left, so its Leave handler reads it),
' buttons clicked; the modal boxes are answered by Dialogs and WhenShown.
Imports System.Reflection

''' <summary>
''' Each test drives the program from Home through the public buttons, so a screen opens modally and
''' the click returns only after it closes. The test's dialog work is therefore set up beforehand
''' with WhenShown, and the boxes it raises are answered by Answer.
''' </summary>
Public Class ModeFunctionTests
	''' <summary>
	''' The fit-function flags are zeroed and the three screen references dropped before Home is
	''' returned, so a choice or dialog left by an earlier test does not carry into this one.
	''' </summary>
	Private Shared Function Home() As frmHome
		StartProgram()
		LSLIN.FitFuncInProgram = 0
		LSLIN.UserFuncInProg = 0
		Forms.frmErrorMode = Nothing
		Forms.frmFitFn = Nothing
		Forms.frmParser = Nothing
		Return Forms.frmHome
	End Function

	' Points (1,3) (2,5) (4,9) read by the Data screen from a file, then back to Home.
	Private Shared Sub LoadPoints()
		Forms.frmHome.cmdEnterData.PerformClick()
		Pump()
		Dim path As String = System.IO.Path.GetTempFileName()
		System.IO.File.WriteAllText(path, "1 3" & vbCrLf & "2 5" & vbCrLf & "4 9" & vbCrLf)
		' With no replies queued, every box raised while the file is read is closed with OK, and
		' Texts starts empty.
		Answer()
		Forms.frmData.GetType().GetMethod("OpenFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Forms.frmData, New Object() {path})
		Forms.frmData.cmdContinue.PerformClick()
		Pump()
	End Sub

	''' <summary>
	''' The store arrays are 1-based, so element 0 is skipped and n values taken. Rounding to 5
	''' places lets exact literals match: 5% of y = 3, 5, 9 gives 0.15, 0.25, 0.45.
	''' </summary>
	Private Shared Function Sigmas() As Single()
		Dim n, km As Short, X(), Y(), S() As Single
		STOREDAT.store_npts(n, 1)
		STOREDAT.store_KM(km, 1)
		STOREDAT.store_xysig(X, Y, S, km, 1)
		Return S.Skip(1).Take(n).Select(Function(v) CSng(Math.Round(v, 5))).ToArray()
	End Function

	' Types into the boxes in turn and leaves the last for Done.
	Private Shared Sub Typed(ByVal Done As Control, ByVal ParamArray BoxText() As Object)
		' BoxText must come in (control, text) pairs. Each box is focused before its text is set,
		' and Done is focused last, so every box loses focus in turn and its Leave handler reads
		' the value.
		For i As Integer = 0 To BoxText.Length - 1 Step 2
			CType(BoxText(i), Control).Focus()
			CType(BoxText(i), Control).Text = BoxText(i + 1)
		Next
		Done.Focus()
	End Sub

	' A dialog that refused its input is still open a moment later: noted and cancelled. The
	' check is dropped (Pending) once the dialog has returned.
	Private Shared Pending As New List(Of Timer)
	''' <summary>
	''' The 500 ms timer ticks inside the dialog's own modal loop. If by then FormClosed has not
	''' fired and the form is visible, the refusal is recorded and Cancel is clicked so the modal
	''' call can return.
	''' </summary>
	Private Shared Sub IfStillOpen(ByVal f As Form, ByVal Cancel As Button, ByVal Messages As List(Of String))
		Dim tm As New Timer With {.Interval = 500}, closed As Boolean
		Dim h As FormClosedEventHandler = Sub() closed = True
		AddHandler f.FormClosed, h
		AddHandler tm.Tick, Sub()
			tm.Stop()
			RemoveHandler f.FormClosed, h
			If f.Visible And Not closed Then Messages.Add("still open") : Cancel.PerformClick()
		End Sub
		' Kept so Returned can dispose it if the dialog closed by itself before the tick.
		Pending.Add(tm)
		tm.Start()
	End Sub

	''' <summary>
	''' Runs after the modal call has returned; disposing every pending timer stops a late tick from
	''' noting or cancelling a dialog of a later test.
	''' </summary>
	Private Shared Sub Returned()
		Pending.ForEach(Sub(t) t.Dispose())
		Pending.Clear()
	End Sub

	' Home/Y Error Type: option Index, OK, the answers to the boxes; a dialog left open is cancelled.
	' The messages are returned (not the InputBoxes' titles).
	Private Shared Function SetMode(ByVal Index As Short, ByVal ParamArray Answers() As Object) As List(Of String)
		' The answers feed the InputBoxes that OK raises. For "five", Ok, "-3", Ok, "5", Texts
		' gets the "% Error" title three times with the two refusals between, and the filter below
		' leaves just the two refusals.
		Answer(Answers)
		' frmErrorMode is the program's own dialog, so Dialogs leaves it to this handler rather
		' than answering it.
		WhenShown(Of frmErrorMode)(Sub(f)
			f.optErrorMode(Index).Checked = True
			f.cmdOK.PerformClick()
			IfStillOpen(f, f.cmdCancel, Texts)
		End Sub)
		Forms.frmHome.cmdMode.PerformClick()
		Returned()
		Return Texts.Where(Function(m) m <> "% Error" And m <> "Constant Error").ToList()
	End Function

	' Home/Fitting Function: function Index, estimates typed into A, B, ..., only the Held boxes ticked, Continue.
	Private Shared Function SetFunction(ByVal Index As Short, ByVal Estimates() As String, ByVal ParamArray Held() As Integer) As List(Of String)
		Answer()
		WhenShown(Of frmFitFn)(Sub(f)
			f.optFitFunc(Index).Checked = True
			For k As Integer = 0 To Estimates.Length - 1
				Typed(f.cmdContinue, f.txtPrm(k), Estimates(k))
			Next
			' Held holds 0-based box indices, and all five boxes are set so ticks kept from the
			' last run are cleared. Held = 1 ticks the second box, which the store shows as IA(2)
			' = 0.
			For k As Integer = 0 To 4
				f.chkPrm(k).Checked = Held.Contains(k)
			Next
			f.cmdContinue.PerformClick()
			IfStillOpen(f, f.cmdCancel, Texts)
		End Sub)
		Forms.frmHome.cmdFctn.PerformClick()
		Returned()
		Return Texts.ToList()
	End Function

	' Fitting Function/User Defined/Continue opens the user function screen, where Work is done.
	Private Shared Function UserFunction(ByVal Work As Action(Of frmParser)) As List(Of String)
		Answer()
		' The parser handler is registered before Continue is clicked, because frmParser opens
		' from inside the frmFitFn dialog.
		WhenShown(Of frmFitFn)(Sub(f)
			WhenShown(Of frmParser)(Sub(p)
				Work(p)
				IfStillOpen(p, p.cmdCancel, Texts)
			End Sub)
			' Option 10 is User Defined.
			f.optFitFunc(10).Checked = True
			f.cmdContinue.PerformClick()
		End Sub)
		Forms.frmHome.cmdFctn.PerformClick()
		Returned()
		Return Texts.Select(Function(m) Trim(m)).ToList()
	End Function

	Private Shared Sub Stored(ByRef JFitFunc As Short, ByRef NTOT As Short, ByRef NCON As Short, ByRef IA() As Short, ByRef AA() As Single)
		' Sized before the store fills them. Estimates come from store_AAUser, 1-based like the
		' other arrays.
		ReDim IA(10), AA(10)
		STOREDAT.store_FitFunc(JFitFunc, NTOT, NCON, IA, 1)
		STOREDAT.store_AAUser(AA, 1)
	End Sub

	<Fact> Public Sub PercentModeShowsOnHomeAndSetsSigmas()
		Dim h As frmHome = Home()
		LoadPoints()
		' Percent 5 is stored and shown as 5.00%, and each sigma is 5% of its y.
		Assert.Equal(New String() {"Data Entry Error, Please try again", "Data Entry Error, Y error cannot be zero or negative.  Please try again."}, SetMode(0, "five", MsgBoxResult.Ok, "-3", MsgBoxResult.Ok, "5").ToArray())
		Assert.Equal("5.00%Error", h.lblErrorMode.Text)
		Assert.Equal(New Single() {0.15, 0.25, 0.45}, Sigmas())
	End Sub

	<Theory>
	<InlineData(1, "0.3", "3.00E-01Error", 0.3, 0.3, 0.3)>
	<InlineData(3, "", "Error = SQRT(y)", 1.73205, 2.23607, 3)>
	<InlineData(4, "", "no error entered; program scales to chisq = 1", 1, 1, 1)>
	Public Sub OtherModesRecomputeSigmas(ByVal Index As Short, ByVal Answer As String, ByVal Label As String, ByVal s1 As Single, ByVal s2 As Single, ByVal s3 As Single)
		Dim h As frmHome = Home()
		LoadPoints()
		Assert.Empty(SetMode(Index, Answer))
		Assert.Equal(Label, h.lblErrorMode.Text)
		Assert.Equal(New Single() {s1, s2, s3}, Sigmas())
	End Sub

	<Fact> Public Sub PerPointModeAsksForTheErrors()
		Dim h As frmHome = Home()
		LoadPoints()
		Assert.Equal(New String() {"You will need to enter your Y Errors on the Data Screen"}, SetMode(2).ToArray())
		Assert.Equal("Separate error" & vbCrLf & "for each point", h.lblErrorMode.Text)
	End Sub

	<Fact> Public Sub BlankRefusedAndCancelKeepsTheMode()
		Dim h As frmHome = Home()
		SetMode(0, "5")
		' The blank constant is refused without a box, so only the note from the cancelled dialog
		' is left.
		Assert.Equal(New String() {"still open"}, SetMode(1, "").ToArray())
		Assert.Equal("5.00%Error", h.lblErrorMode.Text)
		Dim checkedIndex As Integer = -1
		WhenShown(Of frmErrorMode)(Sub(f)
			' On reopening, the dialog must show the mode actually in force (option 0). Changing
			' it and cancelling must leave the store as mode 1, type 1, error 0.05, with 5% kept
			' as a fraction.
			checkedIndex = Enumerable.Range(0, 5).First(Function(i) f.optErrorMode(i).Checked)
			f.optErrorMode(1).Checked = True
			f.cmdCancel.PerformClick()
		End Sub)
		h.cmdMode.PerformClick()
		Assert.Equal(0, checkedIndex)
		Dim m, t As Short, e As Single
		STOREDAT.store_mode(m, t, e, 1)
		Assert.Equal(New Single() {1, 1, 0.05}, New Single() {m, t, e})
	End Sub

	' Home's X Error Type (button and XY fit menu are Linfit's; Nonlin hides them, so their
	' handlers are run): the mode chosen is the one checked when the dialog opens again, also as a
	' new dialog.
	<Fact> Public Sub XErrorModeCheckedAgainOnANewDialog()
		Dim h As frmHome = Home()
		SetMode(1, "0.3")
		h.mnuXYFit.PerformClick()
		For Each Index As Short In {2, 1}
			Answer("0.2")
			WhenShown(Of frmXErrorMode)(Sub(f)
				f.optErrorMode(Index).Checked = True
				f.cmdOK.PerformClick()
			End Sub)
			' The X error button is hidden under Nonlin, so its Click handler is called through
			' Raise.
			Raise(h, "cmdXMode_Click", h, EventArgs.Empty)
			Forms.frmXErrorMode = Nothing
			Dim checkedIndex As Integer = -1
			WhenShown(Of frmXErrorMode)(Sub(f)
				' DefaultIfEmpty turns "nothing checked" into -1 instead of an exception from
				' First.
				checkedIndex = Enumerable.Range(0, 3).Where(Function(i) f.optErrorMode(i).Checked).DefaultIfEmpty(-1).First()
				f.cmdCancel.PerformClick()
			End Sub)
			Raise(h, "cmdXMode_Click", h, EventArgs.Empty)
			Assert.Equal(Index, checkedIndex)
		Next
	End Sub

	<Theory>
	<InlineData(0, 2, 120)>
	<InlineData(4, 3, 120)>
	<InlineData(7, 4, 120)>
	<InlineData(8, 4, 190)>
	Public Sub BuiltInFunctionWithEstimatesAndHold(ByVal Index As Short, ByVal Terms As Short, ByVal PicWidth As Integer)
		Dim h As frmHome = Home()
		' Terms picks the first estimates, so function 0 gets "1.5" and "-2" and holds its second
		' one.
		Dim est() As String = {"1.5", "-2", "250", "0.25"}.Take(Terms).ToArray()
		Assert.Empty(SetFunction(Index, est, 1))
		Dim j, n, c, IA() As Short, AA() As Single
		Stored(j, n, c, IA, AA)
		' The stored function number is the option index plus one. One held box gives NCON = 1.
		Assert.Equal(New Short() {Index + 1, Terms, 1}, New Short() {j, n, c})
		Assert.Equal(New Short() {1, 0}, IA.Skip(1).Take(2).ToArray())
		Assert.Equal(est.Select(Function(s) CSng(Val(s))).ToArray(), AA.Skip(1).Take(Terms).ToArray())
		Assert.NotNull(h.picFitFunc.Image)
		Assert.Equal(PicWidth, h.picFitFunc.Width)
		Assert.False(h.cmdFit.Enabled)
		' Shown again, the screen gives back the function, the estimates and the hold.
		Dim shown As String = ""
		WhenShown(Of frmFitFn)(Sub(f)
			shown = f.optFitFunc(Index).Checked & " " & f.txtPrm(0).Text & " " & f.txtPrm(1).Text & " " & f.chkPrm(1).Checked
			f.cmdCancel.PerformClick()
		End Sub)
		h.cmdFctn.PerformClick()
		' The estimates come back reformatted to two decimals.
		Assert.Equal("True 1.50 -2.00 True", shown)
	End Sub

	<Fact> Public Sub AllHeldAndEmptyEstimateRefused()
		Home()
		Assert.Equal(New String() {"At least one parameter must be allowed to vary", "still open"}, SetFunction(0, {"1", "2"}, 0, 1).ToArray())
		' With ADV as the earlier tests leave it, an empty estimate passes with no message. Once
		' ADV is False it is refused, and that dialog is cancelled, so the stored function stays 2
		' from the accepted call.
		Assert.Empty(SetFunction(1, {"1", ""}))
		LSLIN.ADV = False
		Assert.Equal(New String() {"Please enter parameter estimate", "still open"}, SetFunction(1, {"1", ""}).ToArray())
		Dim j, n, c, IA() As Short, AA() As Single
		Stored(j, n, c, IA, AA)
		Assert.Equal(2, j)
	End Sub

	<Fact> Public Sub FitEnabledOnceDataModeAndFunctionAreSet()
		Dim h As frmHome = Home()
		LoadPoints()
		' Fit stays disabled until data, error mode and function are all set.
		Assert.False(h.cmdFit.Enabled)
		SetMode(4)
		Assert.False(h.cmdFit.Enabled)
		SetFunction(2, {"1", "0.1"})
		Assert.True(h.cmdFit.Enabled)
	End Sub

	Private Const Decay As String = "a1*exp(-a2*Z)+a3" & vbCrLf & "exp(-a2*Z)" & vbCrLf & "-a1*Z*exp(-a2*Z)" & vbCrLf & "1"

	<Fact> Public Sub UserFunctionTestedAndStoredWithAnalyticDerivatives()
		Dim h As frmHome = Home()
		Dim value As String = ""
		Assert.Empty(UserFunction(Sub(p)
			Typed(p.cmdParseVal, p.txtEquation, Decay, p.txtNterms, "3", p.txtParamVal(0), "2", p.txtParamVal(1), "0.5", p.txtParamVal(2), "1", p.txtZVar, "2")
			p.cmdParseVal.PerformClick()
			value = p.lblParseVal.Text
			p.cmdContinue.PerformClick()
		End Sub))
		' With a1 = 2, a2 = 0.5, a3 = 1 and Z = 2, the value is 2·e^-1 + 1 ≈ 1.73576.
		Assert.Equal(2 * Math.Exp(-1) + 1, CDbl(value), 5)
		Dim j, n, c, IA() As Short, AA() As Single
		Stored(j, n, c, IA, AA)
		' Analytic derivatives store function 11, with three terms and none held.
		Assert.Equal(New Short() {11, 3, 0}, New Short() {j, n, c})
		Assert.Equal(New Single() {2, 0.5, 1}, AA.Skip(1).Take(3).ToArray())
		Assert.Equal(120, h.picFitFunc.Width)
	End Sub

	<Fact> Public Sub NumericalDerivativesStoreFunction12()
		Home()
		Assert.Empty(UserFunction(Sub(p)
			p.optNumDeriv.Checked = True
			Typed(p.cmdContinue, p.txtEquation, "a1*Z^a2", p.txtNterms, "2", p.txtParamVal(0), "3", p.txtParamVal(1), "2")
			p.cmdContinue.PerformClick()
		End Sub))
		Dim j, n, c, IA() As Short, AA() As Single
		Stored(j, n, c, IA, AA)
		Assert.Equal(New Short() {12, 2}, New Short() {j, n})
	End Sub

	<Fact> Public Sub MalformedEquationAndImaginarySqrt()
		Home()
		Dim mapped As String = ""
		' The messages arrive in order: the unclosed bracket, the negative root at Z = 0 with a2 =
		' 0.5, Continue with no term count, both parameters held, then the cancel.
		Assert.Equal(New String() {"Missing ')'", "SQRT of a negative number", "Data Entry Error:  Number of parameters in fitting function not set.", "At least one parameter must be allowed to vary", "still open"}, UserFunction(Sub(p)
			Typed(p.cmdParseVal, p.txtEquation, "a1*sqrt(Z-a2", p.txtParamVal(0), "2", p.txtParamVal(1), "0.5", p.txtZVar, "0")
			p.cmdParseVal.PerformClick()
			Typed(p.cmdParseVal, p.txtEquation, "a1*sqrt(Z-a2)")
			p.cmdParseVal.PerformClick()
			p.chkMapRoot.CheckState = CheckState.Checked
			p.cmdParseVal.PerformClick()
			mapped = p.lblParseVal.Text
			p.chkMapRoot.CheckState = CheckState.Unchecked
			p.cmdContinue.PerformClick()
			Typed(p.cmdContinue, p.txtNterms, "2")
			p.chkPrm(0).CheckState = CheckState.Checked
			p.chkPrm(1).CheckState = CheckState.Checked
			p.cmdContinue.PerformClick()
		End Sub).ToArray())
		' With the root box ticked, the same negative root evaluates to 0 instead of raising the
		' message.
		Assert.Equal("0", Trim(mapped))
	End Sub

	<Fact> Public Sub SavedEquationFileOpensAgain()
		Home()
		Dim path As String = System.IO.Path.GetTempFileName()
		Dim reopened As String = ""
		' Work never clicks Continue, so the parser is cancelled and only "still open" is
		' recorded.
		Assert.Equal(New String() {"still open"}, UserFunction(Sub(p)
			Typed(p.cmdClear, p.txtEquation, Decay)
			p.GetType().GetMethod("SaveEqFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, New Object() {path})
			p.txtEquation.Text = "Z"
			p.GetType().GetMethod("OpenEqFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p, New Object() {path})
			reopened = p.txtEquation.Text
		End Sub).ToArray())
		' Each equation line is saved as its own file line, and reopening gives the text back with
		' a trailing line break.
		Assert.Equal(Split(Decay, vbCrLf), System.IO.File.ReadAllLines(path))
		Assert.Equal(Decay & vbCrLf, reopened)
	End Sub
End Class
