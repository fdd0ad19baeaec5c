' Handles the menu commands of a form built around a SpreadsheetGear workbook view, grdSpread,
' turning each click into an edit, format, file, sheet or window action. Most handlers read or
' change the workbook only between grdSpread.GetLock and grdSpread.ReleaseLock, and several also
' release the lock in their error handler. The data-selection command is the largest: it gathers
' one to four columns from a selection that may have several areas, asks for a row range, and
' reselects just those rows in those columns. Find, replace, go-to and sort send the user to a
' WorkbookDesigner through FindReplaceGoTo and ShowWorkbookDesigner, while format and page-setup
' commands open SpreadsheetGear explorer windows. Window commands hide this form and show another
' one.
Partial Friend Class frmSpread
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Every rejection shows a message and jumps to EDeselect, which leaves the user's selection as
	''' it was. Only a run that passes every check reaches NewSelection.Select.
	''' </summary>
	Public Sub mnuDataSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataSelect.Click
		Dim CellSelection As SpreadsheetGear.IRange
		Dim NoAreas As Integer
		Dim Areas As Short
		Dim N, ErrorFlag As Short
		Dim Area, NumCols, Row, OutLimit As Short
		Dim DataCol As Integer
		Dim Msg, Cancel, Title As String
		Dim NoRows, SelCols As Integer
		Dim StartDataRow, EndDataRow As Integer
		Dim StartCol, EndCol, Temp As Integer
		Dim FirstRow, LastRow As Integer
		Dim SelectionRange1 As SpreadsheetGear.IRange
		Dim NewSelection As SpreadsheetGear.IRange
		Dim CellRange1 As SpreadsheetGear.IRange
		Dim CellRange2 As SpreadsheetGear.IRange
		Dim CellRange3 As SpreadsheetGear.IRange
		Dim CellRange4 As SpreadsheetGear.IRange
		Dim ResultString, DefaultString As String
		Dim ColNum(4), LetNum(4), DCol(4) As Integer
		Dim LetterNumber2 As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(50) ' workdata param name and R

		' OutLimit is the largest number of data columns allowed: four when X errors are enabled
		' (XYErr), otherwise three.
		If XYErr = True Then
			OutLimit = 4
		Else
			OutLimit = 3
		End If

		' find row and col of selected cells in sheet

		grdSpread.GetLock()
		CellSelection = grdSpread.RangeSelection
		NoAreas = CellSelection.AreaCount
		' IRange rows and columns are zero-based, so adding 1 gives the row numbers shown in the
		' sheet. These first-area values feed only the single-area check below.
		StartDataRow = CellSelection.Cells.Row + 1
		NoRows = CellSelection.Cells.RowCount
		EndDataRow = StartDataRow + NoRows - 1
		SelCols = CellSelection.Cells.ColumnCount
		grdSpread.ReleaseLock()


		Areas = CShort(NoAreas)

		Msg = "You must first select from one to three data columns " & vbCrLf
		Msg = Msg & "(or four data columns if X errors are enabled)." & vbCrLf & vbCrLf
		Msg = Msg & "To select the first column, click on the column letter " & vbCrLf
		Msg = Msg & "at the top of the column (A, B, C, ... ).  To select " & vbCrLf
		Msg = Msg & "additional columns, hold down the Control (Ctrl) key while " & vbCrLf
		Msg = Msg & "you click on the column letter."

		If Areas = 0 Then
			MsgBox(Msg)

			GoTo EDeselect
		ElseIf Areas = 1 Then
			' A single area must span at least four rows. A block of rows 2 to 4 gives EndDataRow
			' - StartDataRow = 2, which is below 3, so it is refused with the instruction message.
			' Clicking a column letter selects the whole column and passes this check.
			If (StartDataRow = EndDataRow And StartCol = EndCol) Or Math.Abs(EndDataRow - StartDataRow) < 3 Then
				MsgBox(Msg)
				GoTo EDeselect
			End If
		ElseIf Areas > OutLimit Then
			' Counting areas catches only too many separate regions. One wide area that holds too
			' many columns is caught later, in the column loop.
			Cancel = "Cannot select more than " & Str(OutLimit) & " regions--please try again."
			Msg = Msg & vbCrLf & vbCrLf & Cancel
			MsgBox(Msg)

			GoTo EDeselect
		End If


		' now examine selected areas and ensure that selected range meets criteria 
		' (no repeated cols, no overlapping cols, etc.)

		' extract column numbers from selection list

		NumCols = 0
		' Area is reused here as the next free slot in ColNum, which is filled from index 1; index
		' 0 is never used.
		Area = 1
		For N = 1 To Areas

			' GetArea is zero-based while N counts from 1, so Row holds N - 1.
			Row = N - 1

			grdSpread.GetLock()
			StartDataRow = CellSelection.GetArea(Row).Row + 1
			NoRows = CellSelection.GetArea(Row).RowCount
			EndDataRow = StartDataRow + NoRows - 1
			' StartCol and EndCol are 1-based column numbers, so column A is 1.
			StartCol = CellSelection.GetArea(Row).Column + 1
			SelCols = CellSelection.GetArea(Row).ColumnCount
			EndCol = StartCol + SelCols - 1
			grdSpread.ReleaseLock()


			' Every column of every area is appended, so one area that spans several columns
			' counts as several data columns. For example, with X errors off, areas A:B and D give
			' ColNum(1..3) = 1, 2, 4. Adding one more column trips the limit check.
			For DataCol = StartCol To EndCol
				If NumCols >= OutLimit Then

					Msg = "No more than " & Str(OutLimit) & " data columns may be selected "
					Msg = Msg & "in the current error mode.  Please check your selection"
					MsgBox(Msg)
					GoTo EDeselect
				Else
					ColNum(Area) = DataCol
					NumCols = NumCols + 1
					Area = Area + 1
				End If
			Next DataCol
		Next N


		' Each column is compared with every earlier one, so overlapping areas such as A:B and B
		' both yield column 2 and are refused.
		If NumCols > 1 Then
			For N = 2 To NumCols
				For Row = 1 To N - 1
				If ColNum(N) = ColNum(Row) Then
					Msg = "Cannot have more than one selection in the "
					Msg = Msg & "same column.  Please check your selection."
					MsgBox(Msg)

					GoTo EDeselect
				End If
				Next Row
			Next N
		End If

		' move on to ask user for range of desired data rows

		Msg = "Please enter the starting and ending data row," & vbCrLf
		Msg = Msg & "numbers, separated by a comma."
		Title = "Select data rows:"

		' DefaultString is the text prefilled in the box. After a bad entry it is set to that
		' entry so the user can correct it; otherwise it goes back to a single space.
		DefaultString = " "
		Do 
			ResultString = InputBox(Msg, Title, DefaultString)
			DefaultString = " "

			' InputBox returns an empty string on Cancel, which abandons the command.
			If ResultString = "" Then
				GoTo EDeselect
			Else
				ResultString = Trim(ResultString)
				' VSAwk1 is given space, comma and tab as separators along with the trimmed
				' answer. The answer is accepted only when NF reports exactly two fields, in the
				' form "2,9".
				VSAwk1.FS = " ," & vbTab
				VSAwk1.L = ResultString
				Area = VSAwk1.NF
				If Area <> 2 Then
					MsgBox("Data Entry Error, please try again.")

					DefaultString = ResultString
				Else
					For Row = 1 To Area
						LetterNumber2.Value = VSAwk1.F(Row)
						LetterNumber2.Value = Trim(LetterNumber2.Value)
						' trapint is given each field and sets N and ErrorFlag. A flag of 1 or a
						' row number below 1 sends the user back to the prompt through Continue
						' Do, with the bad answer prefilled.
						trapint(LetterNumber2.Value, N, ErrorFlag)
						If ErrorFlag = 1 Or N <= 0 Then
							MsgBox("Data Entry Error, please try again.")

							DefaultString = ResultString
							ErrorFlag = 0

							Continue Do
						Else
							If Row = 1 Then
								FirstRow = N
							ElseIf Row = 2 Then
								LastRow = N
							End If
						End If
					Next Row

					' Reached only when both fields passed, so FirstRow and LastRow are both set.
					Exit Do
				End If
			End If
		Loop 

		' Rows may be given in either order: "9,2" is swapped to FirstRow 2 and LastRow 9.
		If FirstRow > LastRow Then
			Temp = LastRow
			LastRow = FirstRow
			FirstRow = Temp
		End If


		' select cell range and leave as chosen by user

		grdSpread.GetLock()
		SelectionRange1 = grdSpread.ActiveWorksheet.Cells

		' Cells(row1, col1, row2, col2) takes zero-based indexes, which is why every index has 1
		' subtracted. With FirstRow 2, LastRow 9 and ColNum(1) = 1, case 1 builds rows 1 to 8 of
		' column 0, which is A2:A9. Any further columns are joined with Union, in ColNum order,
		' into one selection with several areas.
		Select Case NumCols

			Case 1

				CellRange1 = SelectionRange1.Cells(FirstRow - 1, ColNum(1) - 1, LastRow - 1, ColNum(1) - 1)
				NewSelection = CellRange1

			Case 2

				CellRange1 = SelectionRange1.Cells(FirstRow - 1, ColNum(1) - 1, LastRow - 1, ColNum(1) - 1)
				CellRange2 = SelectionRange1.Cells(FirstRow - 1, ColNum(2) - 1, LastRow - 1, ColNum(2) - 1)
				NewSelection = CellRange1.Union(CellRange2)

			Case 3

				CellRange1 = SelectionRange1.Cells(FirstRow - 1, ColNum(1) - 1, LastRow - 1, ColNum(1) - 1)
				CellRange2 = SelectionRange1.Cells(FirstRow - 1, ColNum(2) - 1, LastRow - 1, ColNum(2) - 1)
				CellRange3 = SelectionRange1.Cells(FirstRow - 1, ColNum(3) - 1, LastRow - 1, ColNum(3) - 1)
				NewSelection = CellRange1.[Union](CellRange2).Union(CellRange3)

			Case 4

				CellRange1 = SelectionRange1.Cells(FirstRow - 1, ColNum(1) - 1, LastRow - 1, ColNum(1) - 1)
				CellRange2 = SelectionRange1.Cells(FirstRow - 1, ColNum(2) - 1, LastRow - 1, ColNum(2) - 1)
				CellRange3 = SelectionRange1.Cells(FirstRow - 1, ColNum(3) - 1, LastRow - 1, ColNum(3) - 1)
				CellRange4 = SelectionRange1.Cells(FirstRow - 1, ColNum(4) - 1, LastRow - 1, ColNum(4) - 1)
				NewSelection = CellRange1.[Union](CellRange2).Union(CellRange3).Union(CellRange4)

			Case Else

				MsgBox("error: should not have more than four columns selected")

		End Select

		' Selecting the rebuilt range is the only effect of this handler; nothing is computed from
		' the data here.
		NewSelection.Select()
		grdSpread.ReleaseLock()

		Exit Sub

