' Fits through the program's own screens: error mode (frmErrorMode), fitting function (frmFitFn or
' frmParser for a user function) and the fit screen (frmFit), on data generated from known parameters.
Imports System.Linq

Public Class FitTests
	' Data as the data screen leaves it: points 1..n with per-point Y errors S (mode 1, type 3).
	Private Sub SetData(ByVal X() As Single, ByVal Y() As Single, ByVal S() As Single)
		Dim n As Short = CShort(UBound(X)), km As Short = n
		STOREDAT.store_npts(n, 0)
		STOREDAT.store_KM(km, 0)
		STOREDAT.store_xysig(X, Y, S, km, 0)
		STOREDAT.store_sigfile(S, km, 0)
		STOREDAT.store_mode(1, 3, 0, 0, False)
		LSLIN.DataInProgram = True : LSLIN.ModeSet = True : LSLIN.UserYerrInProgram = True
	End Sub

	' n points of function f at x = 0.2 + 0.1 i with noise of standard deviation sig (fixed seed).
	Private Function MakeData(ByVal f As Func(Of Double, Double), ByVal sig As Double, ByRef X() As Single, ByRef S() As Single, Optional ByVal n As Integer = 40) As Single()
		Dim r As New Random(7), Y(n) As Single
		ReDim X(n), S(n)
		For i As Integer = 1 To n
			X(i) = CSng(0.2 + 0.1 * i)
			Y(i) = CSng(f(X(i)) + sig * (r.NextDouble() + r.NextDouble() + r.NextDouble() - 1.5) * 2)
			S(i) = CSng(sig)
		Next
		Return Y
	End Function

	' Chooses built-in function jf on frmFitFn with the given estimates; parameter number held (if > 0) is held constant.
	Private Sub ChooseFunction(ByVal jf As Integer, ByVal est() As Double, Optional ByVal held As Integer = 0)
		Dim fn As frmFitFn = Forms.frmFitFn
		fn.Show() : Pump()
		fn.optFitFunc(jf - 1).Checked = True
		For k As Integer = 0 To UBound(est)
			fn.txtPrm(k).Text = est(k).ToString(Globalization.CultureInfo.InvariantCulture)
			Leave(fn.txtPrm(k))
		Next
		For k As Short = 0 To 4 ' the hold boxes keep the last run's choice (Activated restores IA)
			fn.chkPrm(k).CheckState = If(k = held - 1, CheckState.Checked, CheckState.Unchecked)
		Next
		fn.cmdContinue.PerformClick() : Pump()
	End Sub

	' Opens the fit screen and runs the fit (F5); returns AA and fills Sigfia and the reduced chi-square.
	Private Function RunFit(ByRef Sigfia() As Single, ByRef chi As Single) As Single()
		Dim AA(10) As Single
		ReDim Sigfia(10)
		ShowFit()
		If Forms.frmFit.Visible Then Forms.frmFit.mnuGo.PerformClick() : Pump()
		STOREDAT.store_FitParam(AA, Sigfia, 1)
		STOREDAT.store_chisq(chi, 1)
		Return AA
	End Function

	' Starts the program and answers its boxes (Dialogs) for the rest of the test.
	Private Sub Begin(ByVal ParamArray replies() As Object)
		StartProgram()
		Answer(replies)
	End Sub

	Private Sub ShowFit()
		Forms.frmFit.Show() : Activated(Forms.frmFit)
	End Sub

	Private Sub AssertFit(ByVal AA() As Single, ByVal Sigfia() As Single, ByVal chi As Single, ByVal tru() As Double)
		Assert.InRange(chi, 0.2, 3)
		For k As Integer = 0 To UBound(tru)
			Assert.InRange(Sigfia(k + 1), 0.0!, CSng(0.1 * Math.Abs(tru(k)) + 0.01))
			Assert.InRange(AA(k + 1), CSng(tru(k) - 5 * Sigfia(k + 1) - 0.000001), CSng(tru(k) + 5 * Sigfia(k + 1) + 0.000001))
		Next
	End Sub

	' The user function through frmParser: equation, then one derivative line per parameter.
	Private Sub UserFunction(ByVal analytic As Boolean, ByVal eq As String, ByVal est() As String)
		Dim p As frmParser = Forms.frmParser
		p.Show() : Pump()
		If analytic Then p.optAnalyDeriv.Checked = True Else p.optNumDeriv.Checked = True
		p.txtEquation.Text = eq : Leave(p.txtEquation)
		p.txtNterms.Text = CStr(est.Length) : Leave(p.txtNterms)
		For k As Integer = 0 To est.Length - 1
			p.txtParamVal(k).Text = est(k) : Leave(p.txtParamVal(k))
		Next
		p.cmdContinue.PerformClick() : Pump()
	End Sub

	<Theory>
	<InlineData(True)>
	<InlineData(False)>
	Public Sub UserFunctionGivesBackKnownParametersWithEitherDerivative(ByVal analytic As Boolean)
		Dim X(), S(), Sigfia() As Single, chi As Single, tru() As Double = {5, 0.5, 1}
		Begin()
		Dim Y() As Single = MakeData(Function(t) 5 * Math.Exp(-0.5 * t) + 1, 0.01, X, S)
		SetData(X, Y, S)
		UserFunction(analytic, "a1*exp(-a2*Z) + a3" & vbCrLf & "exp(-a2*z)" & vbCrLf & "-a1*z*exp(-a2*z)" & vbCrLf & "1", {"4", "0.6", "1.2"})
		Dim AA() As Single = RunFit(Sigfia, chi)
		AssertFit(AA, Sigfia, chi, tru)
		Assert.Equal(If(analytic, 11S, 12S), GetFitFunc())
	End Sub

	Private Function GetFitFunc() As Short
		Dim jf, ntot, ncon As Short, IA(10) As Short
		STOREDAT.store_FitFunc(jf, ntot, ncon, IA, 1)
		Return jf
	End Function

	<Fact> Public Sub HeldParameterKeepsItsValueAndCountsAsConstrained()
		Dim X(), S(), Sigfia() As Single, chi As Single
		Begin()
		Dim Y() As Single = MakeData(Function(t) 5 * Math.Exp(-0.4 * t) + 1, 0.01, X, S)
		SetData(X, Y, S)
		ChooseFunction(6, {4.5, -0.4, 1.3}, 3)
		Dim AA() As Single = RunFit(Sigfia, chi)
		Assert.Equal(1.3!, AA(3))
		Assert.Equal(0.0!, Sigfia(3))
		Assert.True(chi > 10, "a wrong held value must show in chi-square")
		Dim report As String = String.Join(" ", Forms.frmFit.vsPrn.Items.Select(Function(i) i.Text))
		Assert.Contains("2 free parameters", report)
	End Sub

	' A point with a large error bar barely moves a weighted fit (mode 1); unweighted (mode 0) it pulls the line.
	<Fact> Public Sub WeightsFollowTheErrorMode()
		Dim X(), S(), Sigfia() As Single, chi As Single
		Begin()
		Dim Y() As Single = MakeData(Function(t) 2 + 3 * t, 0.01, X, S)
		Y(20) += 5 : S(20) = 10
		SetData(X, Y, S)
		ChooseFunction(1, {1, 1})
		Dim AA() As Single = RunFit(Sigfia, chi)
		Assert.Equal(3.0, AA(2), 1)
		Assert.InRange(chi, 0.2, 3)
		STOREDAT.store_mode(0, 0, 0, 0, False)
		Dim B() As Single = RunFit(Sigfia, chi)
		Assert.True(Math.Abs(B(1) - 2) > 0.05, "unweighted fit must feel the outlier")
		Assert.True(chi > 0.1, "mode 0 reports the variance")
	End Sub

	<Fact> Public Sub ZeroYErrorIsRefusedBeforeFitting()
		Dim X(), S() As Single
		Begin()
		Dim Y() As Single = MakeData(Function(t) 2 + 3 * t, 0.01, X, S)
		S(3) = 0
		SetData(X, Y, S)
		ChooseFunction(1, {1, 1})
		Texts.Clear()
		ShowFit()
		Assert.Contains(Texts, Function(m) m.StartsWith("At least one Yerror value is set to zero"))
		Assert.False(Forms.frmFit.Visible)
	End Sub

	<Fact> Public Sub FailedFitShowsTheReasonNotACrash()
		Dim X(), S(), Sigfia() As Single, chi As Single
		Begin()
		Dim Y() As Single = MakeData(Function(t) 5 * Math.Exp(-0.3 * t), 0.01, X, S)
		SetData(X, Y, S)
		ChooseFunction(3, {5, 1000})
		Texts.Clear()
		RunFit(Sigfia, chi)
		Assert.Equal("chisq:  -1", Texts(0))
		Assert.StartsWith("Fit cannot start: Overflow", Texts(1))
		Assert.Equal(0S, LSLIN.FitDone)
	End Sub

	<Fact> Public Sub TextWhereANumberIsAskedGivesDataEntryError()
		Begin("abc", MsgBoxResult.Ok, "2")
		Forms.frmErrorMode.Show() : Pump()
		Forms.frmErrorMode.optErrorMode(1).Checked = True
		Forms.frmErrorMode.cmdOK.PerformClick() : Pump()
		Forms.frmFitFn.Show() : Pump()
		Forms.frmFitFn.optFitFunc(0).Checked = True
		Forms.frmFitFn.txtPrm(0).Text = "abc" : Leave(Forms.frmFitFn.txtPrm(0))
		Assert.Equal({"Data Entry Error, Please try again", "Data Entry Error, please correct estimate."}, Texts.Where(Function(m) m.StartsWith("Data Entry")).ToArray())
		Dim mode, imode As Short, err As Single
		STOREDAT.store_mode(mode, imode, err, 1, False)
		Assert.Equal(2.0!, err)
	End Sub
End Class
