Option Strict Off
Option Explicit On
Imports SpreadsheetGear
Imports VB = Microsoft.VisualBasic
Module modSpread

    Public Sub CheckNumber(ByRef IRow As Integer, ByRef ICol As Integer, ByRef IType As Integer)
        ' Returns IType = 1 if spreadsheet value is a number and IType = 0 if
        ' it is not (text, empty or an error); the Move handler refuses a cell with IType <> 1.
        frmSpread.grdSpread.GetLock()
        ' Row and column are 1-based; grid cells are 0-based. Cells that are not numbers, even empty
        ' ones, give IType = 0.
        If frmSpread.grdSpread.ActiveWorksheet.Cells.Cells(IRow - 1, ICol - 1).ValueType = SpreadsheetGear.ValueType.Number Then
            IType = 1
        Else
            IType = 0
        End If
        NONLIN32.frmSpread.grdSpread.ReleaseLock()
    End Sub
    Public Sub ParseCellRef(ByRef CellStr As String)
        Dim temp As Integer
        Dim LenCellref As Integer
        LenCellref = VB.Len(CellStr)
        ' Removes every $ so an absolute reference such as $B$3 becomes B3.
        Do 
            temp = InStr(CellStr, "$")
            If temp <> 0 Then
                CellStr = Mid(CellStr, 1, temp - 1) + Mid(CellStr, temp + 1, LenCellref)
                LenCellref = LenCellref - 1
            Else
                Exit Do
            End If
        Loop 
    End Sub
End Module
