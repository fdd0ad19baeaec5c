Option Strict Off
Option Explicit On
Imports SpreadsheetGear
Partial Friend Class frmSpread
	Inherits System.Windows.Forms.Form
	
	'DESCRIPTION:   This form design is applied when users want to enter data on
	'               spreadsheet or read data from the file.
	
	''' <summary>
	''' Reads the selection bounds, prompts until a width from 0 to 255 is entered or the prompt is
	''' cancelled, then applies that width to every column the selection spans.
	''' </summary>
	Private Sub mnuFormatColWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFormatColWidth.Click
		
		
		'   Purpose - Sets the column width for a selected range of cells.
		'   Global Variables Used - None
		'   Global Variables Set - None
		'   Subroutines Called - None
		'   External Files Called - None.
		
		'   Get the column width for the first cell in the selected range.
		'   Prompt the user for a new value for the column width.  Set the
		'   column width for the selected range of cells.
		Dim dWidth As Double
		Dim str As String
		Dim sEntry As String
		Dim sMsg As String
		
		Dim StartCol, StartRow As Integer ' CodeStart cell
		Dim NumCols, NumRows As Integer 'number of cells on initial selection
		Dim EndCol, EndRow As Integer 'Codework cells
		
    Dim r As IRange


    'Turns off events
    grdSpread.GetLock()

    With Me.grdSpread.RangeSelection.Cells
      StartCol = .Column
      NumCols = .ColumnCount
      StartRow = .Row
      NumRows = .RowCount

      ' Last row and column are inclusive: a selection starting at row 2 that is 3 rows tall ends
      ' at row 4.
      EndRow = StartRow + NumRows - 1
      EndCol = StartCol + NumCols - 1

    End With

    ' Reset events off
    grdSpread.ReleaseLock()
    ' Each GetLock is paired with a ReleaseLock before the InputBox, so the workbook is not held
    ' locked while the prompt is open.
    grdSpread.GetLock()

    With Me.grdSpread.ActiveWorksheet.Cells
      ' Only the top-left cell's column is read; other columns in the selection may have other
      ' widths.
      dWidth = .Cells(StartRow, StartCol).ColumnWidth

    End With

    MsgBox("irow:  " & StartRow & "   icol: " & StartCol & "  Width" & dWidth)

    'Reset events off
    grdSpread.ReleaseLock()

    ' The current width is offered as the default only for a single cell; a larger selection
    ' starts with an empty box.
    If StartRow = EndRow And StartCol = EndCol Then
      str = dWidth
    Else
      str = ""
    End If

    Do While True
      sEntry = InputBox("Please enter column width", "", str)
      ' InputBox returns an empty string both on Cancel and on OK with an empty box, so either
      ' leaves the widths unchanged.
      If sEntry = "" Then

        'User cancels input box
        Exit Sub
      End If


      Try
        ' A non-numeric entry throws here, and the prompt is shown again.
        dWidth = CDbl(sEntry)
      Catch exc As Exception
        MsgBox("Entry is not a number.  Please try again)")
        Continue Do
      End Try
      ' Both 0 and 255 are accepted.
      If dWidth < 0 Or dWidth > 255 Then
        sMsg = "Column with must be between 0 and 255 characters." & vbCrLf & vbCrLf & "Please try again."
        MsgBox(sMsg)
      Else
        Exit Do
      End If
    Loop


    'Turns off events
    grdSpread.GetLock()


    With Me.grdSpread.ActiveWorksheet.Cells
      ' ColumnWidth on a multi-column range sets each of its columns; the rows of the range make
      ' no difference.
      r = .Cells(StartRow, StartCol, EndRow, EndCol)
      r.ColumnWidth = dWidth
    End With


    ' Reset events off
    grdSpread.ReleaseLock()

  End Sub

  ''' <summary>
  ''' Left-aligns every cell in the selection; the lock is held from reading the selection until the
  ''' alignment is set.
  ''' </summary>
  Private Sub imgLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgLeft.Click


    'Turns off events
    grdSpread.GetLock()


    Dim StartCol, StartRow As Integer ' CodeStart cell
    Dim NumCols, NumRows As Integer 'number of cells on initial selection
    Dim EndCol, EndRow As Integer 'Codework cells

    With grdSpread.RangeSelection
      StartCol = .Column
      NumCols = .ColumnCount
      StartRow = .Row
      NumRows = .RowCount
      EndRow = StartRow + NumRows - 1
      EndCol = StartCol + NumCols - 1
    End With


    With Me.grdSpread.ActiveWorksheet.Cells

      .Cells(StartRow, StartCol, EndRow, EndCol).HorizontalAlignment = SpreadsheetGear.HAlign.Left

    End With


    ' Reset events off
    grdSpread.ReleaseLock()

  End Sub


		
	
	''' <summary>
	''' CenterAcrossSelection centres text over the selected columns without merging the cells.
	''' </summary>
	Private Sub imgCenterAcross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgCenterAcross.Click
		
		
		' Set events off
		
    'Purpose:   Center text across selection.
		
    grdSpread.GetLock()

    Dim StartCol, StartRow As Integer ' CodeStart cell
		Dim NumCols, NumRows As Integer 'number of cells on initial selection
		Dim EndCol, EndRow As Integer 'Codework cells
		
		With Me.grdSpread.RangeSelection
			StartCol = .Column
			NumCols = .ColumnCount
			StartRow = .Row
			NumRows = .RowCount
			EndRow = StartRow + NumRows - 1
			EndCol = StartCol + NumCols - 1
		End With
		
    With Me.grdSpread.ActiveWorksheet.Cells

      .Cells(StartRow, StartCol, EndRow, EndCol).HorizontalAlignment = SpreadsheetGear.HAlign.CenterAcrossSelection

    End With
		
		
		' Reset events off
    grdSpread.ReleaseLock()

	End Sub
	
End Class
