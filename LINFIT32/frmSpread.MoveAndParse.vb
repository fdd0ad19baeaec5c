' Handles two spreadsheet menu commands on this form. One copies selected spreadsheet columns into
' the program's X, Y and per-point error arrays. The other splits each cell of a one-column
' selection into fields written across the neighbouring columns. The move first reads the
' program's mode, counts and arrays through the store_ routines with iget, then checks the
' selection column by column, hands the column labels to frmSpreadOpt through store_spreadcols,
' and reads back which column plays which role. Cells are checked with CheckNumber and copied, the
' error modes may be changed after asking the user, and KM, npts and the X/Y/error arrays are
' written back with iput at the end. Every grid access is wrapped in a GetLock/ReleaseLock pair;
' the parse keeps the grid's zero-based indices, while the move converts to one-based and
' subtracts one again on each cell read.
Option Strict Off
Option Explicit On
Imports SpreadsheetGear
Partial Friend Class frmSpread
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' KM, npts and the X/Y/SIGMAY/SIGMAX arrays are written back through the store_ routines only
    ''' near the end, so an exit during selection checking leaves those stored values as they were.
    ''' </summary>
    Sub mnuDataMove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataMove.Click
        Dim j, k As Short
        Dim msg, slabel(), C As String
        ' One-based per selected column (slot 0 unused): nn holds the column number, ndum its
        ' first row and nr its row count; four slots cover the largest nmax.
        Dim nn(), nr(), ndum() As Integer
        Dim i, irow, ics, icol, r1, nrows, r2, acols As Integer
        Dim nreg As Integer
        Dim sel, nreg1 As Short
        Dim ncols, nflag As Short
        Dim ichk As Integer
        Dim nmax As Short
        Dim nsel As Short
        Dim nx, ny, nxerr, nyerr, k1 As Short

        ReDim nn(4), ndum(4), nr(4), slabel(4)
        ' nmax caps both the number of areas and the number of columns: X, Y and Y error, plus X
        ' error when XYErr is set.
        If XYErr Then
            nmax = 4
        Else
            nmax = 3

        End If


        '   Save mode so that it can be restored if no data
        '    transferred to program
        store_mode(MODE, imode, Yerr, iget, False)
        ' With iget these calls read the stored values into the locals, which are checked
        ' further down. With iput they write the locals back.
        store_modeX(imodeX, Xerr, iget, False)

        If DataInProgram Then
            store_KM(KM, iget)
            store_npts(npts, iget)
            store_xysig(X, Y, SIGMAY, KM, iget)
            If XYErr Then
                store_sigX(SIGMAX, KM, iget)
            End If
        Else
            ' With KM at 0, any accepted selection (at least three rows) exceeds KM, so the arrays
            ' are always sized further down.
            KM = 0
        End If

        grdSpread.GetLock()
        With grdSpread.RangeSelection
            nreg = .AreaCount

            'Range bounds are one-based to agree with VB spreadsheet
            '    controls.  TADA control is 0 based.
            '    Add a row for top labels which are in first row
            irow = .Cells.Row + 1
            nrows = .Cells.RowCount
            r2 = irow + nrows - 1
            icol = .Cells.Column + 1
            acols = .Cells.ColumnCount
            r1 = icol + acols - 1

        End With
        grdSpread.ReleaseLock()
        sel = nreg
        Select Case sel
            Case 0, 1
                ' And binds tighter than Or, so this rejects either no area at all or a single
                ' area that is one cell; a one-area multi-cell selection passes.
                If sel = 0 Or irow = r2 And icol = r1 Then
                    msg = "Nothing is selected"
                    MsgBox(msg)
                    Exit Sub
                End If
            Case Is > nmax
                msg = "Cannot select more than " & Str(nmax) & " regions--please try again."
                MsgBox(msg)
                Exit Sub
        End Select
        'Collect columns and rows
        ' or else take rectangle with upper left vertex (cols(1),rows(1)) and lower
        '     left vertex (cols(nreg),rows(nreg)).
        ncols = 0
        nreg1 = 1

        ' Each column of each area becomes its own entry; for example, one area A2:B11 gives
        ' nn=(1,2), ndum=(2,2), nr=(10,10) and ncols=2.
        For k = 1 To nreg
            nflag = k - 1
            grdSpread.GetLock()
            ' GetArea is indexed from zero, hence nflag = k - 1; the + 1 turns the row and column
            ' into the one-based values stored in nn and ndum.
            irow = grdSpread.RangeSelection.GetArea(nflag).Row + 1
            nrows = grdSpread.RangeSelection.GetArea(nflag).RowCount
            r2 = irow + nrows - 1

            icol = grdSpread.RangeSelection.GetArea(nflag).Column + 1
            acols = grdSpread.RangeSelection.GetArea(nflag).ColumnCount
            r1 = icol + acols - 1
            grdSpread.ReleaseLock()

            For ics = icol To r1
                ' The test runs before a column is added, so at most nmax columns are accepted and
                ' the next one stops the command.
                If ncols >= nmax Then
                    C = "No more than " & Str(nmax) & " data columns may be selected in the current error mode.  Please "
                    C = C & "check your selection"
                    MsgBox(C)
                    Exit Sub
                End If
                nn(nreg1) = ics
                ndum(nreg1) = irow
                nr(nreg1) = r2 - irow + 1

                ncols = ncols + 1
                nreg1 = nreg1 + 1
            Next ics
        Next k
        ' Compares every pair, catching the same column picked in two areas, which would otherwise
        ' let one column fill two roles.
        If ncols > 1 Then
            For k = 2 To ncols
                For j = 1 To k - 1
                If nn(k) = nn(j) Then
                    C = "Cannot have more than one selection in the "
                    C = C & "same column.  Please check your selection."
                    MsgBox(C)
                    Exit Sub
                End If
                Next j
            Next k
        End If


        ' Only nr(1) is used afterwards as the point count, so every column must match it.
        For k = 2 To ncols
            If nr(1) <> nr(k) Then
                C = "The same number of rows (data points) must be selected "
                C = C & "in each column.  Please check your selection."
                MsgBox(C)
                Exit Sub
            End If
        Next k

        ' rank columns in ascending order if more than one column selected
        If ncols > 1 Then
            ' Insertion sort on column number, moving ndum with nn; nr need not move because every
            ' entry equals nr(1) by now. The GoTo Iloop loop shifts larger entries right until the
            ' slot is found, e.g. nn=(3,1), ndum=(5,2) becomes nn=(1,3), ndum=(2,5), so the labels
            ' and role indices follow left-to-right order.
            For j = 2 To ncols
                ics = nn(j)
                irow = ndum(j)
                i = j - 1
