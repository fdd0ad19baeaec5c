' Fit screen jobs (issue 7): data, error mode and function are stored as their screens store them,
' Home's Fit button opens frmFit, and its menus fit, page, save and print the report.
Imports System.Text.RegularExpressions
Imports AxVSPrinter8Lib

''' <summary>
''' Each test starts the program again through Setup, so the report, its options and ADV never carry
''' over from an earlier test.
''' </summary>
Public Class ReportTests
	''' <summary>
	''' Always the program's default frmFit instance, so every call after StartProgram reaches the
	''' very form that Home's Fit button shows.
	''' </summary>
	Private Shared Function Fit() As frmFit
		Return Forms.frmFit
	End Function
	''' <summary>
	''' Text of one report page held by the vsPrn control, with pages counted from 1.
	''' </summary>
	Shared Function Page(ByVal p As Integer) As String
		Return Fit().vsPrn.PageText(p)
	End Function

	' Points y = 2 + 3x with a small wobble at x = 0.5, 1.0, ...; error mode 1/2 is one constant Y error.
	Shared Sub Setup(ByVal n As Short, Optional ByVal Mode As Short = 1, Optional ByVal IMode As Short = 2, Optional ByVal JF As Short = 1, Optional ByVal NTot As Short = 2)
		' The data arrays have n + 1 slots because points are stored from index 1 and slot 0 is
		' unused; AAU and IA have fixed slots 0 to 10, so NTot must stay at 10 or below.
		Dim X(n), Y(n), S(n), AAU(10), YErr As Single, IA(10) As Short, i As Short
		StartProgram()
		Answer()
		YErr = 0.1!
		For i = 1 To n
			' Worked example for i = 10: X = 5 and Y = 2 + 15 + 0.1·sin(17) ≈ 17 − 0.096 = 16.90,
			' the row GoShowsFullReport looks for; S is the constant YErr only in mode 1 and 1
			' otherwise.
			X(i) = i * 0.5! : Y(i) = 2 + 3 * X(i) + 0.1! * CSng(Math.Sin(i * 1.7)) : S(i) = If(Mode = 1, YErr, 1)
		Next
		' The last argument 0 stores the value; the spreadsheet tests pass 1 to read the stored
		' values back.
		store_KM(n, 0) : store_npts(n, 0) : store_xysig(X, Y, S, n, 0)
		' Mode 0 leads to the report fitted without error estimates, and IMode 3, with
		' UserYerrInProgram False, makes Home refuse the fit.
		store_mode(Mode, IMode, YErr, 0, True)
		' Each of the NTot parameters gets IA = 1 and a starting value of 1.
		For i = 1 To NTot
			IA(i) = 1 : AAU(i) = 1
		Next
		' JF 1 is the straight line Y = A + BX with 2 parameters; JF 6 needs NTot 3.
		store_FitFunc(JF, NTot, 0, IA, 0) : store_AAUser(AAU, 0)
		' These flags stand in for Home's record of the data, error mode and function screens; ADV
		' False keeps the probability line out of the report by default.
		DataInProgram = True : ModeSet = True : FitFuncInProgram = True : UserYerrInProgram = False : ADV = False
		Forms.frmHome.cmdFit.PerformClick()
		' Activated is raised by hand so that the fit screen's activation handling runs before any
		' menu is clicked.
		Activated(Fit())
	End Sub

	Private Function Jobs() As String()
		' The folder is created first so that GetFiles does not throw before any report has been
		' printed, which lets a test count jobs before printing.
		Directory.CreateDirectory(AxVSPrinter.PrinterFolder)
		Return Directory.GetFiles(AxVSPrinter.PrinterFolder, "report-*.txt")
	End Function

	<Fact> Public Sub GoShowsFullReport()
		Setup(10)
		Fit().mnuGo.PerformClick()
		Dim t As String = Page(1)
		' Ten points fit on one page, so the table and the analysis share page 1 and Next Page
		' stays disabled.
		Assert.Equal(1, Fit().vsPrn.PageCount)
		Assert.Contains("an analysis of the experiment Pendulum conducted by Ada Tester", t.Replace(vbCrLf, " "))
		Assert.Contains("Linear: Y = A + BX can fit the data with a reduced chi-square of", t.Replace(vbCrLf, " "))
		Assert.Contains("X errors are not enabled.", t)
		Assert.Matches("X\s+Y\s+in Y\s+Y\s+Yexp - Ycalc", t)
		' This is the row for point 10, X = 5 and Y = 16.90 as worked in Setup, with its constant
		' error of 0.1.
		Assert.Matches("10\s+5\.000E\+00\s+1\.690E\+01\s+±\s+1\.00E-01\s+1\.6\d\dE\+01\s+-?\d\.\d\dE-0\d", t)
		Assert.Matches("A =\s+2\.0\d+\s+±\s+0\.0\d+\s+1\.00", t)
		Assert.Matches("B =\s+2\.9\d+\s+±\s+0\.0\d+\s+1\.00", t)
		Assert.Matches("Reduced chi-square =\s+0\.\d\d", t)
		Assert.Matches("Number of Iterations =\s+\d+\s+flamda =", t)
		' The probability line appears only with ADV set.
		Assert.DoesNotContain("Probability of exceeding", t)
		Assert.Empty(Texts)
		Assert.True(Fit().mnuSaveRpt.Enabled And Fit().mnuSaveRtf.Enabled)
		Assert.False(Fit().mnuNextPage.Enabled)
	End Sub

	<Fact> Public Sub F5FitsWithoutErrorsAsVariance()
		Setup(10, Mode:=0)
		' F5 is raised through OnKeyDown and starts the same fit as Go; in mode 0 every S is 1, so
		' the report gives a variance in place of a reduced chi-square.
		Raise(Fit(), "OnKeyDown", New KeyEventArgs(Keys.F5))
		Dim t As String = Page(1).Replace(vbCrLf, " ")
		Assert.Contains("This fit was done without using error estimates", t)
		Assert.Contains("No Error entered; constant Y error scaled to reduced chi-squared = 1", t)
		Assert.Matches("Variance =\s+\d", t)
		Assert.DoesNotContain("Reduced chi-square =", t)
	End Sub

	<Fact> Public Sub OptionsChooseSummaryOrFullReport()
		Setup(10)
		Fit().mnuOptShowSum.PerformClick()
		Fit().mnuGo.PerformClick()
		Assert.DoesNotContain("Yexp - Ycalc", Page(1))
		Assert.Contains("ANALYSIS OF DATA FROM EXPERIMENT Pendulum", Page(1))
		Fit().mnuOptShowFull.PerformClick()
		Fit().mnuGo.PerformClick()
		Assert.True(Fit().mnuOptShowFull.Checked And Not Fit().mnuOptShowSum.Checked)
		Assert.Contains("Yexp - Ycalc", Page(1))
	End Sub

	<Fact> Public Sub LongReportPagesNextPreviousAndReport()
		' Thirty points push the table onto page 1 and the analysis onto page 2.
		Setup(30)
		Fit().mnuGo.PerformClick()
		Dim v As AxVSPrinter = Fit().vsPrn
		Assert.Equal(2, v.PageCount)
		Assert.Contains("Yexp - Ycalc", Page(1))
		Assert.DoesNotContain("ANALYSIS OF DATA", Page(1))
		Assert.Contains("ANALYSIS OF DATA", Page(2))
		Assert.True(Fit().mnuNextPage.Enabled)
		Assert.Equal(1, v.PreviewPage)
		Fit().mnuNextPage.PerformClick()
		Assert.Equal(2, v.PreviewPage)
		' Next Page on the last page stays on page 2, and Report Page jumps to the analysis page.
		Fit().mnuNextPage.PerformClick()
		Assert.Equal(2, v.PreviewPage)
		Fit().mnuPrevPage.PerformClick()
		Assert.Equal(1, v.PreviewPage)
		Fit().mnuReportPage.PerformClick()
		Assert.Equal(2, v.PreviewPage)
	End Sub

	<Fact> Public Sub ShiftRightClickTogglesAdvancedProbabilityLine()
		Setup(10)
		' b is the mouse button and sh the shift state; only the right button (2) with shift (1)
		' toggles ADV, as the first two clicks show.
		Dim click As Action(Of Short, Short) = Sub(b, sh) Raise(Fit(), "vsPrn_MouseDownEvent", Fit().vsPrn, New _IVSPrinterEvents_MouseDownEvent(b, sh, 0, 0))
		click(2, 0)
		click(1, 1)
		Assert.False(ADV)
		click(2, 1)
		Assert.True(ADV And Fit().mnuWindowPGPlot.Available)
		Fit().mnuGo.PerformClick()
		Assert.Matches("Probability of exceeding chi-square =\s+0\.\d\d", Page(1))
		click(2, 1)
		Fit().mnuGo.PerformClick()
		Assert.False(ADV)
		Assert.DoesNotContain("Probability of exceeding", Page(1))
	End Sub

	<Fact> Public Sub SaveReportAsPdfAndRtf()
		Dim dir As String = Path.Combine(Path.GetTempPath(), "nonlin-report-test")
		If Directory.Exists(dir) Then Directory.Delete(dir, True)
		Directory.CreateDirectory(dir)
		Setup(30)
		Fit().mnuGo.PerformClick()
		' A's value is taken from page 2 so the PDF and RTF can be checked against the same
		' number.
		Dim a As String = Regex.Match(Page(2), "A =\s+(\S+)\s+±\s+(\S+)").Groups(1).Value
		Answer(FileAs(Path.Combine(dir, "fit.txt")))
		' The name typed ends in .txt, yet the report is written as fit.pdf and no .rpt file is
		' left.
		Fit().mnuSaveRpt.PerformClick()
		Assert.True(File.Exists(Path.Combine(dir, "fit.pdf")))
		Assert.False(File.Exists(Path.Combine(dir, "fit.rpt")))
		Using pdf As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(Path.Combine(dir, "fit.pdf"))
			Assert.Equal(2, pdf.NumberOfPages)
			Assert.Contains("Yexp - Ycalc", String.Join(" ", pdf.GetPage(1).GetWords().Select(Function(w) w.Text)))
			Dim t As String = String.Join(" ", pdf.GetPage(2).GetWords().Select(Function(w) w.Text))
			Assert.Contains("A = " & a, t)
			Assert.Contains("Reduced chi-square", t)
		End Using
		Answer(FileAs(Path.Combine(dir, "fit.rtf")))
		Fit().mnuSaveRtf.PerformClick()
		Dim rtf As String = File.ReadAllText(Path.Combine(dir, "fit.rtf"))
		Assert.StartsWith("{\rtf1", rtf)
		Assert.Contains("Courier New", rtf)
		Assert.Contains("A = \cell", rtf)
		Assert.Contains(a & "\cell", rtf)
		Assert.Contains("\page", rtf)
		' After saving, ExportFile is empty again, and the two saves together raise exactly one
		' message.
		Assert.Equal("", Fit().vsPrn.ExportFile)
		Assert.Single(Texts)
	End Sub

	' The folder's dot is not the extension's: the PDF goes into the folder, named after the file.
	<Fact> Public Sub SaveReportIntoFolderWithDot()
		Dim dir As String = Path.Combine(Path.GetTempPath(), "nonlin.report-test")
		If Directory.Exists(dir) Then Directory.Delete(dir, True)
		Directory.CreateDirectory(dir)
		Setup(10)
		Fit().mnuGo.PerformClick()
		Answer(FileAs(Path.Combine(dir, "fit.txt")))
		Fit().mnuSaveRpt.PerformClick()
		Assert.Equal({"fit.pdf"}, Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).ToArray())
	End Sub

	<Fact> Public Sub PrintChosenPagesAndCopiesThenSummaryPage()
		Setup(30)
		Fit().mnuGo.PerformClick()
		Dim before As Integer = Jobs().Length
		' The print dialog is modal, so its answer is queued before the menu click: pages 2 to 2
		' and 2 copies give two job files, each holding only the analysis page.
		Answer(New Action(Of Form)(Sub(d As Form)
					Dim p As frmPrintSet = CType(d, frmPrintSet)
					Activated(p)
					p.txtFrom.Text = "2" : Leave(p.txtFrom)
					p.txtTo.Text = "2" : Leave(p.txtTo)
					p.txtNumCopies.Text = "2" : Leave(p.txtNumCopies)
					p.cmdOK.PerformClick()
				End Sub))
		Fit().mnuFile.PerformClick()
		Fit().mnuPrFit.PerformClick()
		Dim j() As String = Jobs().OrderBy(Function(f) f).ToArray()
		Assert.Equal(before + 2, j.Length)
		For Each f As String In j.Skip(before)
			Assert.Contains("ANALYSIS OF DATA FROM EXPERIMENT Pendulum", File.ReadAllText(f))
			Assert.DoesNotContain("Yexp - Ycalc", File.ReadAllText(f))
		Next
		' Accepting the dialog's settings as they stand for the summary page prints page 2 once,
		' and the job's text equals Page(2) exactly.
		Answer(New Action(Of Form)(Sub(d As Form) CType(d, frmPrintSet).cmdOK.PerformClick()))
		Assert.True(Fit().mnuFileSumPage.Enabled)
		Fit().mnuFileSumPage.PerformClick()
		j = Jobs().OrderBy(Function(f) f).ToArray()
		Assert.Equal(before + 3, j.Length)
		Assert.Equal(Page(2), File.ReadAllText(j.Last()))
	End Sub

	' Page 2 is refused as the start of a range ending at page 1, and 15 copies as more than the
	' scroll bar's 10; Printer Setup then brings the dialog back with what was kept. No box on leaving
	' the copies box.
	<Fact> Public Sub PrintDialogKeepsPagesInOrderAndCopiesInRange()
		Setup(30)
		Fit().mnuGo.PerformClick()
		Dim before As Integer = Jobs().Length
		Dim shown As String = ""
		Answer(New Action(Of Form)(Sub(d As Form)
					Dim p As frmPrintSet = CType(d, frmPrintSet)
					Activated(p)
					p.txtTo.Text = "1" : Leave(p.txtTo)
					p.txtFrom.Text = "2" : Leave(p.txtFrom)
					p.txtNumCopies.Text = "15" : Leave(p.txtNumCopies)
					p.cmdPrintSetUp.PerformClick()
					WhenShown(Of frmPrintSet)(Sub(f)
						shown = f.txtNumCopies.Text
						f.cmdOK.PerformClick()
					End Sub)
				End Sub))
		Fit().mnuPrFit.PerformClick()
		Assert.DoesNotContain("here in txtNumCopies Leave event", Texts)
		' The reshown dialog holds 1 copy, and the single job holds only page 1's table.
		Assert.Equal("1", shown)
		Dim j() As String = Jobs().OrderBy(Function(f) f).ToArray()
		Assert.Equal(before + 1, j.Length)
		Assert.Contains("Yexp - Ycalc", File.ReadAllText(j.Last()))
		Assert.DoesNotContain("ANALYSIS OF DATA", File.ReadAllText(j.Last()))
	End Sub

	<Fact> Public Sub IterationLimitIsReported()
		' Y = A exp(BX) + C on straight-line data: the best fit runs A and C off to infinity and B to zero.
		Setup(10, JF:=6, NTot:=3)
		Fit().mnuGo.PerformClick()
		' The fit stops at 100 iterations, reports that, and still fills the report.
		Assert.Contains(Texts, Function(m) m.StartsWith("Iteration Limit of 100 iterations has been reached"))
		Assert.Matches("Number of Iterations =\s+100\s", Page(1))
	End Sub

	<Fact> Public Sub FitRefusedWithoutPerPointErrors()
		Setup(10, IMode:=3)
		' Home refuses the fit, so frmFit never shows and Home stays visible.
		Assert.Contains(Texts, Function(m) m.StartsWith("The Y error mode is set for separate Y errors for each data point, but those errors have not yet been entered."))
		Assert.False(Fit().Visible)
		Assert.True(Forms.frmHome.Visible)
	End Sub
End Class