' Every rejected or cancelled path ends here without selecting anything.
EDeselect:

	End Sub

	''' <summary>
	''' Any answer other than No opens the Workbook Designer on this view's workbook set.
	''' </summary>
	Public Sub mnuDataSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataSort.Click
		Dim Msg As String = "Please use Workbook Designer to sort data." & vbCrLf & vbCrLf & "Do you want to start the Workbook Designer now?  Close it in the usual way. " & vbCrLf & vbCrLf & "Otherwise, use the right-click menu to start the Workbook Designer."
		Dim Answer As Microsoft.VisualBasic.MsgBoxResult = MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)

		If Answer = MsgBoxResult.No Then
			'  do nothing
		Else
			ShowWorkbookDesigner(grdSpread)
		End If
	End Sub

	Public Sub mnuEditClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditClear.Click
		' An error jumps to the ErrHandler label at the end, so the handler stops without showing
		' a message.
		On Error GoTo ErrHandler
		grdSpread.GetLock()
		grdSpread.RangeSelection.ClearContents()
		grdSpread.ReleaseLock()

ErrHandler:
	End Sub

	Public Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
		' Handle copy command
		On Error GoTo ErrHandler
		grdSpread.GetLock()
		grdSpread.Copy()
		grdSpread.ReleaseLock()

		Exit Sub
' Reached only on an error. The lock taken before Copy is released first, so the view is not left
' locked, and then the error number and description are shown.
ErrHandler:
		grdSpread.ReleaseLock()

		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub

	Public Sub mnuEditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCut.Click

		' Handle cut command
		On Error GoTo ErrHandler
		grdSpread.GetLock()
		grdSpread.Cut()
		grdSpread.ReleaseLock()

		Exit Sub
' Same error path as copy: release the lock, then report the error.
ErrHandler:
		grdSpread.ReleaseLock()
		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub

	''' <summary>
	''' Deletes the whole columns spanned by a single-area selection, after the user confirms a
	''' message that names them by letter.
	''' </summary>
	Public Sub mnuEditDelCol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelCol.Click
		Dim StartCol, Areas, Tens, Ones, Selected, EndCol As Integer
		Dim Msg, ColLetter1 As String
		Dim ColLetter2, Response1 As String
		Dim Response As Short

		' Handle Delete Column command
		On Error GoTo ErrHandler

		grdSpread.GetLock()

		Dim myRange As SpreadsheetGear.IRange = grdSpread.RangeSelection
		' Several separate blocks are refused, because only one start column and one end column
		' are taken below.
		Areas = myRange.AreaCount

		grdSpread.ReleaseLock()

		If Areas > 1 Then

			Msg = "You can select only one range for this command"
			MsgBox(Msg)
			Exit Sub

		End If

		grdSpread.GetLock()
		Dim myRangeCells As SpreadsheetGear.IRange = grdSpread.RangeSelection
		' Column and Row are zero-based, so column A is 0.
		StartCol = myRangeCells.Column
		Selected = myRangeCells.ColumnCount
		Dim Row As Integer = myRangeCells.Row
		grdSpread.ReleaseLock()


		EndCol = StartCol + Selected - 1

		Select Case StartCol

			Case Is = EndCol

				' Indexes 0 to 25 map straight to the letters A to Z through Chr(index + 65).
				If StartCol <= 25 Then
					Msg = "Column " & Chr(StartCol + 65) & " will be deleted"
					ColLetter1 = Chr(StartCol + 65)
					ColLetter2 = ColLetter1
				Else
					' For two-letter columns, Tens picks the first letter and Ones the second.
					' Index 27 gives Int(27/26) = 1, so Tens = 0 (A) and Ones = 27 - 26 = 1 (B),
					' naming AB. The same arithmetic names indexes up to 701 (ZZ).
					Tens = Int(StartCol / 26) - 1
					Ones = StartCol - (Int(StartCol / 26)) * 26
					Msg = Msg & Str(Tens) & "  " & Str(Ones)
					MsgBox(Msg)
					Msg = "Column " & Chr(Tens + 65) & Chr(Ones + 65) & " will be deleted"
					MsgBox(Msg)
					ColLetter1 = Chr(Tens + 65) & Chr(Ones + 65)
					ColLetter2 = ColLetter1
				End If

			Case Else

				If StartCol <= 25 Then
					ColLetter1 = Chr(StartCol + 65)
				Else
					Tens = Int(StartCol / 26) - 1
					Ones = StartCol - (Int(StartCol / 26)) * 26
					ColLetter1 = Chr(Tens + 65) & Chr(Ones + 65)
				End If
				If EndCol <= 25 Then
					ColLetter2 = Chr(EndCol + 65)
				Else
					Tens = Int(EndCol / 26) - 1
					Ones = EndCol - (Int(EndCol / 26)) * 26
					ColLetter2 = Chr(Tens + 65) & Chr(Ones + 65)
				End If
				Msg = "Columns " & ColLetter1 & " to " & ColLetter2 & " will be deleted"

		End Select

		Response1 = ColLetter1 & ":" & ColLetter2
		Response = MsgBox(Msg, MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Delete Column(s)")


		' A MsgBox result of 1 is OK. Cancel or closing the box leaves the sheet unchanged.
		If Response = 1 Then

			' yes, delete columns

			grdSpread.GetLock()

			Dim myRangeColumnsCells As SpreadsheetGear.IRange = grdSpread.ActiveWorksheet.Cells

			' Row only anchors the range. EntireColumn widens it so that every row of columns
			' StartCol to EndCol is removed, and the columns to the right shift left.
			If StartCol = EndCol Then
				myRangeColumnsCells.Item(Row, StartCol).EntireColumn.Delete()
			Else
				myRangeColumnsCells.Item(Row, StartCol, Row, EndCol).EntireColumn.Delete()
			End If
			grdSpread.ReleaseLock()

		End If
		Exit Sub
ErrHandler:
		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub

	Public Sub mnuEditDelRow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelRow.Click
		Dim StartRow, Areas, EndRow, DataCol, Selected As Integer
		Dim Msg As String
		Dim Response As Short

		' Handle Delete Row command
		On Error GoTo ErrHandler

		grdSpread.GetLock()

		Dim myRange As SpreadsheetGear.IRange = grdSpread.RangeSelection
		Areas = myRange.AreaCount

		grdSpread.ReleaseLock()

		If Areas > 1 Then
			Msg = "You can select only one range for this command"
			MsgBox(Msg)
			Exit Sub
		End If

		grdSpread.GetLock()
		Dim myRangeCells As SpreadsheetGear.IRange = grdSpread.RangeSelection
		StartRow = myRangeCells.Row
		Selected = myRangeCells.RowCount
		grdSpread.ReleaseLock()

		' EndRow is inclusive: three rows starting at index 4 end at index 6.
		EndRow = StartRow + Selected - 1

		Select Case StartRow

			Case Is = EndRow

				' Indexes are zero-based, so 1 is added to show the row numbers seen in the sheet.
				Msg = "Row " & Str(StartRow + 1) & " will be deleted"

			Case Else
				Msg = "Rows " & Str(StartRow + 1) & _
				" to " & Str(EndRow + 1) & " will be deleted"

		End Select

		Response = MsgBox(Msg, MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Delete Row(s)")

		If Response = 1 Then

			' yes, delete rows

			grdSpread.GetLock()

			Dim myRangeRowsCells As SpreadsheetGear.IRange = grdSpread.ActiveWorksheet.Cells

			If StartRow = EndRow Then
				' DataCol is never assigned and stays 0. That does no harm, because EntireRow
				' extends the range across every column.
				myRangeRowsCells.Item(StartRow, DataCol).EntireRow.Delete()
			Else
				myRangeRowsCells.Item(StartRow, DataCol, EndRow, DataCol).EntireRow.Delete()
			End If

			grdSpread.ReleaseLock()
		End If
		Exit Sub
ErrHandler:
		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub


	''' <summary>
	''' Find, Replace and GoTo all share this prompt, which points the user to the right-click menu
	''' or the Workbook Designer.
	''' </summary>
	Public Sub mnuEditFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditFind.Click

		FindReplaceGoTo()

	End Sub

	Public Sub mnuEditGoTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditGoTo.Click

		FindReplaceGoTo()

	End Sub

	Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
		' Handle Paste command

		On Error GoTo ErrHandler

		grdSpread.GetLock()
		grdSpread.Paste()
		grdSpread.ReleaseLock()

		Exit Sub
ErrHandler:
		grdSpread.ReleaseLock()
		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub

	Public Sub mnuEditPasteVal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPasteVal.Click

		' Handle Paste values command
		On Error GoTo ErrHandler

		grdSpread.GetLock()
		' PasteType.Values pastes the copied values without their formulas or formats. The True
		' and False arguments are skip-blanks and transpose.
		grdSpread.PasteSpecial(SpreadsheetGear.PasteType.Values, SpreadsheetGear.PasteOperation.None, True, False)
		grdSpread.ReleaseLock()

		Exit Sub
ErrHandler:
		grdSpread.ReleaseLock()
		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub

	Public Sub mnuEditReplace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditReplace.Click

		FindReplaceGoTo()

	End Sub

	Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click

		Close()

	End Sub

	Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click

		MyNew()
	End Sub

	Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click

		MyOpen()

	End Sub

	Public Sub mnuFilePageSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePageSetup.Click
		' The explorer is created on the whole workbook set and shown owned by grdSpread; page
		' settings are reached through its per-sheet tab, as the message says.
		Dim Msg As String = "Please use the PageSetup tab for each sheet" & vbCrLf & "to format the sheet for printing (headers, footers, and so on)."
		Dim WorkbookExplorer1 As SpreadsheetGear.Windows.Forms.WorkbookExplorer

		MsgBox(Msg)

		grdSpread.GetLock()

		Dim myWorkbookSet As SpreadsheetGear.IWorkbookSet = grdSpread.ActiveWorkbookSet

		WorkbookExplorer1 = New SpreadsheetGear.Windows.Forms.WorkbookExplorer(myWorkbookSet)
		WorkbookExplorer1.Show(grdSpread)
		grdSpread.ReleaseLock()
	End Sub

	Public Sub mnuFilePrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePrint.Click
		grdSpread.Print(True)
	End Sub

	Public Sub mnuFilePrintArea_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePrintArea.Click
		Dim RangePrint As String
		grdSpread.GetLock()

		Dim myRangeCells As SpreadsheetGear.IRange = grdSpread.RangeSelection
		' The address of the current selection becomes the print area of the active worksheet,
		' replacing any earlier print area.
		RangePrint = myRangeCells.Address

		grdSpread.ActiveWorksheetWindowInfo.Worksheet.PageSetup.PrintArea = RangePrint

		grdSpread.ReleaseLock()
	End Sub

	Public Sub mnuFilePrintPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePrintPreview.Click
		grdSpread.PrintPreview()
	End Sub

	Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
		MySave()
	End Sub

	Public Sub mnuFileSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveAs.Click
		' MySaveAs is True only while MySave runs and is reset to False afterwards, so a later
		' plain Save sees it as False.
		MySaveAs = True
		MySave()
		MySaveAs = False
	End Sub

	Private Sub mnuFileSaveAsText_Click()

		MySaveText()
	End Sub

	Public Sub mnuFormatAlignment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatAlignment.Click
		Dim RangeExplorer1 As SpreadsheetGear.Windows.Forms.RangeExplorer

		grdSpread.GetLock()
		Dim myIWorkbookSet1 As SpreadsheetGear.IWorkbookSet = grdSpread.ActiveWorkbookSet
		' This flag limits the RangeExplorer to its alignment settings. The font and number
		' handlers below differ only in the flag they pass.
		Dim myRangeExplorerCategoryFlags As SpreadsheetGear.Windows.Forms.RangeExplorerCategoryFlags = SpreadsheetGear.Windows.Forms.RangeExplorerCategoryFlags.Alignment
		RangeExplorer1 = New SpreadsheetGear.Windows.Forms.RangeExplorer(myIWorkbookSet1, myRangeExplorerCategoryFlags)
		RangeExplorer1.Show(grdSpread)
		grdSpread.ReleaseLock()
	End Sub

	Public Sub mnuFormatColumns_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatColumns.Click

	End Sub

	Public Sub mnuFormatFont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatFont.Click
		Dim RangeExplorer1 As SpreadsheetGear.Windows.Forms.RangeExplorer

		grdSpread.GetLock()

		Dim myIWorkbookSet As SpreadsheetGear.IWorkbookSet = grdSpread.ActiveWorkbookSet
		Dim myRangeExplorerCategoryFlags As SpreadsheetGear.Windows.Forms.RangeExplorerCategoryFlags = SpreadsheetGear.Windows.Forms.RangeExplorerCategoryFlags.Font
		RangeExplorer1 = New SpreadsheetGear.Windows.Forms.RangeExplorer(myIWorkbookSet, myRangeExplorerCategoryFlags)
		RangeExplorer1.Show(grdSpread)
		grdSpread.ReleaseLock()
	End Sub

	Public Sub mnuFormatNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatNumber.Click
		Dim RangeExplorer1 As SpreadsheetGear.Windows.Forms.RangeExplorer

		grdSpread.GetLock()

		Dim myIWorkbookSet As SpreadsheetGear.IWorkbookSet = grdSpread.ActiveWorkbookSet
		Dim myRangeExplorerCategoryFlags As SpreadsheetGear.Windows.Forms.RangeExplorerCategoryFlags = SpreadsheetGear.Windows.Forms.RangeExplorerCategoryFlags.NumberFormat

		RangeExplorer1 = New SpreadsheetGear.Windows.Forms.RangeExplorer(myIWorkbookSet, myRangeExplorerCategoryFlags)
		RangeExplorer1.Show(grdSpread)
		grdSpread.ReleaseLock()

	End Sub

	Public Sub mnuFormatRowHeight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatRowHeight.Click
		' Sets the height in points of the selected rows, as mnuFormatColWidth_Click does for widths.
		Dim sEntry As String
		Dim r As SpreadsheetGear.IRange
		grdSpread.GetLock()
		r = grdSpread.RangeSelection
		' The current height is offered only when exactly one row is selected; with several rows
		' the box starts empty.
		sEntry = IIf(r.RowCount = 1, CStr(r.RowHeight), "")
		grdSpread.ReleaseLock()
		' The prompt repeats until the entry is numeric and between 0 and 409 points. For example,
		' 12.5 is accepted, while 500 is refused and asked for again.
		Do While True
			sEntry = InputBox("Please enter row height", "", sEntry)
			' Cancel or an empty box leaves the heights unchanged.
			If sEntry = "" Then Exit Sub
			If Not IsNumeric(sEntry) Then
				MsgBox("Entry is not a number.  Please try again")
			ElseIf CDbl(sEntry) < 0 Or CDbl(sEntry) > 409 Then
				MsgBox("Row height must be between 0 and 409 points." & vbCrLf & vbCrLf & "Please try again.")
			Else
				Exit Do
			End If
		Loop
		' r was captured before the prompt, so the height applies to the selection as it was when
		' the command started.
		grdSpread.GetLock()
		r.RowHeight = CDbl(sEntry)
		grdSpread.ReleaseLock()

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

	Public Sub mnuInsertColumn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertColumn.Click
		Dim Row, DataCol As Integer
		Dim myRangeInsert As SpreadsheetGear.IRange

		grdSpread.GetLock()

		Dim myRangeCells As SpreadsheetGear.IRange = grdSpread.RangeSelection

		Row = myRangeCells.Row
		DataCol = myRangeCells.Column
		myRangeInsert = grdSpread.ActiveWorksheet.Cells

		' Inserts one whole column at the first selected column; the existing column and
		' everything to its right move right. Row only anchors the cell.
		myRangeInsert.Item(Row, DataCol).EntireColumn.Insert()


		grdSpread.ReleaseLock()
	End Sub

	Public Sub mnuInsertRow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertRow.Click
		Dim Row, DataCol As Integer
		Dim myRangeInsert As SpreadsheetGear.IRange

		grdSpread.GetLock()

		Dim myRangeCells As SpreadsheetGear.IRange = grdSpread.RangeSelection

		Row = myRangeCells.Row
		DataCol = myRangeCells.Column

		myRangeInsert = grdSpread.ActiveWorksheet.Cells

		' Inserts one whole row at the first selected row; that row and the rows below it move
		' down.
		myRangeInsert.Item(Row, DataCol).EntireRow.Insert()

		grdSpread.ReleaseLock()
	End Sub

	Public Sub mnuSheetDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSheetDelete.Click
		' Handle Delete worksheet command
		Dim RespDeleteSheet As Short
		Dim ShtDeleteMsg As String

		Dim Buttons As Short = 16 + 1 + 256 'Critical / OK / default cancel

		ShtDeleteMsg = "The current worksheet will be deleted"
		RespDeleteSheet = MsgBox(ShtDeleteMsg, Buttons, "Delete Worksheet")

		' 2 is the Cancel result; any other answer deletes the sheet.
		If RespDeleteSheet = 2 Then
			'  User chose Cancel button
			Exit Sub
		Else
			grdSpread.GetLock()
			' The error handler is set only after the lock is taken, so the ReleaseLock in
			' ErrHandler matches this GetLock.
			On Error GoTo ErrHandler

			Dim workbook As SpreadsheetGear.IWorkbook = grdSpread.ActiveWorkbook
			' Only the active worksheet is deleted; the other sheets of the workbook remain.
			workbook.ActiveWorksheet.Delete()

			grdSpread.ReleaseLock()
		End If
		Exit Sub
ErrHandler:
		grdSpread.ReleaseLock()
		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub

	Public Sub mnuSheetInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSheetInsert.Click
		Dim myIWorksheets As SpreadsheetGear.IWorksheets

		grdSpread.GetLock()
		Dim myIWorkbook As SpreadsheetGear.IWorkbook = grdSpread.ActiveWorkbook
		myIWorksheets = myIWorkbook.Worksheets
		' Add appends a new blank worksheet to the active workbook.
		myIWorksheets.Add()

		grdSpread.ReleaseLock()
	End Sub

	Public Sub mnuSheetRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSheetRename.Click
		Dim SheetName, NewSheetName As String

		grdSpread.GetLock()
		On Error GoTo ErrHandler
		Dim myIWorkbook As SpreadsheetGear.IWorkbook = grdSpread.ActiveWorkbook
		SheetName = myIWorkbook.ActiveWorksheet.Name
		' The current name is prefilled, so pressing OK without editing assigns the same name
		' again.
		NewSheetName = InputBox("Please enter new Sheet name:", "Rename Worksheet", SheetName)

		' An empty answer, including Cancel, keeps the old name. Both paths reach PleaseReturn, and
		' a name the workbook refuses reaches ErrHandler, so the lock is always released.
		If NewSheetName = "" Then
			GoTo PleaseReturn
		Else
			myIWorkbook.ActiveWorksheet.Name = NewSheetName
		End If
PleaseReturn:
		grdSpread.ReleaseLock()

		Exit Sub
ErrHandler:
		grdSpread.ReleaseLock()
		MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)
	End Sub

	Public Sub mnuSpreadHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSpreadHelp.Click

		Dim success As Short

		' Opens the WinHelp file fithelp.hlp in VBFitPath at context 900, owned by the window
		' handle of the home form. The result is stored in success.
		success = WinHelp(frmHome.Handle.ToInt32(), VBFitPath & "fithelp.hlp", HELP_CONTEXT, 900)

	End Sub

	Public Sub mnuWindowData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowData.Click
		' Each window command sets the wait cursor on this form and swaps it out for another form.
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		Me.Hide()
		frmData.Show()
	End Sub

	Public Sub mnuWindowFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowFit.Click

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		frmFit.Show()
		Me.Hide()
	End Sub

	Public Sub mnuWindowHome_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowHome.Click
		Me.Hide()
		frmHome.Show()
	End Sub

	Public Sub mnuWindowPGPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowPGPlot.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.Hide()

		frmPGPlot.Show()
	End Sub


	''' <summary>
	''' Takes the grdSpread lock while it builds a WorkbookDesigner on the given view's workbook set
	''' and shows it owned by that view. Both callers pass grdSpread.
	''' </summary>
	Private Sub ShowWorkbookDesigner(ByRef WorkbookView As SpreadsheetGear.Windows.Forms.WorkbookView)
		grdSpread.GetLock()

		Dim WorkbookDesigner1 As SpreadsheetGear.Windows.Forms.WorkbookDesigner
		Dim myIWorkbookSet As SpreadsheetGear.IWorkbookSet

		myIWorkbookSet = WorkbookView.ActiveWorkbookSet
		WorkbookDesigner1 = New SpreadsheetGear.Windows.Forms.WorkbookDesigner(myIWorkbookSet)
		WorkbookDesigner1.Show(WorkbookView)
		grdSpread.ReleaseLock()

	End Sub

	Public Sub FindReplaceGoTo()
		Dim Msg As String = "Please use the right mouse menu for Find, Replace, and GoTo commands.  You may also use the Workbook Designer for these commands and more." & vbCrLf & vbCrLf & "Do you want to start the Workbook Designer now?  Close it in the usual way. " & vbCrLf & vbCrLf & "Otherwise, use the right-click menu to start the Workbook Designer."
		' Answering No only dismisses the prompt; Yes opens the designer through
		' ShowWorkbookDesigner.
		Dim Answer As Microsoft.VisualBasic.MsgBoxResult = MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)

		If Answer = MsgBoxResult.No Then
			'  do nothing
		Else
			ShowWorkbookDesigner(grdSpread)
		End If
	End Sub


	Private Sub mnuFormatColsAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormatColsAuto.Click
		Dim startCol, numCols, startRow, numRows, endRow, endCol As Integer
		Dim myRange As SpreadsheetGear.IRange


		grdSpread.GetLock()

		' The Row and Column of the selected block are zero-based, and they are passed back to
		' Cells below without adjustment.
		Dim mySelectedRange As SpreadsheetGear.IRange = grdSpread.RangeSelection.Cells

		startCol = mySelectedRange.Column
		' The last index is start + count - 1, so 3 rows starting at index 2 end at index 4.
		numCols = mySelectedRange.ColumnCount
		startRow = mySelectedRange.Row
		numRows = mySelectedRange.RowCount

		endRow = startRow + numRows - 1
		endCol = startCol + numCols - 1

		grdSpread.ReleaseLock()

		grdSpread.GetLock()

		Dim myActiveCells As SpreadsheetGear.IRange = grdSpread.ActiveWorksheet.Cells
		' Cells(startRow, startCol, endRow, endCol) takes the same zero-based indexes, so the
		' rebuilt range matches the selection. AutoFit on its Columns then sizes each selected
		' column to its contents.
		myRange = myActiveCells.Cells(startRow, startCol, endRow, endCol)

		myRange.Columns.AutoFit()

		grdSpread.ReleaseLock()

	End Sub

End Class