Iloop:
                If i >= 1 Then
                    If nn(i) >= ics Then
                        nn(i + 1) = nn(i)
                        ndum(i + 1) = ndum(i)
                        i = i - 1
                        GoTo Iloop
                    End If
                End If
                nn(i + 1) = ics
                ndum(i + 1) = irow
            Next j
        End If

        nsel = nr(1)
        If nsel < 3 Then
            C = "The program needs at least three data points, but fewer than "
            C = C & " three rows are selected.  Please check your selection."
            MsgBox(C)
            Exit Sub
        End If
        ' The arrays only grow here, and Preserve keeps the values loaded from the store at the
        ' top; when KM already covers nsel their size is left alone.
        If nsel > KM Then
            If nsel > KMMax Then
                C = "A maximum of " & Str(KMMax) & " data points are allowed in the program "
                C = C & vbCrLf
                C = C & "but " & Str(nsel) & " points are selected in the spreadsheet."
                C = C & vbCrLf
                C = C & "Please check your selection."
                MsgBox(C)
                Exit Sub
            Else
                KM = Max(nsel, 100)
                ReDim Preserve X(KM), Y(KM), SIGMAY(KM), sigfile(KM)
                If XYErr Then
                    ReDim Preserve SIGMAX(KM), sigfileX(KM)
                End If
            End If
        End If

        msg = "Number of columns selected = " & Str(ncols) & ".  "
        msg = msg & vbCrLf & vbCrLf
        msg = msg & "Columns selected are "
        For j = 1 To ncols
            ' Column number to letter by character code: 1 + 64 = 65 gives "A", 3 gives "C".
            slabel(j) = Chr(nn(j) + 64)
            msg = msg & slabel(j) & "  "
        Next j
        msg = msg & vbCrLf & vbCrLf
        ' One column can only replace one role of existing data, so its length must equal npts;
        ' with no data in the program, at least X and Y columns are needed.
        If ncols = 1 Then
            If DataInProgram And nsel <> npts Then
                C = "There are " & Str(npts) & " data points in the program, "
                C = C & "but " & Str(nsel) & " rows are selected here.  "
                C = C & "These values must be equal if only one column is selected "
                C = C & "in the spreadsheet; please check your selection."
                MsgBox(C)
                Exit Sub
            ElseIf Not DataInProgram Then
                C = "There are no data in the program, and only one column "
                C = C & " is selected; please select at least 2 columns."
                MsgBox(C)
                Exit Sub
            End If
        ElseIf ncols >= 2 Then
            ' With two or more columns a length mismatch is allowed after confirmation, because
            ' npts is replaced by nsel at the end.
            If DataInProgram And nsel <> npts Then
                C = "There are " & Str(npts) & " data points in the program, "
                C = C & "but " & Str(nsel) & " rows are selected here.  "
                If UserYerrInProgram Then
                    C = C & vbCrLf & vbCrLf
                    C = C & "Individual errors for each point may need to be edited or corrected." & vbCrLf & vbCrLf
                End If
                C = C & "Do you want to stop and check your selection?" & vbCrLf & vbCrLf
                C = C & "Please press OK to continue, or Cancel "
                C = C & "to stop and check your selection."
                sel = vbOKCancel + vbQuestion
                sel = MsgBox(C, sel, "Move selection to Data Screen")
                If sel = vbCancel Then
                    Exit Sub
                End If
            End If
        End If
        '    Transfer data along with up to four sets of spreadsheet-
        '       defined errors in X, Y, X error, and Y error to program and Excel screen

        store_spreadcols(slabel, nx, ny, nyerr, nxerr, ncols, nsel, iput)

        ' The flag stays True while frmSpreadOpt is shown and is set back to False only at the
        ' very end of a completed transfer.
        ReturnToSpreadFromModal = True
        frmSpreadOpt.ShowDialog()

        store_spreadcols(slabel, nx, ny, nyerr, nxerr, ncols, nsel, iget)
        '    Make sure that spreadsheet moving procedure is not terminated by the user
        If ncols < 0 Then
            MsgBox("No data transferred to Data Screen")
            Exit Sub
        End If


        If DataInProgram Then                'Code to be implemented when data are already in program (DataInProgress = TRUE)
            ' The overwrite warning appears only when an assigned role would replace something
            ' already held; new Y or X errors when none were in the program do not ask.
            If nx > 0 Or ny > 0 Or (nyerr > 0 And UserYerrInProgram) Or (nxerr > 0 And UserXerrInProgram) Then
                C = "The data currently in the program will be overwritten by the spreadsheet selection."
                sel = vbOKCancel + vbCritical
                sel = MsgBox(C, sel)
                If sel = vbCancel Then
                    MsgBox("No data transferred from spreadsheet")
                    Exit Sub
                End If
            End If

        Else                   'Code to be implemented when no data in the program (DataInProgress = False)
            ' With no data in the program nothing else can supply a missing X or Y, so both roles
            ' must be assigned.
            If Not (nx > 0 And ny > 0) Then
                C = "There are no data currently in the program, and so"
                C = C & " the selected columns must include both X and Y"
                C = C & " data.  Please check your selection and try again."
                MsgBox(C)
                Exit Sub
            End If
        End If

        ' Every role uses this pattern: the one-based stored row and column minus one give the
        ' zero-based cell, and r1 maps the first selected row to index 1. For example, irow=2 and
        ' nsel=10 read sheet rows 1..10 (zero-based) into X(1)..X(10). CheckNumber must set ichk
        ' to 1, or CellErr is shown and the command stops.
        If nx > 0 Then
            icol = nn(nx)
            irow = ndum(nx)
            r2 = nsel - 1
            For i = irow To irow + r2
                CheckNumber(i, icol, ichk)
                r1 = i - irow + 1
                If ichk <> 1 Then
                    CellErr(i, icol)
                    Exit Sub
                Else
                    grdSpread.GetLock()
                    X(r1) = CSng(grdSpread.ActiveWorksheet.Cells(i - 1, icol - 1).Value)
                    grdSpread.ReleaseLock()
                End If
            Next i

        End If

        If ny > 0 Then
            icol = nn(ny)
            irow = ndum(ny)
            r2 = nsel - 1
            For i = irow To irow + r2
                CheckNumber(i, icol, ichk)
                r1 = i - irow + 1
                If ichk <> 1 Then
                    CellErr(i, icol)
                    Exit Sub
                Else
                    grdSpread.GetLock()
                    Y(r1) = CSng(grdSpread.ActiveWorksheet.Cells(i - 1, icol - 1).Value)
                    grdSpread.ReleaseLock()
                End If
            Next i
        End If

        ' next code is spreadsheet-read Y errors

        ' UserYerrInProgram is true when doing sigmas from Data screen;
        '     also needs to be set here
        If nyerr > 0 Then
            ReDim Preserve sigfile(KM)
            icol = nn(nyerr)
            irow = ndum(nyerr)
            r2 = nsel - 1
            For i = irow To irow + r2
                CheckNumber(i, icol, ichk)
                r1 = i - irow + 1
                If ichk <> 1 Then
                    CellErr(i, icol)
                    Exit Sub
                Else
                    grdSpread.GetLock()
                    sigfile(r1) = CSng(grdSpread.ActiveWorksheet.Cells(i - 1, icol - 1).Value)
                    grdSpread.ReleaseLock()
                End If
            Next i
            ' Fix KM and ModeSet = true
            store_sigfile(sigfile, KM, iput)
            ' Records that per-point Y errors now exist; the overwrite check above reads this flag
            ' on the next move.
            UserYerrInProgram = True

            ' From the messages below: MODE 1 with imode 1 is percent error, 2 is one constant
            ' error and 3 is a separate error per point; MODE 0 autoscales and MODE -1 uses
            ' SQRT(Y). Only the modes other than per-point prompt the user.
            If ModeSet Then
                store_mode(MODE, imode, Yerr, iget, False)
                If (MODE <= 0 Or (MODE = 1 And imode < 3)) Then
                    If MODE = 1 And imode < 3 Then
                        If imode = 1 Then
                            C = "The Y Error Mode is currently percent error.  "
                        ElseIf imode = 2 Then
                            C = "The Error Mode is currently 'same constant error for each Y'.  "
                        End If
                    ElseIf MODE = 0 Then
                        C = "The Y Error Mode currently autoscales errors to reduced chi-squared = 1.  "
                    ElseIf MODE = -1 Then
                        C = "The Y Error Mode is currently 'SQRT(Y)'.  "
                    End If
                    C = C & vbCrLf & vbCrLf
                    C = C & "Do you want to reset the Y Error Mode to 'separate Y error " & vbCrLf
                    C = C & "for each Data Point'?  Otherwise, you will need to set " & vbCrLf
                    C = C & "the Error Mode manually from the Home screen."

                    ' vbOKCancel (1) plus vbAbortRetryIgnore (2) gives 3, the Yes/No/Cancel button
                    ' set, so Yes and Cancel can both come back; No keeps the current mode and
                    ' leaves SIGMAY untouched, although sigfile has already been stored.
                    sel = MsgBox(C, CType(vbOKCancel + vbQuestion + vbAbortRetryIgnore, MsgBoxStyle), "Reset Y Error Mode?")
                    If sel = MsgBoxResult.Yes Then
                        ' store_mode(1, 3, 0, ...) selects a separate Y error per point; SIGMAY
                        ' takes the values read from the sheet only here, or when that mode is
                        ' already active.
                        store_mode(1, 3, 0, iput, False)
                        For k = 1 To nsel
                            SIGMAY(k) = sigfile(k)
                        Next k
                        ModeSet = True
                    ElseIf sel = MsgBoxResult.Cancel Then
                        '    ending
                        Exit Sub
                    End If

                ElseIf MODE = 1 And imode = 3 Then
                    For k = 1 To nsel
                        SIGMAY(k) = sigfile(k)
                    Next k
                End If
            Else
                ' This Else runs only when ModeSet is False, so the prompt always appears.
                If ModeSet = False Then
                    C = "The Y Error Mode is currently not set.  Do you want to " & vbCrLf
                    C = C & "set the Error Mode to 'separate Y error for each " & vbCrLf
                    C = C & "Data Point'?  Otherwise, you will need to set the " & vbCrLf
                    C = C & "Error Mode manually from the Home screen."

                    sel = MsgBox(C, CType(vbOKCancel + vbQuestion + vbAbortRetryIgnore, MsgBoxStyle), "Set Y Error Mode?")
                    If sel = MsgBoxResult.Yes Then
                        store_mode(1, 3, 0, iput, False)
                        For k = 1 To nsel
                            SIGMAY(k) = sigfile(k)
                        Next k
                        ModeSet = True
                    ElseIf sel = MsgBoxResult.Cancel Then
                        '    ending
                        Exit Sub
                    End If
                End If

            End If
        End If
        ' next code is spreadsheet-read X errors

        If nxerr > 0 Then
            ReDim Preserve sigfileX(KM)
            icol = nn(nxerr)
            irow = ndum(nxerr)
            r2 = nsel - 1
            For i = irow To irow + r2
                CheckNumber(i, icol, ichk)
                r1 = i - irow + 1
                If ichk <> 1 Then
                    CellErr(i, icol)
                    Exit Sub
                Else
                    grdSpread.GetLock()
                    sigfileX(r1) = CSng(grdSpread.ActiveWorksheet.Cells(i - 1, icol - 1).Value)
                    grdSpread.ReleaseLock()
                End If
            Next i
            ' Fix KM and ModeXSet = true
            store_sigfileX(sigfileX, KM, iput)
            UserXerrInProgram = True

            If ModeXSet Then
                store_modeX(imodeX, Xerr, iget, False)
                ' The X mode depends only on imodeX: 3 means a separate error per point, and any
                ' lower value brings up the prompt.
                If imodeX < 3 Then
                    If imodeX < 3 Then
                        If imodeX = 1 Then
                            C = "The X Error Mode is currently percent error.  "
                        ElseIf imodeX = 2 Then
                            C = "The X Error Mode is currently 'same constant error for each Y'.  "
                        End If
                    End If
                    C = C & vbCrLf & vbCrLf
                    C = C & "Do you want to reset the X Error Mode to 'separate Y error " & vbCrLf
                    C = C & "for each Data Point'?  Otherwise, you will need to set " & vbCrLf
                    C = C & "the Error Mode manually from the Home screen."

                    ' Same button sum as for Y: 1 + 2 = 3 gives Yes/No/Cancel.
                    sel = MsgBox(C, CType(vbOKCancel + vbQuestion + vbAbortRetryIgnore, MsgBoxStyle), "Reset X Error Mode?")
                    If sel = MsgBoxResult.Yes Then
                        store_modeX(3, 0, iput, False)
                        For k = 1 To nsel
                            SIGMAX(k) = sigfileX(k)
                        Next k
                        ModeXSet = True
                    ElseIf sel = MsgBoxResult.Cancel Then
                        '    ending
                        Exit Sub
                    End If

                ElseIf imodeX = 3 Then
                    For k = 1 To nsel
                        SIGMAX(k) = sigfileX(k)
                    Next k
                End If
            Else
                If ModeXSet = False Then
                    C = "The X Error Mode is currently not set.  Do you want to " & vbCrLf
                    C = C & "set the Error Mode to 'separate X error for each " & vbCrLf
                    C = C & "Data Point'?  Otherwise, you will need to set the " & vbCrLf
                    C = C & "Error Mode manually from the Home screen."

                    sel = MsgBox(C, CType(vbOKCancel + vbQuestion + vbAbortRetryIgnore, MsgBoxStyle), "Set X Error Mode?")
                    If sel = MsgBoxResult.Yes Then
                        store_modeX(3, 0, iput, False)
                        For k = 1 To nsel
                            SIGMAX(k) = sigfileX(k)
                        Next k
                        ModeXSet = True
                    ElseIf sel = MsgBoxResult.Cancel Then
                        '    ending
                        Exit Sub
                    End If
                End If

            End If
        End If

        ' Set up Proportional SIGMAY array if necessary

        If ny > 0 Then
            ' For any Y mode other than per-point, SIG is called with the newly read Y, Yerr, MODE
            ' and imode to rebuild SIGMAY for nsel points.
            If ModeSet Then
                store_mode(MODE, imode, Yerr, iget, False)
                If MODE <> 1 Or imode <> 3 Then
                    SIG(nsel, Yerr, MODE, imode, Y, SIGMAY, KM, k1)
                End If
            End If

        End If

        ' Repeat this process for X errors

        If nx > 0 Then
            If XYErr Then
                If ModeXSet Then
                    store_modeX(imodeX, Xerr, iget, False)
                    If imodeX <> 3 Then
                        ' For X errors, SIG receives Xerr, a MODE of 1 and the X array, and fills
                        ' SIGMAX.
                        SIG(nsel, Xerr, 1, imode, X, SIGMAX, KM, k1)
                    End If

                End If
            End If

        End If

        ' First transfer: npts is taken from nsel, everything is stored, and the plot and get-data
        ' menus are enabled, plus the fit menu when EnableFit allows.
        If Not DataInProgram Then
            npts = nsel
            store_KM(KM, iput)
            store_npts(npts, iput)
            store_xysig(X, Y, SIGMAY, KM, iput)
            If XYErr Then store_sigX(SIGMAX, KM, iput)
            DataInProgram = True
            mnuWindowPGPlot.Enabled = True
            mnuDataGetData.Enabled = True
            If EnableFit() Then mnuWindowFit.Enabled = True
        ElseIf DataInProgram Then
            ' Data already present: KM and the arrays are stored again, npts is rewritten only
            ' when the selection length differs, and FitDone is reset to 0 because the data
            ' changed.
            store_KM(KM, iput)
            store_xysig(X, Y, SIGMAY, KM, iput)
            If XYErr Then store_sigX(SIGMAX, KM, iput)
            If nsel <> npts Then
                npts = nsel
                store_npts(npts, iput)
            End If

            FitDone = 0
        End If

        MsgBox("Data in selected columns have been transferred to the Data screen.")
        ReturnToSpreadFromModal = False
    End Sub

    ''' <summary>
    ''' Splits each cell of a single one-column selection into fields with VSAwk1 and writes them
    ''' across the columns, starting at the selected one.
    ''' </summary>
    Sub mnuDataParse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataParse.Click
        '........check that user has selected only one column
        Dim data As String
        Dim C As String
        Dim i, ICol, k As Short
        Dim ics, icEnd, r1, r2, nreg, ncols, j As Integer
        Dim sel As Short
        Dim nrows As Integer
        Dim v(4) As String

        ' Any runtime error in the body, including during grid access, goes to errHandler and
        ' shows a generic message.
        On Error GoTo errHandler
        grdSpread.GetLock()
        ' Unlike the move, these indices stay zero-based because they are passed straight to
        ' Cells.Item.
        With grdSpread.RangeSelection
            nreg = .AreaCount
            ncols = .ColumnCount
            nrows = .RowCount
            r1 = .Row
            ics = .Column
        End With
        grdSpread.ReleaseLock()
        r2 = r1 + nrows - 1
        icEnd = ics + ncols - 1
        sel = nreg
        ' sel > 1 rejects several areas, and ncols <> 1 rejects a selection wider than one column.
        If sel > 1 Or ncols <> 1 Then
            MsgBox("Please select only a single region of one column.")
            Exit Sub
        End If

        grdSpread.GetLock()
        ' The With keeps the Cells reference, so the lock is released at once and taken again
        ' around each cell read and each row write.
        With grdSpread.ActiveWorksheet.Cells
            grdSpread.ReleaseLock()
            For j = r1 To r2
                grdSpread.GetLock()
                data = .Item(j, ics).Value
                grdSpread.ReleaseLock()
                ' Assigning L gives the text to VSAwk1; NF then holds its field count, and F(n)
                ' returns field n.
                VSAwk1.L = data
                i = VSAwk1.NF
                ' Only the first cell must split into at least two fields; later cells need only
                ' be non-empty, and each row is split into however many fields it has.
                If j = r1 Then
                    If data = "" Or i < 2 Then
                        MsgBox("No data to parse in first cell; Please check selection.")
                        Exit Sub
                    End If
                ElseIf j > r1 Then
                    If data = "" Then
                        MsgBox("No data to parse in current cell; Please check selection.")
                        Exit Sub
                    End If
                End If
                C = ""
                ' v uses slots 1..4 (slot 0 is unused), and C joins the fields with tabs for the
                ' preview; a cell with three fields gives i = 3 and fills v(1)..v(3).
                For ICol = 1 To i - 1
                    v(ICol) = VSAwk1.F(ICol)
                    C = C & VSAwk1.F(ICol) & vbTab
                Next ICol
                v(i) = VSAwk1.F(i)
                C = C & VSAwk1.F(i)
                ' The confirmation is asked once and quotes the first row's field count; later
                ' rows with more fields write further right without asking.
                If j = r1 Then
                    data = "Data will be parsed into " & Str(i) & " columns as shown.  "
                    data = data & "Any data present in the " & Str(i - 1) & " columns to the right of selection will be overwritten."
                    data = data & vbCrLf & vbCrLf & C
                    sel = MsgBox(data, MsgBoxStyle.OkCancel, "Parse data string into columns")
                    If sel = MsgBoxResult.Cancel Then Exit Sub
                End If
                grdSpread.GetLock()
                k = 1

                ' k runs from 1 to i alongside ICol, so field 1 replaces the cell's own text and
                ' fields 2..i go into the columns to its right.
                For ICol = ics To ics + i - 1
                    .Item(j, ICol).Value = v(k)
                    k = k + 1
                Next ICol
                grdSpread.ReleaseLock()
            Next j

        End With
        Exit Sub
errHandler:
        MsgBox("Unanticipated Parsing error")

    End Sub


End Class
