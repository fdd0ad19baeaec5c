Option Strict Off
Option Explicit On
Imports SpreadsheetGear
Partial Friend Class frmSpread
	Inherits System.Windows.Forms.Form
	

	'*------------------------------------------------------------------------------*
	'*     Mode for reading/writing X,Xerr,Y,Yerr to spreadsheet                    *
	'*------------------------------------------------------------------------------*
	' MODE =1 (column mode)      Consecutive pts              Y-axis data
	'  imode = 1 List of Ys    |        1                1         Y1  5  (all Y/same err)
	'  imode = 2 List of Yi
	'  imode = 3 List of Yi Yerri
	'*------------------------------------------------------------------------------*
	' MODE =2 (row mode)         Consecutive pts              Y-axis data
	'  imode = 4 List of Ys    |        1                1         Y1
	'                                        Y5
	'  imode = 5 List of Yi    |        1                1         Y1
	'                                        2               Y2
	'  imode = 6 List of Yi Yerri | 1        1               Y1 Y1err
	'                            | 2        2               Y2 Y2err
	'*------------------------------------------------------------------------------*
    '
    '
    Public Sub mnuDataGetData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataGetData.Click
        Dim RI1 As Integer
        Dim CI1 As IRange
        Dim STARTB1 As String
        Dim NPTS As Short
        Dim C1 As Integer
        Dim YERR_ECHO, XERR_ECHO As Boolean
        Dim RC1 As Integer
        Dim CHC1 As Microsoft.VisualBasic.MsgBoxResult
        Dim STR As String
        Dim i As Short
        Dim XC2 As Integer
        Dim RC, CC As Integer
        '
        '     Get XY_DATA for read/write (every #incr data pts)
        '
        STOREDAT.store_KM(KM, iget)
        '
        '     Get Xs Ys for write (setup XY_DATA)
        '
        '     Note: slightly different dims, X,Y small 1:NPTS
        '
        STOREDAT.store_xysig(X, Y, SIGMAY, KM, iget)
        STOREDAT.store_npts(NPTS, iget)
        '
        '     Get YERR/MODE from STOREDAT
        '
        STOREDAT.store_mode(MODE, imode, Yerr, iget, False)
        STOREDAT.store_modeX(imodeX, Xerr, iget, False)
        '
        '     Store sigX if it is in program now
        '
        If LSLIN.XYErr And LSLIN.UserXerrInProgram And imodeX = 3 Then
            ' These are the same three conditions that gate the Xerr column below, so SIGMAX is
            ' loaded whenever it is written.
            STOREDAT.store_sigX(SIGMAX, KM, iget)
        End If
        '
        '     Set up flags for putting Yerr and Xerr in spreadsheet
        '
        YERR_ECHO = MODE = 1 And imode = 3 And LSLIN.UserYerrInProgram
        ' A Yerr column is written only in column mode with per-point errors (imode = 3).
        ' Otherwise no Yerr column is written.
        XERR_ECHO = imodeX = 3 And LSLIN.UserXerrInProgram
        '
        '     Figure out where to start writing data
        '
        grdSpread.GetLock()
        ' The lock is taken only to read the active cell and is released before the confirmation
        ' box, so it is not held while the modal dialog waits.
        CI1 = grdSpread.ActiveCell
        STARTB1 = CI1.Address
        RI1 = CI1.Row
        C1 = CI1.Column
        grdSpread.ReleaseLock()
        ParseCellRef(STARTB1)
        '
        '           Confirm that you really wish to write over data
        '           at this point (X)
        '
        Dim MSG1 As String
        MSG1 = "Data will be placed in spreadsheet "
        MSG1 = MSG1 & "starting at the current active cell, " & STARTB1 & vbCrLf
        MSG1 = MSG1 & "Anything in these cells will be overwritten"

        CHC1 = MsgBox(MSG1, MsgBoxStyle.Question + MsgBoxStyle.OkCancel)
        ' Cancel leaves before any cell is touched, so nothing is overwritten.
        If CHC1 = MsgBoxResult.Cancel Then Exit Sub
        '
        '     Now output to spreadsheet
        '
        '
        '           Column mode first
        '
        grdSpread.GetLock()
        Dim WC As IRange
        WC = grdSpread.ActiveWorksheet.Cells
        RC = RI1
        XC2 = C1
        CC = XC2
        '
        '           Put titles in first; X_Xerr_Y_Yerr
        '

        ' LC - X
        WC.Item(RC, CC).HorizontalAlignment = SpreadsheetGear.HAlign.Center
        WC.Item(RC, CC).Font.Bold = True
        WC.Item(RC, CC).Value = "X"
        ' This must match the Xerr test in the data loop, or the titles and the data would sit in
        ' different columns.
        If LSLIN.XYErr And XERR_ECHO Then
            ' LC - Xerr
            CC = XC2 + 1
            WC.Item(RC, CC).HorizontalAlignment = SpreadsheetGear.HAlign.Center
            WC.Item(RC, CC).Font.Bold = True
            WC.Item(RC, CC).Value = "Xerr"
        End If
        '
        ' LC - Y
        CC = CC + 1
        WC.Item(RC, CC).HorizontalAlignment = SpreadsheetGear.HAlign.Center
        WC.Item(RC, CC).Font.Bold = True
        WC.Item(RC, CC).Value = "Y"

        If YERR_ECHO Then
            ' LC - Yerr
            CC = CC + 1
            WC.Item(RC, CC).HorizontalAlignment = SpreadsheetGear.HAlign.Center
            WC.Item(RC, CC).Font.Bold = True
            WC.Item(RC, CC).Value = "Yerr"
        End If
        '
        '     Start loading data one row below titles
        '
        RC1 = RC + 1
        ' Points are read from index 1 to NPTS, so each array needs an upper bound of at least
        ' NPTS. If NPTS is zero or less, only the titles are written.
        For i = 1 To NPTS
            '
            '           X
            '
            STR = XC2
            ' LC - X
            WC.Item(RC1, CInt(STR)).Value = X(i)
            '
            '           Xerr
            '
            If LSLIN.XYErr And XERR_ECHO Then
                ' The column number is kept in STR and moves one column per field written, in the
                ' same order as the titles.
                STR = CDbl(STR) + 1
                ' LC - Xerr
                WC.Item(RC1, CInt(STR)).Value = SIGMAX(i)
            End If

            '
            '           Y
            '
            STR = CDbl(STR) + 1
            ' LC - Y
            WC.Item(RC1, CInt(STR)).Value = Y(i)

            '
            '           Yerr
            '
            If YERR_ECHO Then
                STR = CDbl(STR) + 1
                ' LC - Yerr
                WC.Item(RC1, CInt(STR)).Value = SIGMAY(i)
            End If
            ' The points fill rows RI1+1 through RI1+NPTS.
            RC1 = RC1 + 1
        Next
        grdSpread.ReleaseLock()
    End Sub

End Class
