' Issue 9: the spreadsheet's Data menu moves data between the sheet and the program: Select Data,
' Move Selection to Data Screen (frmSpreadOpt assigns the columns), Get Data from Data Screen,
' Get Fit results from Fit Screen and Parse Text to Columns.
Public Class SpreadDataTests
	' The spreadsheet screen from Home, with titles in row 1 and X = 1, 2, ..., the given Ys and
	' Y errors of 0.5 in columns A, B and C below them.
	Private Shared Function OnSheet(ByVal ParamArray Y() As Object) As frmSpread
		StartProgram()
		Forms.frmHome.cmdSpread.PerformClick()
		Pump()
		' Cells(row, col) counts from 0, so for OnSheet(3.1, 4.9) row index 1 is sheet row 2: A2 =
		' 1, B2 = 3.1, C2 = 0.5, then A3 = 2, B3 = 4.9.
		Dim c = Forms.frmSpread.grdSpread.ActiveWorksheet.Cells
		c("A1").Value = "X"
		c("B1").Value = "Y"
		c("C1").Value = "Yerr"
		For i As Integer = 1 To Y.Length
			c(i, 0).Value = i
			c(i, 1).Value = Y(i - 1)
			c(i, 2).Value = 0.5
		Next
		Return Forms.frmSpread
	End Function

	' Data/Move Selection to Data Screen, keeping the options dialog's choices (X, Y, Y error); Yes
	' to setting the error mode.
	Private Shared Function MoveSelection(ByVal f As frmSpread) As List(Of String)
		' The Yes answer and the timer for frmSpreadOpt are set up before the click, because both
		' dialogs are modal; ToList keeps a copy of the messages shown.
		Answer(MsgBoxResult.Yes)
		WhenShown(Of frmSpreadOpt)(Sub(o) o.cmdOK.PerformClick())
		f.mnuDataMove.PerformClick()
		Return Texts.ToList()
	End Function

	<Fact>
	Public Sub SelectAsksForRowsAndSelectsThemInEachColumn()
		Dim f As frmSpread = OnSheet(3.1, 4.9, 7.2, 8.8)
		f.grdSpread.ActiveWorksheet.Cells("A:A,B:B,C:C").Select()
		' The lone row number 2 is refused with the entry error; 5, 2 is then accepted, and the
		' selection runs from row 2 to row 5 in each chosen column.
		Answer("2", MsgBoxResult.Ok, "5, 2")
		f.mnuDataSelect.PerformClick()
		Assert.Single(Texts, "Data Entry Error, please try again.")
		Assert.Equal("$A$2:$A$5,$B$2:$B$5,$C$2:$C$5", f.grdSpread.RangeSelection.Address)
	End Sub

	<Fact>
	Public Sub MoveSendsXYAndErrorsToDataScreenAndHome()
		Dim f As frmSpread = OnSheet(3.1, 4.9, 7.2, 8.8)
		f.grdSpread.ActiveWorksheet.Cells("A2:C5").Select()
		Dim m As List(Of String) = MoveSelection(f)
		' The first message asks about the unset error mode and is answered Yes; the second
		' confirms the transfer.
		Assert.Equal(2, m.Count)
		Assert.StartsWith("The Y Error Mode is currently not set.", m(0))
		Assert.Equal("Data in selected columns have been transferred to the Data screen.", m(1))
		Dim n As Short, km As Short, X() As Single, Y() As Single, S() As Single
		' Flag 1 reads back what the Move stored.
		STOREDAT.store_npts(n, 1)
		STOREDAT.store_KM(km, 1)
		STOREDAT.store_xysig(X, Y, S, km, 1)
		Assert.Equal(4S, n)
		' Stored arrays start at index 1, so slot 0 is skipped before the 4 Xs, Ys and errors are
		' compared.
		Assert.Equal(New Single() {1, 2, 3, 4, 3.1, 4.9, 7.2, 8.8, 0.5, 0.5, 0.5, 0.5}, X.Skip(1).Take(4).Concat(Y.Skip(1).Take(4)).Concat(S.Skip(1).Take(4)).ToArray())
		f.mnuWindowData.PerformClick()
		Pump()
		' Row index 3, column 1 on the data grid holds the fourth Y, 8.8, shown with two decimals.
		Assert.Equal(" 8.80", Forms.frmData.grdData.ActiveWorksheet.Cells(3, 1).Text)
		Forms.frmData.cmdContinue.PerformClick()
		Activated(Forms.frmHome)
		Assert.Equal(" 4 data points", Forms.frmHome.lblDataInProgram.Text)
	End Sub

	<Fact>
	Public Sub MoveRefusesATextCellNamingIt()
		Dim f As frmSpread = OnSheet(3.1, "n/a", 7.2)
		f.grdSpread.ActiveWorksheet.Cells("A2:C4").Select()
		Dim m As List(Of String) = MoveSelection(f)
		' The text cell is Y(1), which OnSheet placed in row 3, so it is named B3, and no data
		' reaches the program.
		Assert.StartsWith("Spreadsheet cell B3 does not contain a number or a formula that returns a number.", m.Last())
		Assert.False(CBool(LSLIN.DataInProgram))
	End Sub

	<Fact>
	Public Sub GetDataWritesTheProgramsDataAtTheActiveCell()
		Dim f As frmSpread = OnSheet(3.1, 4.9, 7.2)
		Dim c = f.grdSpread.ActiveWorksheet.Cells
		c("A2:C4").Select()
		MoveSelection(f)
		c("E3").Activate()
		Answer()
		f.mnuDataGetData.PerformClick()
		Assert.StartsWith("Data will be placed in spreadsheet starting at the current active cell, E3", Texts.Single())
		' Titles go into E3:G3 with the Y title in bold, and points follow from row 4: E4 = 1, F4
		' = 3.1 and E6 = 3, F6 = 7.2; Y values come back as Single, so they are compared as
		' Single.
		Assert.Equal(New Object() {"X", "Y", "Yerr", 1.0, 3.1F, 0.5, 3.0, 7.2F, 0.5}, New Object() {c("E3").Value, c("F3").Value, c("G3").Value, c("E4").Value, CSng(c("F4").Value), c("G4").Value, c("E6").Value, CSng(c("F6").Value), c("G6").Value})
		Assert.True(c("F3").Font.Bold)
	End Sub

	<Fact>
	Public Sub FitResultsGoOnANewSheet()
		Dim f As frmSpread = OnSheet(3.1, 4.9, 7.2, 8.8, 11.1, 13.0)
		f.grdSpread.ActiveWorksheet.Cells("A2:C7").Select()
		MoveSelection(f)
		f.mnuWindowHome.PerformClick()
		Pump()
		' The function screen is modal, so its answer is set first: the first function with both
		' starting values 1.
		WhenShown(Of frmFitFn)(Sub(fn)
			fn.optFitFunc(0).Checked = True
			fn.txtPrm(0).Text = "1"
			fn.txtPrm(1).Text = "1"
			fn.cmdContinue.PerformClick()
		End Sub)
		Forms.frmHome.cmdFctn.PerformClick()
		Activated(Forms.frmHome)
		Forms.frmHome.cmdFit.PerformClick()
		Activated(Forms.frmFit)
		Answer()
		Forms.frmFit.mnuGo.PerformClick()
		Assert.Empty(Texts)
		Forms.frmFit.mnuWindowSpread.PerformClick()
		Activated(f)
		f.mnuDataFit.PerformClick()
		Dim ws = f.grdSpread.ActiveWorkbook.Worksheets
		' The results go on a second sheet, which is ws(1) since the index counts from 0; for X =
		' 1 to 6 the Ys lie close to 1 + 2X, so A ≈ 1 and B ≈ 2 to one decimal place.
		Assert.Equal(2, ws.Count)
		Dim c = ws(1).Cells
		Assert.Equal(New Object() {"A = ", "+-", "B = ", "Reduced Chi-squared = "}, New Object() {c("B3").Value, c("D3").Value, c("B4").Value, c("B6").Value})
		Assert.Equal(1.0, CDbl(c("C3").Value), 1)
		Assert.Equal(2.0, CDbl(c("C4").Value), 1)
	End Sub

	<Fact>
	Public Sub TypedCommaTextStaysTextAndParsesIntoThreeColumns()
		Dim f As frmSpread = OnSheet()
		Dim c = f.grdSpread.ActiveWorksheet.Cells
		c("E1").Select()
		' Typed text ending in Enter stays the text 4,5,6 and is not read as a number; the column
		' count comes with a leading space, as in "into  3 columns".
		SpreadTests.Typed(f, "4,5,6" & vbCr)
		c("E1").Select()
		Answer(MsgBoxResult.Ok)
		f.mnuDataParse.PerformClick()
		Assert.StartsWith("Data will be parsed into  3 columns", Texts(0))
		Assert.Equal(New Object() {"4", "5", "6"}, New Object() {c("E1").Value, c("F1").Value, c("G1").Value})
	End Sub

	<Fact>
	Public Sub ParseSplitsXCommaYTextIntoTwoColumns()
		Dim f As frmSpread = OnSheet()
		Dim c = f.grdSpread.ActiveWorksheet.Cells
		c("E1").Value = "1.5,3.2"
		c("E2").Value = "2.5, 5.1"
		c("E1:E2").Select()
		Answer()
		f.mnuDataParse.PerformClick()
		Assert.StartsWith("Data will be parsed into  2 columns", Texts.Single())
		' The space after the comma is dropped, and G1 stays empty because the widest cell splits
		' into 2 columns.
		Assert.Equal(New Object() {"1.5", "3.2", Nothing, "2.5", "5.1"}, New Object() {c("E1").Value, c("F1").Value, c("G1").Value, c("E2").Value, c("F2").Value})
	End Sub
End Class
