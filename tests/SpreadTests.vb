' The spreadsheet screen's jobs (frmSpread) done as a user does them: workbooks made with another
' tool (NPOI) opened, saved and saved as, editing, rows, columns, sheets, formats and printing.
Imports NPOI.SS.UserModel

Public Class SpreadTests
	Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "nonlin-spread-tests")

	' A book with X, Y and a SUM formula, written as .xlsx by NPOI.
	Private Shared Function MadeBook(ByVal name As String) As String
		Directory.CreateDirectory(Dir)
		Dim wb As IWorkbook = New NPOI.XSSF.UserModel.XSSFWorkbook()
		Dim sh As ISheet = wb.CreateSheet("Data")
		sh.CreateRow(0).CreateCell(0).SetCellValue("X")
		For i As Integer = 1 To 3
			Dim r As IRow = sh.CreateRow(i)
			r.CreateCell(0).SetCellValue(i)
			r.CreateCell(1).SetCellValue(i * 2.5)
		Next
		sh.GetRow(1).CreateCell(2).SetCellFormula("SUM(B2:B4)")
		Using fs As New FileStream(Path.Combine(Dir, name), FileMode.Create)
			wb.Write(fs)
		End Using
		Return Path.Combine(Dir, name)
	End Function

	Private Shared Function Sheet() As frmSpread
		StartProgram()
		Forms.frmHome.cmdSpread.PerformClick()
		Pump()
		Return Forms.frmSpread
	End Function

	Private Shared Function Cells(ByVal s As frmSpread) As SpreadsheetGear.IRange
		Return s.grdSpread.ActiveWorksheet.Cells
	End Function

	Private Shared Sub OpenBook(ByVal s As frmSpread, ByVal fname As String)
		Answer(FileAs(fname))
		s.mnuFileOpen.PerformClick()
		Pump()
	End Sub

	' Whether the grid is still redrawn when a job releases its lock: Clear empties the active
	' cell, and the formula bar, which follows the grid's redraws, shows it empty.
	Private Shared Function Redraws(ByVal s As frmSpread) As Boolean
		s.grdSpread.Focus()
		Cells(s)("A1").Activate()
		Cells(s)("A1").Value = "shown"
		s.grdSpread.Refresh()
		Pump()
		s.mnuEditClear.PerformClick()
		Pump()
		Return s.FormulaBar1.Controls.OfType(Of TextBox)().Single().Text = ""
	End Function

	' Keys typed into the grid, routed as Windows Forms does: the focused control's pre-processing
	' (dialog keys, mnemonics) first, then its window procedure (a character; vbCr is Enter).
	Friend Shared Sub Typed(ByVal s As frmSpread, ByVal keys As String)
		s.grdSpread.Focus()
		For Each ch As Char In keys
			Dim c As Control = s.ActiveControl, m As Message = Message.Create(c.Handle, If(ch = vbCr, &H100, &H102), New IntPtr(AscW(ch)), IntPtr.Zero)
			If c.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then Raise(c, "WndProc", m)
		Next
	End Sub

	<Fact> Public Sub TypingGoesIntoTheCellNotTheMenus()
		Dim s As frmSpread = Sheet()
		Typed(s, "single" & vbCr)
		Assert.Equal("single", Cells(s)("A1").Value)
		Assert.Equal(1, s.grdSpread.ActiveWorkbook.Worksheets.Count)
		Assert.DoesNotContain(s.MainMenu1.Items.OfType(Of ToolStripMenuItem)(), Function(m) m.DropDown.Visible)
	End Sub

	' A file that is not a workbook: the bad-file message, then an empty workbook the grid redraws
	' and Format works on.
	<Fact> Public Sub OpenBadFileLeavesAnEmptyWorkbook()
		Dim s As frmSpread = Sheet()
		Directory.CreateDirectory(Dir)
		File.WriteAllText(Path.Combine(Dir, "bad.xlsx"), "not a workbook")
		OpenBook(s, Path.Combine(Dir, "bad.xlsx"))
		Assert.Contains("incompatible file format", Texts(1))
		Assert.Equal(5, s.grdSpread.ActiveWorkbook.Worksheets.Count)
		Assert.True(Redraws(s))
		s.mnuFormatNumber.PerformClick()
		Application.OpenForms.OfType(Of SpreadsheetGear.Windows.Forms.RangeExplorer)().Single().Close()
	End Sub

	' Save As to .xls with the .xlsx type chosen renames the file (MySave's extension rule); Save
	' then writes back in place.
	<Fact> Public Sub SaveAsFollowsTheFileTypeAndSaveWritesInPlace()
		Dim s As frmSpread = Sheet()
		OpenBook(s, MadeBook("sa.xlsx"))
		File.Delete(Path.Combine(Dir, "out.xlsx"))
		Answer(FileAs(Path.Combine(Dir, "out.xls")), MsgBoxResult.Ok)
		s.mnuFileSaveAs.PerformClick()
		Pump()
		Assert.Contains("changed to .xlsx", Texts(1))
		Assert.Contains("out.xlsx", s.Text)
		Cells(s)("D1").Value = 42.0
		s.mnuFileSave.PerformClick()
		Assert.False(s.grdSpread.ActiveWorkbook.IsModified)
		Using fs As New FileStream(Path.Combine(Dir, "out.xlsx"), FileMode.Open)
			Assert.Equal(42.0, New NPOI.XSSF.UserModel.XSSFWorkbook(fs).GetSheetAt(0).GetRow(0).GetCell(3).NumericCellValue)
		End Using
	End Sub

	' Save writes back in place; when it cannot (the file's folder is gone) the user is told and
	' the grid goes on redrawing.
	<Fact> Public Sub FailedSaveIsReportedAndTheGridRedraws()
		Dim s As frmSpread = Sheet()
		Directory.CreateDirectory(Path.Combine(Dir, "gone"))
		File.Copy(MadeBook("fs.xlsx"), Path.Combine(Dir, "gone", "fs.xlsx"), True)
		OpenBook(s, Path.Combine(Dir, "gone", "fs.xlsx"))
		Directory.Delete(Path.Combine(Dir, "gone"), True)
		Cells(s)("D1").Value = 42.0
		Answer(MsgBoxResult.Ok)
		s.mnuFileSave.PerformClick()
		Assert.Contains("Error Number", Texts(0))
		Assert.True(Redraws(s))
	End Sub

	' Save as text: the name picked in the save dialog is taken; Cancel keeps the name.
	<Fact> Public Sub SaveAsTextTakesThePickedNameOrCancel()
		Dim s As frmSpread = Sheet()
		Directory.CreateDirectory(Dir)
		Answer(DialogResult.Cancel)
		Raise(s, "mnuFileSaveAsText_Click")
		Assert.DoesNotContain("Error", Texts(0))
		Activated(s)
		Assert.Contains("[Untitled]", s.Text)
		Answer(FileAs(Path.Combine(Dir, "table.txt")))
		Raise(s, "mnuFileSaveAsText_Click")
		Activated(s)
		Assert.Contains("table.txt", s.Text)
	End Sub

	' New asks before erasing a changed book; Cancel keeps it.
	<Fact> Public Sub NewAsksBeforeErasingChanges()
		Dim s As frmSpread = Sheet()
		Cells(s)("A1").Value = "kept"
		Answer(MsgBoxResult.Cancel)
		s.mnuFileNew.PerformClick()
		Assert.Contains("entire workbook", Texts(0))
		Assert.Equal("kept", Cells(s)("A1").Value)
		Answer(MsgBoxResult.Ok)
		s.mnuFileNew.PerformClick()
		Assert.Null(Cells(s)("A1").Value)
		Assert.Equal(5, s.grdSpread.ActiveWorkbook.Worksheets.Count)
		Assert.Contains("Untitled", s.Text)
	End Sub

	<Fact> Public Sub CutCopyPasteValuesAndClear()
		Dim s As frmSpread = Sheet()
		Cells(s)("A1").Value = 1.5
		Cells(s)("B1").Formula = "=A1*2"
		Cells(s)("A1:B1").Select()
		s.mnuEditCopy.PerformClick()
		Cells(s)("A3").Activate()
		s.mnuEditPaste.PerformClick()
		Assert.Equal("=A1*2", Cells(s)("B3").Formula)
		Cells(s)("A5").Activate()
		s.mnuEditPasteVal.PerformClick()
		Assert.Equal(3.0, CDbl(Cells(s)("B5").Formula))
		Cells(s)("A3:B3").Select()
		s.mnuEditCut.PerformClick()
		Assert.Null(Cells(s)("A3").Value)
		Cells(s)("A5:B5").Select()
		s.mnuEditClear.PerformClick()
		Assert.Null(Cells(s)("B5").Value)
		Assert.Equal(1.5, CDbl(Cells(s)("A1").Value))
	End Sub

	' Rows and columns: a multi-area selection is refused; confirmed deletes shift the cells.
	<Fact> Public Sub DeleteAndInsertRowsAndColumns()
		Dim s As frmSpread = Sheet()
		For r As Integer = 0 To 4
			Cells(s)(r, 0).Value = r + 1.0
			Cells(s)(r, 1).Value = (r + 1.0) * 10
		Next
		Cells(s)("A1,A3").Select()
		Answer(MsgBoxResult.Ok)
		s.mnuEditDelRow.PerformClick()
		Assert.Contains("only one range", Texts(0))
		Cells(s)("A2:A3").Select()
		Answer(MsgBoxResult.Ok)
		s.mnuEditDelRow.PerformClick()
		Assert.Contains("Rows  2 to  3 will be deleted", Texts(0))
		Assert.Equal(4.0, CDbl(Cells(s)("A2").Value))
		Cells(s)("A1").Select()
		Answer(MsgBoxResult.Ok)
		s.mnuEditDelCol.PerformClick()
		Assert.Contains("Column A will be deleted", Texts(0))
		Assert.Equal(10.0, CDbl(Cells(s)("A1").Value))
		s.mnuInsertRow.PerformClick()
		s.mnuInsertColumn.PerformClick()
		Assert.Equal(10.0, CDbl(Cells(s)("B2").Value))
	End Sub

	<Fact> Public Sub InsertRenameAndDeleteSheets()
		Dim s As frmSpread = Sheet()
		Dim book As SpreadsheetGear.IWorkbook = s.grdSpread.ActiveWorkbook
		Dim n As Integer = book.Worksheets.Count
		s.mnuSheetInsert.PerformClick()
		Assert.Equal(n + 1, book.Worksheets.Count)
		Answer("Results")
		s.mnuSheetRename.PerformClick()
		Assert.Equal("Results", book.ActiveWorksheet.Name)
		Answer(MsgBoxResult.Cancel)
		s.mnuSheetDelete.PerformClick()
		Assert.Equal(n + 1, book.Worksheets.Count)
		Answer(MsgBoxResult.Ok)
		s.mnuSheetDelete.PerformClick()
		Assert.Equal(n, book.Worksheets.Count)
		Assert.DoesNotContain(book.Worksheets, Function(w) w.Name = "Results")
	End Sub

	' The last sheet cannot go: the user is told, the sheet stays and the grid goes on redrawing.
	<Fact> Public Sub DeletingTheOnlySheetIsReported()
		Dim s As frmSpread = Sheet()
		Answer(MsgBoxResult.Ok, MsgBoxResult.Ok)
		s.mnuSheetDelete.PerformClick()
		Assert.Contains("at least one", Texts(1))
		Assert.Equal(1, s.grdSpread.ActiveWorkbook.Worksheets.Count)
		Assert.True(Redraws(s))
	End Sub

	' Alignment pictures, column width, row height (a wrong entry asked again), autofit, and the
	' font window.
	<Fact> Public Sub FormatAlignmentWidthHeightAndFont()
		Dim s As frmSpread = Sheet()
		Cells(s)("A1").Value = "a rather long text"
		Cells(s)("A1:B2").Select()
		Raise(s, "imgRight_Click", s, EventArgs.Empty)
		Assert.Equal(SpreadsheetGear.HAlign.Right, Cells(s)("B2").HorizontalAlignment)
		Raise(s, "imgCenter_Click", s, EventArgs.Empty)
		Assert.Equal(SpreadsheetGear.HAlign.Center, Cells(s)("A1").HorizontalAlignment)
		Raise(s, "imgLeft_Click", s, EventArgs.Empty)
		Assert.Equal(SpreadsheetGear.HAlign.Left, Cells(s)("A1").HorizontalAlignment)
		Answer(MsgBoxResult.Ok, "300", MsgBoxResult.Ok, "20")
		s.mnuFormatColWidth.PerformClick()
		Assert.Contains(Texts, Function(t) t.Contains("between 0 and 255"))
		Assert.Equal(20.0, Cells(s)("B1").ColumnWidth)
		Answer("abc", MsgBoxResult.Ok, "30")
		s.mnuFormatRowHeight.PerformClick()
		Assert.Contains("not a number", Texts(1))
		Assert.Equal(30.0, Cells(s)("A2").RowHeight)
		Cells(s)("A1").Select()
		s.mnuFormatColsAuto.PerformClick()
		Assert.True(Cells(s)("A1").ColumnWidth > 15)
		s.mnuFormatFont.PerformClick()
		Dim ex As Form = Application.OpenForms.OfType(Of SpreadsheetGear.Windows.Forms.RangeExplorer)().Single()
		ex.Close()
	End Sub

	<Fact> Public Sub PrintAreaPreviewAndPrint()
		Dim s As frmSpread = Sheet()
		Cells(s)("A1").Value = "printed"
		Cells(s)("B2").Value = 2.0
		Cells(s)("A1:B2").Select()
		s.mnuFilePrintArea.PerformClick()
		Assert.Equal("$A$1:$B$2", s.grdSpread.ActiveWorksheet.PageSetup.PrintArea)
		Answer(MsgBoxResult.Cancel)
		s.mnuFilePrintPreview.PerformClick()
		Assert.Contains("Print Preview", Texts(0))
		Dim before As Integer = If(Directory.Exists(SpreadsheetGear.Windows.Forms.WorkbookView.PrinterFolder), Directory.GetFiles(SpreadsheetGear.Windows.Forms.WorkbookView.PrinterFolder).Length, 0)
		Answer(MsgBoxResult.Ok)
		s.mnuFilePrint.PerformClick()
		Dim job As String = Directory.GetFiles(SpreadsheetGear.Windows.Forms.WorkbookView.PrinterFolder, "sheet-*").OrderBy(Function(f) f).Last()
		Assert.Contains("printed" & vbTab, File.ReadAllText(job))
	End Sub

	' Find, Replace, GoTo and Sort point to the Workbook Designer and open it on Yes.
	<Fact> Public Sub FindOpensTheWorkbookDesigner()
		Dim s As frmSpread = Sheet()
		Answer(MsgBoxResult.Yes)
		s.mnuEditFind.PerformClick()
		Assert.Contains("Workbook Designer", Texts(0))
		Dim d As Form = Application.OpenForms.OfType(Of SpreadsheetGear.Windows.Forms.WorkbookDesigner)().Single()
		d.Close()
	End Sub
End Class
