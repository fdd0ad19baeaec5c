' The data screen's jobs (frmData, and Home's Save Data and quit prompt) done as a user does them:
' points from 2-, 3- and 4-column files and the keyboard, editing by double-click, deleting rows,
' switching X and Y, clearing and saving, each with a mistake the program checks for.
Public Class DataTests
	Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "nonlin-data-tests")

	Private Shared Function DataFile(ByVal name As String, ByVal text As String) As String
		Directory.CreateDirectory(Dir)
		File.WriteAllText(Path.Combine(Dir, name), text.Replace("|", vbLf))
		Return Path.Combine(Dir, name)
	End Function

	' The program started, the Y error mode set (mode 1 with imode 3: errors per point; 1/2: one
	' constant error; 0: none), with modeX an XY fit with that X error mode (3: per point; Home's
	' Error Type menu is Linfit's, Nonlin hides it), and Home's Data button pressed.
	Private Shared Function DataScreen(Optional ByVal mode As Short = 0, Optional ByVal imode As Short = 0, Optional ByVal modeX As Short = 0) As frmData
		StartProgram()
		STOREDAT.store_mode(mode, imode, 0.5!, 0, True)
		ModeSet = True
		If modeX > 0 Then
			Forms.frmHome.mnuXYFit.PerformClick()
			STOREDAT.store_modeX(modeX, 0.05!, 0, True)
			ModeXSet = True
		End If
		Forms.frmHome.cmdEnterData.PerformClick()
		Pump()
		Return Forms.frmData
	End Function

	Private Shared ReadOnly FromFile As New Action(Of Form)(Sub(f)
		DirectCast(f, frmDataEntryOptions).optDataFrFile.Checked = True
		DirectCast(f, frmDataEntryOptions).cmdOK.PerformClick()
	End Sub)
	Private Shared ReadOnly FromKeyboard As New Action(Of Form)(Sub(f)
		DirectCast(f, frmDataEntryOptions).optDataFrKeyboard.Checked = True
		DirectCast(f, frmDataEntryOptions).cmdOK.PerformClick()
	End Sub)

	' Enter Data, "from disk file", the file chosen; more answers follow for the boxes after.
	Private Shared Sub EnterFile(ByVal d As frmData, ByVal fname As String, ByVal ParamArray more() As Object)
		Answer(New Object() {FromFile, FileAs(fname)}.Concat(more).ToArray())
		d.cmdEnterData.PerformClick()
		Pump()
	End Sub

	Private Shared Function Stored(ByRef X() As Single, ByRef Y() As Single, ByRef S() As Single) As Short
		Dim n, KM As Short
		STOREDAT.store_npts(n, 1)
		STOREDAT.store_KM(KM, 1)
		STOREDAT.store_xysig(X, Y, S, KM, 1)
		Return n
	End Function

	Private Shared Function Cell(ByVal d As frmData, ByVal r As Integer, ByVal c As Integer) As String
		Return d.grdData.ActiveWorksheet.Cells(r, c).Text
	End Function

	' Layouts OpenFile reads: X Y (a header line is skipped), X Y Yerr, and X Xerr Y Yerr after
	' the four-column notice; the file's Y errors are used in per-point mode.
	<Fact> Public Sub EnterDataFromFilesOfTwoThreeAndFourColumns()
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen(1, 3)
		EnterFile(d, DataFile("two.dat", "X Y|1 2.1|2 3.9|3 6.2|4 7.8"))
		Assert.Equal(4, Stored(X, Y, S))
		Assert.Equal(7.8!, Y(4))
		Assert.Equal("1.00", Cell(d, 0, 0).Trim())
		Assert.Equal(-1S, CurrentDataSaved)

		d = DataScreen(1, 3)
		EnterFile(d, DataFile("three.dat", "1,2.1,0.2|2,3.9,0.3|3,6.2,0.4"))
		Assert.Equal(3, Stored(X, Y, S))
		Assert.Equal(0.3!, S(2))
		Assert.Equal(0.4, CDbl(d.grdData.ActiveWorksheet.Cells(2, 2).Value), 3)

		d = DataScreen(1, 3)
		EnterFile(d, DataFile("four.dat", "1" & vbTab & "0.1" & vbTab & "5" & vbTab & "0.2|2 0.1 7 0.3|3 0.1 9 0.4"), MsgBoxResult.Ok)
		Assert.Contains("four columns", Texts(2))
		Assert.Equal(3, Stored(X, Y, S))
		Assert.Equal(7.0!, Y(2))
		Assert.Equal(0.3!, S(2))
	End Sub

	' Points i, 2i (i = 1 to 4000) after a header padded so that the first block TextFile reads
	' (32768 bytes) ends three bytes into a line.
	Private Shared Function LongFile(ByVal name As String, ByVal eol As String) As String
		Dim body As String = String.Concat(Enumerable.Range(1, 4000).Select(Function(i) i & " " & 2 * i & eol))
		Dim text As String = "X Y" & eol & body
		Dim pad As Integer = 32765 - (text.LastIndexOf(vbLf, 32764) + 1)
		Directory.CreateDirectory(Dir)
		File.WriteAllText(Path.Combine(Dir, name), "X " & Space(pad) & "Y" & eol & body)
		Return Path.Combine(Dir, name)
	End Function

	' A line that crosses the block boundary of a file over 32 KB is read whole.
	<Theory>
	<InlineData(vbCrLf)>
	<InlineData(vbLf)>
	Public Sub FileLargerThanOneBlockLoadsEveryPoint(ByVal eol As String)
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen()
		EnterFile(d, LongFile("long.dat", eol))
		Assert.Equal(4000, Stored(X, Y, S))
		Assert.Equal(Enumerable.Range(1, 4000).Select(Function(i) CSng(2 * i)).ToArray(), Y.Skip(1).Take(4000).ToArray())
	End Sub

	' A last line that is no point (a note, or a single number) ends the data and adds nothing.
	<Theory>
	<InlineData("1 2|2 4|3 6|end of run")>
	<InlineData("1 2|2 4|3 6|7")>
	Public Sub UnreadableLastLineAddsNoPoint(ByVal text As String)
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen()
		EnterFile(d, DataFile("last.dat", text))
		Assert.Equal(3, Stored(X, Y, S))
		Assert.Equal("", Cell(d, 3, 0))
	End Sub

	<Fact> Public Sub FileWithBadLineIsRefusedWithTheProgramsMessage()
		Dim d As frmData = DataScreen()
		EnterFile(d, DataFile("bad.dat", "1 2|2 x3|3 4|4 5"), MsgBoxResult.Ok)
		Assert.Contains("Error in reading data file", Texts(2))
		Assert.Equal(0S, DataInProgram)
	End Sub

	' Points are typed until "*"; fewer than 3 are refused.
	<Fact> Public Sub EnterDataFromKeyboardNeedsThreePoints()
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen()
		Answer(FromKeyboard, "1,2", "2,4.1", "*", MsgBoxResult.Ok, "3,5.9", "*")
		d.cmdEnterData.PerformClick()
		Pump()
		Assert.Contains("at least 3 data points", Texts(4))
		Assert.Equal(3, Stored(X, Y, S))
		Assert.Equal(5.9!, Y(3))
		Assert.Equal("3.00", Cell(d, 2, 0).Trim())
		Assert.Equal(-1S, DataInProgram)
		Assert.Equal(0S, CurrentDataSaved)
	End Sub

	<Fact> Public Sub AddPointAppendsToTheData()
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen()
		EnterFile(d, DataFile("add.dat", "1 2|2 4|3 6"))
		Answer("x,y", MsgBoxResult.Ok, "4,8", "*")
		d.cmdAddPoint.PerformClick()
		Pump()
		Assert.Contains("Data Entry Error", Texts(1))
		Assert.Equal(4, Stored(X, Y, S))
		Assert.Equal(8.0!, Y(4))
		Assert.Equal("8.00", Cell(d, 3, 1).Trim())
	End Sub

	' A double-click edits the cell's point (typing in the cell is cancelled); errors derived
	' from the error mode cannot be edited.
	<Fact> Public Sub DoubleClickEditsAPointButNotDerivedErrors()
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen(1, 3)
		EnterFile(d, DataFile("edit.dat", "1 2 0.1|2 4 0.1|3 6 0.1"))
		d.grdData.ActiveWorksheet.Cells(1, 1).Activate()
		Answer("4.5")
		Raise(d.grdData, "OnDoubleClick", EventArgs.Empty)
		Stored(X, Y, S)
		Assert.Equal(4.5!, Y(2))
		Assert.Equal("4.50", Cell(d, 1, 1).Trim())
		Assert.Equal(0S, CurrentDataSaved)

		d = DataScreen(1, 2)
		EnterFile(d, DataFile("edit2.dat", "1 2|2 4|3 6"))
		d.grdData.ActiveWorksheet.Cells(0, 2).Activate()
		Answer(MsgBoxResult.Ok)
		Raise(d.grdData, "OnDoubleClick", EventArgs.Empty)
		Assert.Contains("can't be edited in current error mode", Texts(0))
		Assert.Equal(0.5, CDbl(d.grdData.ActiveWorksheet.Cells(0, 2).Value), 3)
	End Sub

	' Whole point rows selected and Delete pressed: confirmed, the points go; rows past the data
	' are refused.
	<Fact> Public Sub DeleteKeyRemovesSelectedPointRows()
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen()
		EnterFile(d, DataFile("del.dat", "1 2|2 4|3 6|4 8|5 10"))
		d.grdData.ActiveWorksheet.Cells("A2:C3").Select()
		Answer()
		Raise(d.grdData, "OnKeyDown", New KeyEventArgs(Keys.Delete))
		Assert.Contains(Texts, Function(t) t.Contains("Data points  2 to  3 will be deleted"))
		Assert.Equal(3, Stored(X, Y, S))
		Assert.Equal(New Single() {1, 4, 5}, X.Skip(1).Take(3).ToArray())
		Assert.Equal("4.00", Cell(d, 1, 0).Trim())

		d.grdData.ActiveWorksheet.Cells("A3:C5").Select()
		Answer()
		Raise(d.grdData, "OnKeyDown", New KeyEventArgs(Keys.Delete))
		Assert.Contains(Texts, Function(t) t.Contains("empty row is selected"))
		Assert.Equal(3, Stored(X, Y, S))

		' Every point deleted: new data can be entered again.
		d.grdData.ActiveWorksheet.Cells("A1:C3").Select()
		Answer()
		Raise(d.grdData, "OnKeyDown", New KeyEventArgs(Keys.Delete))
		Assert.Equal(0, Stored(X, Y, S))
		Assert.True(d.cmdEnterData.Enabled)
		EnterFile(d, DataFile("new.dat", "7 8|9 10"))
		Assert.Equal(2, Stored(X, Y, S))
	End Sub

	' With X errors (XY fit, per-point X errors from a four-column file) deleted rows take their X
	' errors with them.
	<Fact> Public Sub DeleteRowsTakesTheirXErrors()
		Dim d As frmData = DataScreen(1, 3, 3)
		EnterFile(d, DataFile("delx.dat", "1 0.1 2 0.2|2 0.2 4 0.2|3 0.3 6 0.2|4 0.4 8 0.2|5 0.5 10 0.2"), MsgBoxResult.Ok)
		d.grdData.ActiveWorksheet.Cells("A2:D2").Select()
		Answer()
		Raise(d.grdData, "OnKeyDown", New KeyEventArgs(Keys.Delete))
		d.grdData.ActiveWorksheet.Cells("A2:D3").Select()
		Answer()
		Raise(d.grdData, "OnKeyDown", New KeyEventArgs(Keys.Delete))
		Dim n, KM As Short, SX(), SXfile() As Single
		STOREDAT.store_npts(n, 1)
		STOREDAT.store_KM(KM, 1)
		STOREDAT.store_sigX(SX, KM, 1)
		STOREDAT.store_sigfileX(SXfile, KM, 1)
		Assert.Equal(2S, n)
		Assert.Equal(New Single() {0.1, 0.5}, SX.Skip(1).Take(2).ToArray())
		Assert.Equal(New Single() {0.1, 0.5}, SXfile.Skip(1).Take(2).ToArray())
		Assert.Equal("5.00", Cell(d, 1, 0).Trim())
		Assert.Equal(0.5, CDbl(d.grdData.ActiveWorksheet.Cells(1, 1).Value), 3)
	End Sub

	' An X error mode set, then a Y fit chosen: points added past the first hundred (the arrays
	' grow from 100 to 200) are taken.
	<Theory>
	<InlineData(99, 2)>
	<InlineData(100, 1)>
	Public Sub AddPointPastAHundredWithAnXErrorModeSet(ByVal Loaded As Integer, ByVal Added As Integer)
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen(1, 2, 1)
		Forms.frmHome.mnuYFit.PerformClick()
		EnterFile(d, DataFile("hundred.dat", String.Join("|", Enumerable.Range(1, Loaded).Select(Function(i) i & " " & 2 * i))))
		Answer(Enumerable.Range(Loaded + 1, Added).Select(Function(i) CObj(i & "," & 2 * i)).Concat({"*"}).ToArray())
		d.cmdAddPoint.PerformClick()
		Pump()
		Assert.Equal(101, Stored(X, Y, S))
		Assert.Equal(202.0!, Y(101))
	End Sub

	<Fact> Public Sub SwitchAndClearData()
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen()
		EnterFile(d, DataFile("sw.dat", "1 2|2 4|3 6"))
		d.cmdSwitchXY.PerformClick()
		Stored(X, Y, S)
		Assert.Equal(2.0!, X(1))
		Assert.Equal(1.0!, Y(1))
		Assert.Equal("2.00", Cell(d, 0, 0).Trim())
		Assert.Equal(0S, CurrentDataSaved)

		d.cmdClearData.PerformClick()
		Assert.Equal(0S, DataInProgram)
		Assert.Equal("", Cell(d, 0, 0))
		Assert.True(d.cmdEnterData.Enabled)
	End Sub

	' Save Data writes OpenFile's layout (here X Y Yerr for per-point errors); the file loads back.
	<Fact> Public Sub SaveDataAndLoadItBack()
		Dim X(), Y(), S() As Single
		Dim d As frmData = DataScreen(1, 3)
		EnterFile(d, DataFile("s.dat", "1 2 0.1|2 4 0.2|3 6 0.3"))
		d.cmdSwitchXY.PerformClick()
		Dim saved As String = Path.Combine(Dir, "saved.dat")
		File.Delete(saved)
		Answer(FileAs(saved))
		d.cmdSaveData.PerformClick()
		Pump()
		Assert.Equal(New String() {"2" & vbTab & "1" & vbTab & ".1", "4" & vbTab & "2" & vbTab & ".2", "6" & vbTab & "3" & vbTab & ".3"}, File.ReadAllLines(saved))
		Assert.Equal(-1S, CurrentDataSaved)
		Assert.Equal("Data in program saved", Forms.frmHome.lblSaveData.Text)

		d = DataScreen(1, 3)
		EnterFile(d, saved)
		Assert.Equal(3, Stored(X, Y, S))
		Assert.Equal(6.0!, X(3))
		Assert.Equal(0.3!, S(3))
	End Sub

	' Home's Save Data saves; with unsaved data, quitting asks first and Cancel keeps Home open.
	<Fact> Public Sub HomeSavesAndAsksBeforeQuittingWithUnsavedData()
		Dim d As frmData = DataScreen()
		EnterFile(d, DataFile("h.dat", "1 2|2 4|3 6"))
		d.cmdSwitchXY.PerformClick()
		d.cmdContinue.PerformClick()
		Pump()
		Dim home As frmHome = Forms.frmHome
		Assert.Equal("Data in program NOT saved", home.lblSaveData.Text)
		File.Delete(Path.Combine(Dir, "home.dat"))
		Answer(FileAs(Path.Combine(Dir, "home.dat")))
		home.cmdSaveData.PerformClick()
		Pump()
		Assert.Equal("2" & vbTab & "1", File.ReadAllLines(Path.Combine(Dir, "home.dat"))(0))
		Assert.Equal("Data in program saved", home.lblSaveData.Text)
		Assert.Contains("home.dat", home.Text)

		home.cmdEnterData.PerformClick()
		Activated(d)
		Assert.Equal("Nonlin -- Data Screen [" & Path.Combine(Dir, "home.dat") & "] ", d.Text)
		d.cmdSwitchXY.PerformClick()
		d.cmdContinue.PerformClick()
		Pump()
		Answer(MsgBoxResult.Cancel)
		home.Close()
		Pump()
		Assert.Contains("Save changes in Data file", Texts(0))
		Assert.True(home.Visible)
	End Sub

	<Fact> Public Sub WindowMenuMovesBetweenScreens()
		Dim d As frmData = DataScreen()
		d.mnuWindowHome.PerformClick()
		Pump()
		Assert.True(Forms.frmHome.Visible)
		Assert.False(d.Visible)
		Forms.frmHome.cmdEnterData.PerformClick()
		Pump()
		d.mnuWindowSpreadsheet.PerformClick()
		Pump()
		Assert.True(Forms.frmSpread.Visible)
		Assert.False(d.Visible)
	End Sub
End Class
