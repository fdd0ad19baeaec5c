' The PGPlot screen's jobs, with data and a fit in the program: its files (pgtemp.dat/.cfg, the
' PostScript page) and the host programs it starts (pgplot, Ghostscript, GSView, the printer).
Imports System.Diagnostics

Public Class PGPlotTests
	Private ReadOnly Tmp As String = Path.GetTempPath()

	' n points of A exp(B x), y errors 0.1, and the fit a1 exp(a2 x) with a1 = A, a2 = B.
	Private Shared Sub PutData(ByVal A As Single, ByVal B As Single, Optional ByVal n As Short = 20)
		Dim X(n), Y(n), S(n), AA(10), Sig(10) As Single, IA(10) As Short
		For i As Integer = 1 To n
			X(i) = i * 0.5F : Y(i) = Yv(A, B, i) : S(i) = 0.1F
		Next
		STOREDAT.store_npts(n, 0) : STOREDAT.store_KM(n, 0) : STOREDAT.store_xysig(X, Y, S, n, 0)
		STOREDAT.store_mode(1S, 1S, 0.1F, 0, True)
		IA(1) = 1 : IA(2) = 1 : AA(1) = A : AA(2) = B
		STOREDAT.store_FitFunc(3S, 2S, 0S, IA, 0) : STOREDAT.store_FitParam(AA, Sig, 0) : STOREDAT.store_chisq(1.0F, 0)
		LSLIN.ModeSet = True : LSLIN.DataInProgram = 1 : LSLIN.FitFuncInProgram = 1 : LSLIN.FitDone = 1
	End Sub

	Private Shared Function Yv(ByVal A As Single, ByVal B As Single, ByVal i As Integer) As Single
		Return CSng(A * Math.Exp(B * (i * 0.5F)) * (1 + 0.02 * (-1) ^ i))
	End Function

	Private Shared Sub PumpUntil(ByVal Done As Func(Of Boolean))
		For i As Integer = 1 To 50
			If Done() Then Exit Sub
			Pump()
		Next
	End Sub

	' The screen opens as from Home; the information box is clicked away.
	Private Function OpenPGPlot() As frmPGPlot
		StartProgram()
		PutData(5, -0.3F)
		' as Home's PGPlot button does (Home enables it only when activated again)
		Forms.frmHome.Hide() : Forms.frmPGPlot.Show()
		PumpUntil(Function() Forms.frmPGPlot.txtTitle.Text <> "")
		Forms.frmPGPlot.vsElasticInfo.Visible = False
		Return Forms.frmPGPlot
	End Function

	' Ids of the processes on this display whose command line holds all the parts; they are ended.
	Private Shared Function EndStarted(ByVal ParamArray Parts() As String) As Integer
		Dim n As Integer
		For Each p As Process In Process.GetProcesses()
			Try
				Dim cmd As String = File.ReadAllText("/proc/" & p.Id & "/cmdline").Replace(Chr(0), " ")
				Dim env As String = File.ReadAllText("/proc/" & p.Id & "/environ")
				If Parts.All(Function(s) cmd.Contains(s)) AndAlso env.Contains("DISPLAY=" & Environment.GetEnvironmentVariable("DISPLAY") & Chr(0)) Then p.Kill() : n += 1
			Catch ex As Exception
			End Try
		Next
		Return n
	End Function

	Private Shared Function WaitFile(ByVal f As String, Optional ByVal Since As Date = Nothing) As String
		For i As Integer = 1 To 300
			Pump()
			If File.Exists(f) AndAlso File.GetLastWriteTime(f) >= Since AndAlso New FileInfo(f).Length > 0 Then Threading.Thread.Sleep(200) : Return File.ReadAllText(f)
		Next
		Return ""
	End Function

	Private Function Cfg() As Dictionary(Of String, String)
		Return File.ReadAllLines(Tmp & "pgtemp.cfg").Where(Function(l) l.Contains("=")).ToDictionary(Function(l) l.Split("="c)(0), Function(l) l.Substring(l.IndexOf("="c) + 1).Trim())
	End Function

	<Fact> Public Sub ScreenPlotStartsTheRendererWithPointsAndFitCurve()
		Dim pg As frmPGPlot = OpenPGPlot()
		Assert.Equal("graph title", pg.txtTitle.Text)
		Assert.Equal(" 0", pg.txtXMin.Text)
		pg.cmdScreenPlot.PerformClick()
		Dim dat() As String = File.ReadAllLines(Tmp & "pgtemp.dat")
		Assert.Equal(20 + 1 + 201, dat.Length)
		Assert.Equal(" .5 " & Str(Yv(5, -0.3F, 1)) & "  .1  0", dat(0))
		Assert.Equal("curve", dat(20))
		Assert.StartsWith(" 10  .24893", dat(221))
		Threading.Thread.Sleep(1500)
		Assert.True(EndStarted("pgplot.exe", "wv", "pgtemp.cfg") >= 1)
		' Back to Home, where the fit function's picture loads from the program's folder; a second plot and back again.
		pg.cmdContinue.PerformClick() : Activated(Forms.frmHome)
		Forms.frmHome.cmdPGPlot.PerformClick() : Pump()
		pg.cmdScreenPlot.PerformClick()
		pg.mnuWindowHome.PerformClick() : Activated(Forms.frmHome)
		Assert.True(Forms.frmHome.Visible)
		Assert.EndsWith("net48" & Path.DirectorySeparatorChar, LSLIN.VBFitPath)
		Assert.True(EndStarted("pgplot.exe", "wv", "pgtemp.cfg") >= 1)
	End Sub

	' Negative values reach the renderer as the numbers written, in a small set (SavePGFile) and in a set of
	' 1000 points or more (pgdat), which is plotted with its fit curve too.
	<Fact> Public Sub NegativeValuesAndLargeSetsArePlottedWithTheFit()
		Dim pg As frmPGPlot = OpenPGPlot()
		For Each n As Short In {20S, 1200S}
			PutData(-5, -0.3F, n)
			pg.Hide() : pg.Show() : Activated(pg)
			pg.cmdScreenPlot.PerformClick()
			Dim dat() As String = File.ReadAllLines(Tmp & "pgtemp.dat")
			Assert.Equal(n + 1 + 201, dat.Length)
			Assert.Equal({.5F, Yv(-5, -0.3F, 1)}, dat(0).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Take(2).Select(Function(v) CSng(Val(v))))
			Assert.Equal("curve", dat(n))
			Assert.Equal(2, dat(n + 1).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Length)
			Assert.True(Val(dat(n + 1).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1)) < 0)
		Next
		Threading.Thread.Sleep(1500)
		Assert.True(EndStarted("pgplot.exe", "wv") >= 1)
	End Sub

	<Fact> Public Sub SettingsGoToTheConfigurationAndBadRangesAreRefused()
		Dim pg As frmPGPlot = OpenPGPlot()
		pg.txtTitle.Text = "Decay" : Leave(pg.txtTitle)
		pg.txtXAxis.Text = "t (s)" : Leave(pg.txtXAxis)
		pg.txtYAxis.Text = "rate" : Leave(pg.txtYAxis)
		Assert.True(pg.chkLockTL.Checked)
		Answer()
		pg.txtXMax.Text = "abc" : Leave(pg.txtXMax)
		Assert.Equal("Data Entry Error, please try again.", Texts.Single())
		Assert.Equal(" 10", pg.txtXMax.Text)
		pg.txtXMax.Text = "12" : Leave(pg.txtXMax)
		pg.chkLockR.CheckState = CheckState.Checked
		pg.optGrTyp(2).Checked = True
		Assert.Equal(" 12", pg.txtXMax.Text)
		pg.optYEbars(1).Checked = True
		pg.cboPoint.SelectedIndex = 5
		pg.cboLineStyle.SelectedIndex = 1
		pg.cboFont.SelectedIndex = 2
		Answer(FileAs(Tmp & "pgtest.cfg"))
		pg.mnuFileSaveConfig.PerformClick()
		Dim c As Dictionary(Of String, String) = File.ReadAllLines(Tmp & "pgtest.cfg").ToDictionary(Function(l) l.Split("="c)(0), Function(l) l.Substring(l.IndexOf("="c) + 1).Trim())
		Assert.Equal(Tmp & "pgtest.dat", c("data"))
		Assert.Equal({"Decay", "t (s)", "rate", "12", "3", "0", "17", "2", "3"}, {c("title"), c("xlabel"), c("ylabel"), c("xmax"), c("linlog"), c("yebar"), c("point"), c("line"), c("font")})
		Assert.Equal(" .5 " & Str(Yv(5, -0.3F, 1)) & "  0  0", File.ReadAllLines(Tmp & "pgtest.dat")(0))
		' In a folder whose name holds a dot, the data file goes beside the configuration.
		Dim d As String = Tmp & "pg.run" & Path.DirectorySeparatorChar
		Directory.CreateDirectory(d)
		Answer(FileAs(d & "lab.cfg"))
		pg.mnuFileSaveConfig.PerformClick()
		Assert.Equal(d & "lab.dat", File.ReadAllLines(d & "lab.cfg").Single(Function(l) l.StartsWith("data=")).Substring(5))
		Assert.Equal(" .5 " & Str(Yv(5, -0.3F, 1)) & "  0  0", File.ReadAllLines(d & "lab.dat")(0))
	End Sub

	<Fact> Public Sub PostScriptFileHoldsTitlePointsAndCurve()
		Dim pg As frmPGPlot = OpenPGPlot()
		Dim ps As String = Tmp & "pgtest.ps", t As Date = Date.Now
		If File.Exists(ps) Then File.Delete(ps)
		Answer(FileAs(ps))
		pg.cmdPSFile.PerformClick()
		Dim s As String = WaitFile(ps, t)
		Assert.StartsWith("%!PS-Adobe-3.0", s)
		Assert.Contains("(graph title) dup stringwidth", s)
		' the 20 points went to the plot data file, the fit curve after them
		Assert.Equal("curve", File.ReadAllLines(Tmp & "pgtemp.dat")(20))
	End Sub

	<Fact> Public Sub PrintPostScriptSendsThePageToThePrinter()
		Dim pg As frmPGPlot = OpenPGPlot()
		Dim before As Integer = If(Directory.Exists(winspool.PrinterFolder), Directory.GetFiles(winspool.PrinterFolder, "*.prn").Length, 0)
		Answer()
		WhenShown(Of frmPrintPS)(Sub(f)
			f.cboPr.SelectedIndex = 0
			f.cmdOK.PerformClick()
		End Sub)
		pg.cmdPSPrint.PerformClick()
		Dim prn As String = Directory.GetFiles(winspool.PrinterFolder, "NonlinPrinter-*.prn").OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
		Assert.Equal(before + 1, Directory.GetFiles(winspool.PrinterFolder, "*.prn").Length)
		Assert.Equal(File.ReadAllText(Tmp & "pgtemp.ps"), File.ReadAllText(prn))
		Assert.StartsWith("Nonlin has sent your graph to the printer NonlinPrinter", Texts.Single())
		' Without the graph's file the user is told so, and nothing is printed or said to be.
		File.Delete(Tmp & "pgtemp.ps")
		Answer()
		Raise(Forms.frmPrintPS, "cmdOK_Click", Forms.frmPrintPS.cmdOK, EventArgs.Empty)
		Assert.StartsWith("The graph's PostScript file " & Tmp & "pgtemp.ps could not be read.", Texts.Single())
		Assert.Equal(before + 1, Directory.GetFiles(winspool.PrinterFolder, "*.prn").Length)
	End Sub

	' Ghostscript and GSView stand-ins go where FindGS looks: \gstools on a fixed drive.
	Private Shared Sub InstallGS()
		Dim gs As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gswin32c.exe")
		Directory.CreateDirectory("/gstools/gs9.00/bin") : Directory.CreateDirectory("/gstools/gsview")
		File.Copy(gs, "/gstools/gs9.00/bin/gswin32c.exe", True)
		File.Copy(gs, "/gstools/gsview/gsview32.exe", True)
	End Sub

	' With one Ghostscript version folder, then with a second beside it (\gstools\gs9.00, \gstools\gs9.50).
	<Fact> Public Sub PrintViaGhostScriptPrintsThePage()
		InstallGS()
		Dim pg As frmPGPlot = OpenPGPlot()
		Try
			For Each second As Boolean In {False, True}
				If second Then
					Directory.CreateDirectory("/gstools/gs9.50/bin")
					File.Copy("/gstools/gs9.00/bin/gswin32c.exe", "/gstools/gs9.50/bin/gswin32c.exe", True)
				End If
				Dim t As Date = Date.Now
				Answer()
				pg.cmdGS.PerformClick()
				Dim f As String = Nothing
				For i As Integer = 1 To 100
					Pump()
					f = Directory.GetFiles(winspool.PrinterFolder, "gswin32c-*.ps").FirstOrDefault(Function(x) File.GetLastWriteTime(x) >= t)
					If f IsNot Nothing Then Exit For
				Next
				Assert.Empty(Texts)
				Assert.Equal(File.ReadAllText(Tmp & "pgtemp.ps"), WaitFile(f))
			Next
		Finally
			If Directory.Exists("/gstools/gs9.50") Then Directory.Delete("/gstools/gs9.50", True)
		End Try
	End Sub

	<Fact> Public Sub PrintViaGSViewOpensTheViewer()
		InstallGS()
		Dim pg As frmPGPlot = OpenPGPlot()
		pg.mnuGSView.PerformClick()
		Assert.Equal("Print Graph (&GSView)", pg.cmdGS.Text)
		pg.cmdGS.PerformClick()
		Threading.Thread.Sleep(1000)
		Assert.True(EndStarted("gsview32.exe", Tmp & "pgtemp.ps") >= 1)
	End Sub

	<Fact> Public Sub SecondDataSetIsPlottedWithTheNewDataAndCleared()
		Dim pg As frmPGPlot = OpenPGPlot()
		Answer()
		pg.C1DockingTab1.SelectedTab = pg.C1DockingTabPage4
		pg.cmdGetSecData.PerformClick()
		Assert.StartsWith("A secondary data set should now be in the program.", Texts.Single())
		Assert.False(pg.cmdGetSecData.Enabled)
		Assert.Equal(" .5 " & Str(Yv(5, -0.3F, 1)) & "  .1  0", File.ReadAllLines(Tmp & "pgtemp2.dat")(0))
		PutData(3, -0.1F)
		Dim ymax As String = pg.txtYMax.Text
		pg.Hide() : pg.Show() : Activated(pg)
		PumpUntil(Function() pg.txtYMax.Text <> ymax)
		pg.cmdScreenPlot.PerformClick()
		Assert.Equal(Tmp & "pgtemp2.dat", Cfg()("data2"))
		Assert.Equal("1", Cfg()("secfit"))
		Assert.StartsWith(" .5 " & Str(Yv(3, -0.1F, 1)), File.ReadAllLines(Tmp & "pgtemp.dat")(0))
		pg.C1DockingTab1.SelectedTab = pg.C1DockingTabPage4
		pg.cmdClearSecData.PerformClick()
		Assert.True(pg.cmdGetSecData.Enabled)
		pg.cmdScreenPlot.PerformClick()
		Assert.False(Cfg().ContainsKey("data2"))
		Threading.Thread.Sleep(1500)
		Assert.True(EndStarted("pgplot.exe", "wv") >= 2)
	End Sub
End Class
