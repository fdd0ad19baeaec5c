Option Strict Off
Option Explicit On
Imports SpreadsheetGear
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmData
	Inherits System.Windows.Forms.Form
	Dim X(), Y(), SIGMAY() As Single
	Dim sigfile() As Single
	Dim SIGMAX() As Single
	Dim sigfileX() As Single
	Dim MyCap As String
	Dim FName As String
	Dim EntireRowSel As Boolean
	Dim ReturnToDataFromModal As Boolean
	''' <summary>
	''' KM is the array upper bound (capacity), not the point count. It is at least 100 after any
	''' entry.
	''' </summary>
	Dim KM As Short
	Dim KRow As Integer
	Dim KCol As Integer
	Dim Keep As Boolean
	''' <summary>
	''' 0-based grid column indices, set by sizecols.
	''' </summary>
	Dim JColY As Integer
	Dim JColX As Integer
	Dim JColXErr As Integer
	Dim JColYerr As Integer
	''' <summary>
	''' While True, direct typing in grid cells is blocked.
	''' </summary>
	Dim NoEnter As Boolean = True
	Dim frmDataActive As Boolean = False


	''' <summary>
	''' In both branches the upper bound becomes KM, so indices 1..KM are usable. SIGMAX and
	''' sigfileX are not touched here, and callers resize them separately.
	''' </summary>
	Private Sub MyReDim(ByRef KM As Short, ByRef Keep As Boolean)
        '----------------------------------------------------------------------------------------------------------
        '	This redimensions the working arrays X, Y, SIGMAY and sigfile.  When Keep=false it just erases the arrays
        '	and redimensions them to have KM rows; when Keep=true it expands the arrays to have KM+1 rows,
        '	while maintaing the current contents
        '----------------------------------------------------------------------------------------------------------
        Dim I As Short

        If Keep Then
            ReDim Preserve X(KM)
            ReDim Preserve Y(KM)
            ReDim Preserve SIGMAY(KM)
            ReDim Preserve sigfile(KM)
        Else
            ReDim X(KM)
            ReDim Y(KM)
            ReDim SIGMAY(KM)
            ReDim sigfile(KM)
        End If
	End Sub
	
	''' <summary>
	''' Also writes the emptied arrays and zero counts to STOREDAT, so other screens see no data.
	''' npts is ByRef and comes back as 0.
	''' </summary>
	Private Sub cleardata(ByRef npts As Short)
        '----------------------------------------------------------------------------------------------------------
        'this code clears the data this module's variables
        '----------------------------------------------------------------------------------------------------------
        Erase X
        Erase Y
        Erase SIGMAY
        Erase sigfile
        Erase SIGMAX
        Erase sigfileX
        npts = 0
        KM = 0
        ' In this form, STOREDAT calls with iput follow changes to the local variables, and
        ' calls with iget come before they are used.
        STOREDAT.store_npts(npts, iput)
        STOREDAT.store_KM(KM, iput)
        STOREDAT.store_xysig(X, Y, SIGMAY, KM, iput)
        STOREDAT.store_sigfile(sigfile, KM, iput)
        STOREDAT.store_sigX(SIGMAX, KM, iput)
        STOREDAT.store_sigfileX(sigfileX, KM, iput)
        DataInProgram = False
        mnuWindowPGPlot.Enabled = False
        mnuWindowFit.Enabled = False
        UserYerrInProgram = False
        UserXerrInProgram = False
        CurrentDataSaved = 0
        'just need to reset the button--first reseting DataInProgrram
        SetButton()
    End Sub

    Private Sub cleargrid()
        '----------------------------------------------------------------------------------------------------------
        ' clears the spreadsheet grid
        '----------------------------------------------------------------------------------------------------------
        grdData.GetLock()
        ' Only values are cleared. Column widths and fonts set in Load and sizecols stay.
        grdData.ActiveWorkbook.ActiveWorksheet.Cells.ClearContents()
        grdData.ReleaseLock()
    End Sub

    Private Sub LoadDataCaption()
        '------------------------------------------------------------------------------------------------------------------
        ' sets up the data screen window caption
        '------------------------------------------------------------------------------------------------------------------

        If Program = "NON" Then
            MyCap = "Nonlin -- "

        ElseIf Program = "LIN" Then
            MyCap = "Linfit -- "
        End If
        MyCap = MyCap & "Data Screen [" & FName & "] "

        Me.Text = MyCap
    End Sub
    Private Sub cmdAddPoint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddPoint.Click
        '----------------------------------------------------------------------------------------------------------
        '   gets a new point and adds it to the X-Y table
        '----------------------------------------------------------------------------------------------------------
        Dim npts As Short
        ' Points can only be added to existing data; the first entry goes through Enter Data.
        If Not DataInProgram = 0 Then
            STOREDAT.store_npts(npts, iget)
            readxy(npts)
        End If
    End Sub

    Private Sub cmdClearData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearData.Click
        '----------------------------------------------------------------------------------------------------------
        '   deletes current data from memory, resets menu states, and sets the data file name to Untitled
        '----------------------------------------------------------------------------------------------------------
        Dim npts As Short
        If Not DataInProgram Then Exit Sub
        STOREDAT.store_npts(npts, iget)
        cleargrid()
        ' npts is read first only so cleardata can zero the caller's copy.
        cleardata(npts)
        cmdEnterData.Enabled = True
        DataFromFile = False
        DataFromKeyboard = False
        DataInProgram = False
        mnuWindowPGPlot.Enabled = False
        mnuWindowFit.Enabled = False
        CurrentDataSaved = 0
        UserYerrInProgram = False
        UserXerrInProgram = False
        FitDone = 0
        FName = "Untitled"
        LoadDataCaption()
        KRow = 1
        KCol = 1
    End Sub

    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
        '----------------------------------------------------------------------------------------------------------
        'this function returns to the home screen; it saves the data file name value in DataFileName in
        'store dat
        '----------------------------------------------------------------------------------------------------------
        STOREDAT.store_DataFileName(FName, iput)
        ' Cleared so the next activation refreshes from STOREDAT.
        frmDataActive = False
        Me.Hide()
        frmHome.Show()

    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        '----------------------------------------------------------------------------------------------------------
        '   presents  user message on data editing/deleting
        '----------------------------------------------------------------------------------------------------------
        Dim msg As String

        msg = "To edit a cell, double click on it." & crlf & crlf
        msg = msg & "To delete a data point, select the point by clicking"
        msg = msg & " on the point number in the grey region to the left"
        msg = msg & " of the X column and press the keyboard Delete key."
        msg = msg & "  You may select multiple contiguous"
        msg = msg & " points by dragging the mouse along the point numbers."
        MsgBox(msg)

    End Sub

    Private Sub cmdEnterData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnterData.Click
        '----------------------------------------------------------------------------------------------------------
        'this sets the datafromfile or datafromkeyboard flags and then moves to either open the file or allow
        'keyboard entry
        '----------------------------------------------------------------------------------------------------------
        On Error GoTo Done

        ' Closing the modal options dialog reactivates this form. The Activated handler sees this
        ' flag, clears it and returns at once, so the grid is not rebuilt while entry is still
        ' under way. Activated also clears the flag, so a later activation does a full refresh.
        ReturnToDataFromModal = True
        frmDataEntryOptions.ShowDialog()

        If DataFromFile Then
            'need to reset this everytime you enter--in case you did a fit
            'since the begin
            CMDialog1Open.Filter = "All Files (*.*)|*.*|Data Files (*.dat)|*.dat"
            CMDialog1Save.Filter = "All Files (*.*)|*.*|Data Files (*.dat)|*.dat"
            CMDialog1Open.FilterIndex = 1
            CMDialog1Save.FilterIndex = 1

            Dim result As DialogResult = CMDialog1Open.ShowDialog()

            If result = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' A later save defaults to the file just opened.
            CMDialog1Save.FileName = CMDialog1Open.FileName
            FName = CMDialog1Open.FileName
            OpenFile(FName) 'go read the file
            LoadDataCaption()
        ElseIf DataFromKeyboard Then
            ' Passing 0 makes readxy reallocate the arrays and start a new data set.
            Me.readxy(0)
        End If

        KRow = 1
        KCol = 1
        CheckDefaultDrive()

        ReturnToDataFromModal = False

        Exit Sub
Done:
        ' Error 32755 ends the handler silently; any other error is reported.
        If Err.Number = 32755 Then Exit Sub
        Dim msg As String = "Unexpected error--Please inform Physics Dept." & vbCrLf
        msg &= "Error number is " & Str(Err.Number) & vbCrLf
        msg &= "Error description is " & Err.Description & vbCrLf
        msg &= "Error source is " & Err.Source
        MsgBox(msg)
    End Sub

    Private Sub cmdSaveData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveData.Click
        '----------------------------------------------------------------------------------------------------------
        'save data to a file
        '----------------------------------------------------------------------------------------------------------

        On Error GoTo Done
        CMDialog1Save.Filter = "Data Files (*.dat)|*.dat|All Files (*.*)|*.*"
        CMDialog1Save.FilterIndex = 1
        Dim result As DialogResult = CMDialog1Save.ShowDialog()
        If result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        FName = CMDialog1Save.FileName
        Call SaveFile(FName)
        LoadDataCaption()
        CheckDefaultDrive()
        Exit Sub
Done:
        If Err.Number = 32755 Then Exit Sub
        MsgBox("Error Number " & Str(Err.Number) & " " & Err.Description)
    End Sub

    Private Sub cmdSwitchXY_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSwitchXY.Click
        '----------------------------------------------------------------------------------------------------------
        '   switch the current X-Y data and error bars
        '----------------------------------------------------------------------------------------------------------
        Dim Temp As Single
        Dim I, npts As Short
        Dim Ndum As Short
        Dim imode As Short
        Dim typeX As Short
        Dim errorX As Single
        Dim mode As Short
        Dim error_Renamed As Single

        If DataInProgram = 0 Then Exit Sub


        STOREDAT.store_npts(npts, iget)
        STOREDAT.store_mode(mode, imode, error_Renamed, iget, False)
        If XYErr = True Then STOREDAT.store_modeX(typeX, errorX, iget, False)

        For I = 1 To npts
            Temp = X(I)
            X(I) = Y(I)
            Y(I) = Temp
        Next I
        'never corrected these for switched xy sigmas for the special cases
        If mode = 1 And imode = 3 Then
            'do nothing--we assume the errors has already been switched manually by the user
        Else
            SIG(npts, error_Renamed, mode, imode, Y, SIGMAY, KM, Ndum)
        End If
        STOREDAT.store_xysig(X, Y, SIGMAY, KM, iput)
        If XYErr = True Then
            ' Typed X errors (type 3) stay as stored. Types 1 and 2 are rederived from the new X
            ' values.
            If typeX <> 3 Then SIG(npts, errorX, 1, typeX, X, SIGMAX, KM, Ndum)
            STOREDAT.store_sigX(SIGMAX, KM, iput)
        End If
        cleargrid()
        data2grid()
        CurrentDataSaved = 0
        FitDone = 0
        SetButton()
    End Sub

    Private Sub data2grid()
        '----------------------------------------------------------------------------------------------------------
        'copy data in X,Y, sigmaY and sigma X arrays to the xdata screen
        '----------------------------------------------------------------------------------------------------------
        Dim I, npts, mode, imode, typeX As Short
        Dim RangeSel As IRange
        Dim xcoll As IRange
        Dim E As Short
        Dim errorX, error_Renamed As Single

        STOREDAT.store_npts(npts, iget)
        STOREDAT.store_mode(mode, imode, error_Renamed, iget, False)
        If XYErr Then STOREDAT.store_modeX(typeX, errorX, iget, False)
        cleargrid()
        'set up cell "containers"
        grdData.GetLock()
        ' Cells are indexed (row, column) from 0. The JCol values from sizecols choose the column,
        ' so sizecols must run before this.
        xcoll = grdData.ActiveWorkbook.ActiveWorksheet.Cells
        For I = 1 To npts
            xcoll(I - 1, JColX).Value = Form5(X(I))
            xcoll(I - 1, JColY).Value = Form5(Y(I))
            ' The Y error column is filled only in modes 1 and -1. In per-point mode (imode 3) it
            ' stays blank until the user has supplied errors, so no derived values are shown as if
            ' typed.
            If (mode = 1 Or mode = -1) AndAlso ((imode = 3 And UserYerrInProgram) Or Not (imode = 3)) Then xcoll(I - 1, JColYerr).Value = Form5(SIGMAY(I))
            ' The X error column likewise shows typed errors only once they exist, and derived
            ' ones (types 1, 2) always.
            If XYErr And ((typeX = 3 And UserXerrInProgram) Or (typeX > 0 And typeX < 3)) Then xcoll(I - 1, JColXErr).Value = Form5(SIGMAX(I))
        Next I

        grdData.ReleaseLock()
    End Sub

    Private Sub frmData_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        '----------------------------------------------------------------------------------------------------------
        '   refreshes the error mode label, the menus and the grid each time the screen is activated;
        '   frmDataActive prevents it from being run twice
        '----------------------------------------------------------------------------------------------------------
        Dim mode, imode, typeX, npts As Short
        Dim error_Renamed, errorX, SYX As Single
        Dim S, msg As String

        'active controls were becoming disabled
        If frmDataActive Then
            Exit Sub
        End If

        On Error GoTo Done

        ' Consumes the flag set before a modal dialog. The activation caused by the dialog closing
        ' does no refresh.
        If ReturnToDataFromModal Then
            ReturnToDataFromModal = False
            Exit Sub
        End If


        Me.Cursor = Cursors.Default

        STOREDAT.store_mode(mode, imode, error_Renamed, iget, False)
        If mode = 1 Then
            If imode = 1 Then

                ' VB6 "0.00%" multiplies by 100: an error of 0.05 shows as "5.00%Error".
                lblErrorMode.Text = VB6.Format(error_Renamed, "0.00%") & "Error"
            ElseIf imode = 2 Then
                ' Scientific format: 0.002 shows as "2.00E-03Error".
                lblErrorMode.Text = VB6.Format(error_Renamed, "0.00E+00") & "Error"
            ElseIf imode = 3 Then
                lblErrorMode.Text = "Separate error" & crlf & "for each point"
            End If
        ElseIf mode = -1 Then
            lblErrorMode.Text = "Error = SQRT(y)" ' so that it won't "greyout"
        ElseIf mode = 0 And ModeSet Then
            lblErrorMode.Text = "no error entered; program scales to chisq = 1"
        End If
        ' The name may have changed on Home (Save Data), which stores it as this screen's Continue does.
        If DataInProgram Then STOREDAT.store_DataFileName(FName, iget)
        LoadDataCaption()

        If ADV Then
            mnuWindowPGPlot.Visible = True 'should fix offset printing problem
        Else
            mnuWindowPGPlot.Visible = True 'needed to handle X printing

        End If

        If DataInProgram Then
            mnuWindowPGPlot.Enabled = True
        Else
            mnuWindowPGPlot.Enabled = False
        End If

        If EnableFit() Then
            mnuWindowFit.Enabled = True
        Else
            mnuWindowFit.Enabled = False
        End If
        sizecols()
        GridHeader()

        ' Data is reloaded from STOREDAT on each activation because other screens may have changed
        ' it.
        If DataInProgram Then
            'move data from the storage location to the User Data Screen if it exists there

            ' changed 4 june 07, to fix problem with having old XYsignals (during multiple entries to datsscreen)
            ' for a file with errors added to one with no errors

            STOREDAT.store_KM(KM, iget)
            STOREDAT.store_KM(KM, iget)
            STOREDAT.store_xysig(X, Y, SIGMAY, KM, iget)
            If UserYerrInProgram Then
                STOREDAT.store_sigfile(sigfile, KM, iget)
            Else
                ' Without typed Y errors, sigfile is only resized to the current KM, keeping what
                ' it held.
                ReDim Preserve sigfile(KM)
            End If
            STOREDAT.store_npts(npts, iget)
            If XYErr Then
                STOREDAT.store_modeX(typeX, errorX, iget, False)
                STOREDAT.store_sigX(SIGMAX, KM, iget)
                If UserXerrInProgram Then
                    STOREDAT.store_sigfileX(sigfileX, KM, iget)
                Else
                    ' Without typed X errors, sigfileX is reallocated empty at the current KM.
                    ReDim sigfileX(KM)
                End If
            End If
            cleargrid()
            data2grid()
        Else
            KRow = 1
            KCol = 1

        End If


        If imode = 3 And UserYerrInProgram = False And DataInProgram Then
            S = "Y Error Mode is set to individual errors for each point " & vbCrLf
            S = S & "but those errors have not yet been entered.  Please " & vbCrLf
            S = S & "either enter them here, or enter them on the spreadsheet " & vbCrLf
            S = S & "move them to the Data Screen." & vbCrLf & vbCrLf
            S = S & "Click anywhere on this message "
            S = S & "and it will disappear."
            With txtInfo
                .Left = 20
                .Top = 100
                .Width = 0.75 * Me.Width
                .Height = 120
                .Text = S
                .Visible = True
            End With
        End If
        ' If both X and Y errors are missing, this message replaces the Y one in the same box.
        If XYErr And typeX = 3 And UserXerrInProgram = False And DataInProgram Then
            S = "X Error Mode is set to individual errors for each point " & vbCrLf
            S = S & "but those errors have not yet been entered.  Please " & vbCrLf
            S = S & "either enter them here, or enter them on the spreadsheet, " & vbCrLf
            S = S & "move them to the Data Screen." & vbCrLf & vbCrLf
            S = S & "Click anywhere on this message "
            S = S & "and it will disappear."
            With txtInfo
                .Left = 20
                .Top = 100
                .Width = 0.75 * Me.Width
                .Height = 120
                .Text = S
                .Visible = True
            End With
        End If
        SetButton()
        txtInfo.Focus()
        txtInfo.SelectionStart = 1
        txtInfo.SelectionLength = 0

        ' Set only after every step above has succeeded, so a failure leaves it False and the next
        ' activation tries the whole refresh again.
        frmDataActive = True
        Exit Sub

Done:
        S = "Unexpected error--Please inform Physics Dept." & vbCrLf
        S = S & "Error number is " & Str(Err.Number) & vbCrLf
        S = S & "Error description is " & Err.Description & vbCrLf
        S = S & "Error source is " & Err.Source
        MsgBox(S)

    End Sub

    Private Sub frmData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        '----------------------------------------------------------------------------------------------------------
        '   set the form and the spreadsheet height, 
        '       sets several binary flags
        '       loads the FName variable with Untitled
        '----------------------------------------------------------------------------------------------------------

        ReturnToDataFromModal = False

        ' Every workbook access in this form is bracketed by GetLock and ReleaseLock, as
        ' SpreadsheetGear requires.
        grdData.GetLock()
        Dim wkWindowInfo As IWorkbookWindowInfo = grdData.ActiveWorkbookWindowInfo
        Dim coll As IRange = grdData.ActiveWorksheet.Cells
        Dim cellFont As IFont = coll.Font
        wkWindowInfo.DisplayHorizontalScrollBar = False
        wkWindowInfo.DisplayWorkbookTabs = False

        grdData.Height = Me.Height
        cellFont.Name = "Arial"
        cellFont.Size = 10
        grdData.ReleaseLock()
        FName = "Untitled"
        ' Sets the column indices used by the grid. It runs again on each activation because XYErr
        ' can change while the form is hidden.
        sizecols()
    End Sub

    Private Sub frmData_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        '----------------------------------------------------------------------------------------------------------
        '   shift + right click toggles the PGPlot menu item
        '----------------------------------------------------------------------------------------------------------
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Keys.Shift is &H10000, so Shift alone gives 1. Ctrl gives 2 and Shift+Ctrl gives 3, so
        ' only a plain Shift+right click passes the test below.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        ' Shift+right click toggles ADV and the PGPlot menu. Activation makes that menu visible
        ' again.
        If (Button = VB6.MouseButtonConstants.RightButton) And (Shift = 1) Then
            If ADV Then  'shift right click turns off printing of signals
                ADV = False
                mnuWindowPGPlot.Visible = False
            ElseIf Not ADV Then
                ADV = True
                mnuWindowPGPlot.Visible = True
            End If
        End If
    End Sub

    Private Sub frmData_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '----------------------------------------------------------------------------------------------------------
        '   to close the help screen
        '----------------------------------------------------------------------------------------------------------
        Dim ret As Short
        ' Asks Windows Help to close when this form closes. The file name is a dummy.
        ret = WinHelp(Me.Handle.ToInt32, "dummy", HELP_QUIT, 0&)
    End Sub

    Private Sub OpenFile(ByRef FName As String)
        '
        ' OpenFile gets the X Y and, when available, the error values from the file
        ' FName.
        '
        Dim temp As New VB6.FixedLengthString(80)
        Dim TwoCol As Boolean
        Dim I, J, Col, Ncol, ReadErr, Ndum, TooFew, Zero As Short
        Dim iLine As Integer
        Dim nLines As Short
        Dim Tempy, Tempx, SY, SX, ErrX As Single
        Dim myline, msg As String
        Dim npoints As Short
        Dim temp2 As New VB6.FixedLengthString(50)

        TwoCol = False
        npoints = 0
        ReadErr = 0

        ' mode and imode will determine if errors are specified in the input file: if it is not a
        ' separate sigma mode then the errors are specified in the input file, otherwise they are not
        Dim imode, mode, typeX As Short
        Dim error_Renamed, errorX As Single

        'Reads the Y error mode and, when needed, the X error mode
        STOREDAT.store_mode(mode, imode, error_Renamed, iget, False)

        If XYErr Or ModeXSet Then STOREDAT.store_modeX(typeX, errorX, iget, False)

        objTextFile.Load(FName)
        'check for file open error
        If objTextFile.ErrorNum Then
            MsgBox(objTextFile.ErrorMsg, MsgBoxStyle.Information, "File Open Error")
            Exit Sub
        End If
        'first find out how many lines and Init elm array accordingly
        KM = objTextFile.Lines
        ' Arrays hold at least 100 points. Lines are counted before parsing, so header lines only
        ' leave unused slack, never a shortage.
        If KM < 100 Then
            KM = 100
        End If
        Keep = False
        MyReDim(KM, Keep)

        ReDim SIGMAX(KM)
        ReDim sigfileX(KM)

        nLines = objTextFile.Lines
        iLine = 0
        For I = 1 To nLines
NextLine:
            'iLine counts the lines of the file, I counts the data points
            iLine = iLine + 1
            If iLine > nLines Then Exit For

            'trim white space if any from the line
            myline = objTextFile(iLine)
            myline = Trim(myline)

            'an empty first line is read as a single element 'a'; any other empty line
            'ends the data
            If myline = "" Then
                ' Turning an empty first line into a one-field line makes it fail the column check
                ' below, so it is skipped like a header.
                If I = 1 Then
                    myline = "a"
                Else
                    Exit For 'means we've reached end of file before all the data points read
                End If
            End If

            VSAwk1.FS = " ," & vbTab 'goes through the file and finds the number of columns within each row
            VSAwk1.L = myline
            Ncol = VSAwk1.NF 'Ncol is the number of columns in the file

            For J = 1 To Ncol 'for J less than the number of columns in the file
                'gets the info into temp
                temp2.Value = VSAwk1.F(J)
                temp2.Value = Trim(temp2.Value)
                trapreal(temp2.Value, Tempy, ReadErr)

                ' A line is rejected if any field fails to parse or it has fewer than 2 or more
                ' than 4 fields. The first line is then taken as a header, and a bad line anywhere
                ' else but the last abandons the whole load.
                If ReadErr = 1 Or Ncol < 2 Or Ncol > 4 Then ' have to have at least two columns
                    If iLine = 1 Then
                        ReadErr = 0 'the first line may be a header line; skip it
                        ' Jumps back into the loop without advancing I, so the header line uses up
                        ' a file line but not a point index.
                        GoTo NextLine
                    ElseIf iLine = nLines Then
                        GoTo LastLine 'error reading last line of file: it adds no point
                    End If
                    msg = "Error in reading data file, please check file." & vbCrLf & vbCrLf
                    msg = msg & "One can sometimes find the source of file errors " & vbCrLf
                    msg = msg & "by opening the file in the spreadsheet for inspection."
                    MsgBox(msg)
                    cleardata(npoints)
                    Exit Sub
                End If
                'the number of columns is taken from the first data point
                If I = 1 Then Col = Ncol
                If Not TwoCol And Col = 4 Then
                    msg = "The data file appears to contain four columns." & vbCrLf
                    msg = msg & "Linfit/Nonlin will assume that Column 1 contains X," & vbCrLf
                    msg = msg & "Column 2 contains X errors, Column 3 contains Y, and" & vbCrLf
                    msg = msg & "Column 4 contains Y errors." & vbCrLf & vbCrLf
                    msg = msg & "If this assumption is incorrect, you may wish to open" & vbCrLf
                    msg = msg & "this file in the spreadsheet and transfer the data to" & vbCrLf
                    msg = msg & "screen in the correct order."

                    Ndum = MsgBox(msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Four column data file")

                    ' On Cancel the load stops with the arrays already reallocated
                    ' but nothing written to STOREDAT, and DataInProgram left unchanged.
                    If Ndum = MsgBoxResult.Cancel Then
                        Exit Sub
                    Else
                        TwoCol = True
                    End If
                End If
                'columns pulled in here by case, later processed by this case
                Select Case Col
                    Case 2
                        If (J = 1) Then
                            Tempx = Tempy
                        ElseIf (J = 2) Then
                            SY = Tempy
                        End If
                    Case 3
                        If (J = 1) Then
                            Tempx = Tempy
                        ElseIf (J = 2) Then
                            SY = Tempy
                        ElseIf (J = 3) Then
                            SX = Tempy
                        End If
                    Case 4
                        If (J = 1) Then
                            Tempx = Tempy
                        ElseIf (J = 2) Then
                            ErrX = Tempy
                        ElseIf (J = 3) Then
                            SY = Tempy
                        ElseIf (J = 4) Then
                            SX = Tempy
                        End If
                End Select

            Next J
            'sets x and y in the arrays

            X(I) = Tempx
            Y(I) = SY
            'the errors read from the file are kept in sigfile and sigfileX
            Select Case Col
                Case 3
                    sigfile(I) = SX
                Case 4
                    sigfile(I) = SX
                    sigfileX(I) = ErrX
            End Select

            npoints += 1
        Next I
LastLine:

        ' TooFew is set to 1 by SIG when it reports a missing or non-positive error.
        TooFew = 0 ' When it is 0, then no sigs were set equal to 0
        Zero = 0 'When it is 1, then a sig Y was <= 0 when it should be > 0
        msg = "At least one Y Error value in this data file is <= zero or possibly missing."
        msg = msg & "  The program divides"
        msg = msg & " by these values in order to find the reduced chi-squared"
        msg = msg & " value--hence all Y Errors must positive--zero values are"
        msg = msg & " not allowed, and negative errors make no sense."
        msg = msg & "  Please either edit your data or reset the error type"
        msg = msg & " before trying to do a fit."
        ' File errors are used as the Y errors only in per-point mode (mode 1, imode 3). In any
        ' other mode SIGMAY is derived by SIG, and file errors are kept in sigfile only.
        If mode = 1 And imode = 3 Then
            For I = 1 To npoints
                SIGMAY(I) = sigfile(I) 'I placed the signals back into the signals array
                If SIGMAY(I) <= 0 Then
                    ' Zero makes the warning appear once per load, however many errors are
                    ' non-positive.
                    If Zero = 0 Then MsgBox(msg)
                    Zero = 1 'We had a sig Y <= 0, too bad, go get a real sig Y
                End If
            Next I
        ElseIf mode >= -1 Then
            'set the sig according to the error mode
            SIG(npoints, error_Renamed, mode, imode, Y, SIGMAY, KM, TooFew)
            If TooFew = 1 Then MsgBox(msg)
        End If

        'Do for X
        If XYErr Or ModeXSet Then
            TooFew = 0
            Zero = 0
            msg = "At least one X Error value in this data file is <= zero or possibly missing."
            msg = msg & "  The program divides"
            msg = msg & " by these values in order to find the reduced chi-squared"
            msg = msg & " value--hence all X Errors must positive--zero values are"
            msg = msg & " not allowed, and negative errors make no sense."
            msg = msg & "  Please either edit your data or reset the error type"
            msg = msg & " before trying to do a fit."
            ' Per-point X errors come from the file only when typeX is 3. Types 1 and 2 derive
            ' them from X through SIG.
            If typeX = 3 Then
                For I = 1 To npoints
                    SIGMAX(I) = sigfileX(I) 'I placed the signals back into the signals array
                    If SIGMAX(I) <= 0 Then
                        If Zero = 0 Then MsgBox(msg)
                        Zero = 1 'We had a sig X <= 0, too bad, go get a real sig X
                    End If
                Next I
            ElseIf typeX > 0 And typeX < 3 Then
                SIG(npoints, errorX, 1, typeX, X, SIGMAX, KM, TooFew)
                If TooFew = 1 Then MsgBox(msg)
            End If
        End If

        STOREDAT.store_npts(npoints, iput)
        STOREDAT.store_KM(KM, iput)
        STOREDAT.store_xysig(X, Y, SIGMAY, KM, iput)
        If (XYErr Or ModeXSet) Then
            STOREDAT.store_sigX(SIGMAX, KM, iput)
        End If
        ' The "user errors present" flags are set only when the file had error columns. A
        ' two-column file leaves them as they were.
        If Col = 3 Then
            STOREDAT.store_sigfile(sigfile, KM, iput)
            UserYerrInProgram = True
        ElseIf Col = 4 Then
            STOREDAT.store_sigfile(sigfile, KM, iput)
            STOREDAT.store_sigfileX(sigfileX, KM, iput)
            UserYerrInProgram = True
            UserXerrInProgram = True
        End If

        data2grid()

        cmdEnterData.Enabled = False
        DataInProgram = True
        mnuWindowPGPlot.Enabled = True

        If EnableFit() Then
            mnuWindowFit.Enabled = True
        Else
            mnuWindowFit.Enabled = False
        End If
        'no need to save data since just read from a file
        CurrentDataSaved = True

        SetButton()

    End Sub
	
	Private Sub readxy(ByRef npts As Short)
        '----------------------------------------------------------------------------------------------------------
        'Read x y and if the case the sig_y error
        '----------------------------------------------------------------------------------------------------------
        Dim K, J As Short
        Dim Sigtype, Errortype, Error_Renamed As Short
        Dim TypeX, ErrorX As Short
        Dim sigY, sigX, Tempy, Tempx, Yval, SY, SX As Single
        Dim myline As String
        Dim Prompt, BoxTitle, Ans As String
        Dim temp As New VB6.FixedLengthString(50)
        Dim Ncol, Ndum As Short
        Dim xcoll As IRange

        'Reads the error mode into Sigtype and Errortype and the error value into sigY
        STOREDAT.store_mode(Sigtype, Errortype, sigY, iget, False)
        If XYErr Or ModeXSet Then STOREDAT.store_modeX(TypeX, sigX, iget, False)

        Error_Renamed = 0
        ' After any start the capacity is KM. It grows by 100 when npts reaches it: after the
        ' 100th point, KM goes from 100 to 200.
        If npts > KMMax Then
            MsgBox("too many data points; maximum number is " & Str(KMMax))
            Exit Sub
        ElseIf npts = 0 Then
            KM = 100
            Keep = False
            MyReDim(KM, Keep)
            If XYErr Or ModeXSet Then
                ReDim SIGMAX(KM)
                ReDim sigfileX(KM)
            End If
        ElseIf npts >= KM Then
            KM = KM + 100
            Keep = True
            MyReDim(KM, Keep)
            If XYErr Or ModeXSet Then
                ReDim Preserve SIGMAX(KM)
                ReDim Preserve sigfileX(KM)
            End If
        End If

        ' K starts after the existing points, so the same routine serves both new entry (npts 0)
        ' and Add Point.
        For K = npts + 1 To KMMax
            If XYErr Then
                If TypeX = 3 Then
                    If Sigtype = 1 And Errortype = 3 Then
                        'case where sigx and sigy are typed in
                        Prompt = "Please enter X, Xerr, Y, and Yerr for" & crlf & "data point " & Str(K) & crlf & "separated by commas:"
                    Else
                        Prompt = "Please enter X, Xerr, and Y for" & crlf & "data point " & Str(K) & crlf & "separated by commas:"
                    End If
                ElseIf TypeX <> 3 Then
                    If Sigtype = 1 And Errortype = 3 Then
                        Prompt = "Please enter X, Y, and Yerr for" & crlf & "data point " & Str(K) & crlf & "separated by commas:"
                    Else
                        Prompt = "Please enter X and Y for" & crlf & "data point " & Str(K) & crlf & "separated by a comma:"
                    End If
                End If
            Else 'no X errors
                If Sigtype = 1 And Errortype = 3 Then
                    Prompt = "Please enter X, Y, and Yerr for" & crlf & "data point " & Str(K) & crlf & "separated by commas:"
                Else
                    Prompt = "Please enter X and Y for" & crlf & "data point " & Str(K) & crlf & "separated by a comma:"
                End If
            End If
            Prompt = Prompt & crlf & crlf & "Please enter asterisk (*) when done."
            BoxTitle = "Enter data points:"
            myline = " "

' myline carries the rejected answer back into the box so the user can correct it instead of
' retyping.
GetLine:    'last ans which wasn't accepted is presented again
            Ans = InputBox(Prompt, BoxTitle, myline)
            myline = " "
            ' A cancelled or blank answer with fewer than 3 points discards all data, including
            ' points entered before this call.
            If Ans = "" And npts < 3 Then
                cleardata(npts)
                cleargrid()
                Exit Sub
            End If

            ' Terminates reading of x,y data  when user enters an * or leaves the response line blank.
            If Strings.Left(Ans, 1) = "*" Or Ans = "" Then
                'ans is the response to the inputbox
                If npts < 3 Then
                    'If user hasn't entered at least 3 lines of data
                    MsgBox("You must have at least 3 data points")
                    GoTo GetLine
                Else
                    GoTo done
                End If
            End If

            Ans = Trim(Ans)
            'allow for a blank space or a comma to separate x from y in the data
            VSAwk1.FS = " ," & vbTab
            VSAwk1.L = Ans
            Ncol = VSAwk1.NF
            ' Expected field count: with typed X errors, 4 if per-point Y errors are also typed,
            ' else 3. Without them, 3 with per-point Y errors, else 2.
            If XYErr And TypeX = 3 Then
                If Sigtype = 1 And Errortype = 3 Then
                    If Ncol <> 4 Then
                        MsgBox("Data Entry Error, please try again.")
                        myline = Ans
                        GoTo GetLine
                    End If
                Else
                    If Ncol <> 3 Then
                        MsgBox("Data Entry Error, please try again.")
                        myline = Ans
                        GoTo GetLine
                    End If
                End If
            Else
                If Sigtype = 1 And Errortype = 3 Then
                    If Ncol <> 3 Then
                        MsgBox("Data Entry Error, please try again.")
                        myline = Ans
                        GoTo GetLine
                    End If
                Else
                    If Ncol <> 2 Then
                        MsgBox("Data Entry Error, please try again.")
                        myline = Ans
                        GoTo GetLine
                    End If
                End If
            End If
            For J = 1 To Ncol
                'gets the info into temp
                temp.Value = VSAwk1.F(J)
                temp.Value = Trim(temp.Value)
                trapreal(temp.Value, Tempy, Error_Renamed)
                If Error_Renamed > 0 Then
                    MsgBox("Data Entry Error, please try again.")
                    myline = Ans 'working temp
                    Error_Renamed = 0
                    GoTo GetLine
                Else
                    If J = 1 Then
                        Tempx = Tempy
                    ElseIf J = 2 Then
                        ' Field 2 is the X error only when X errors are typed. Otherwise it is Y,
                        ' and field 3 shifts meaning to match.
                        If Not (XYErr And TypeX = 3) Then
                            Yval = Tempy
                        Else
                            ' Errors must be positive because the fit divides by them. A rejected
                            ' value returns to the prompt with an empty box.
                            If Tempy <= 0 Then
                                Prompt = "The X error cannot be zero or negative; The program divides"
                                Prompt = Prompt & " by these values in order to find the reduced chi-squared"
                                Prompt = Prompt & " value--hence X Error values of zero are not allowed."
                                Prompt = Prompt & "  Please try again"
                                MsgBox(Prompt)
                                GoTo GetLine
                            Else
                                SX = Tempy
                            End If
                        End If
                    ElseIf J = 3 Then
                        If XYErr And TypeX = 3 Then
                            Yval = Tempy
                        Else
                            If Tempy <= 0 Then
                                Prompt = "The Y error cannot be zero or negative; The program divides"
                                Prompt = Prompt & " by these values in order to find the reduced chi-squared"
                                Prompt = Prompt & " value--hence Y Error values of zero are not allowed."
                                Prompt = Prompt & "  Please try again"
                                MsgBox(Prompt)
                                GoTo GetLine
                            Else
                                SY = Tempy
                            End If
                        End If
                    ElseIf J = 4 Then
                        If Tempy <= 0 Then
                            Prompt = "The Y error cannot be zero or negative; The program divides"
                            Prompt = Prompt & " by these values in order to find the reduced chi-squared"
                            Prompt = Prompt & " value--hence Y Error values of zero are not allowed."
                            Prompt = Prompt & "  Please try again"
                            MsgBox(Prompt)
                            GoTo GetLine
                        Else
                            SY = Tempy
                        End If
                    End If 'tempy was <=0
                End If 'error_renamed>0
            Next J
            X(K) = Tempx
            Y(K) = Yval
            ' Derived Y error: percent mode gives Y*sigY (Y=20, sigY=0.05 gives 1.0); constant
            ' mode gives sigY; mode 0 gives 1; mode -1 gives sqrt(|Y|) (Y=-16 gives 4).
            If Sigtype = 1 And Errortype = 1 Then
                SIGMAY(K) = Y(K) * sigY
            ElseIf Sigtype = 1 And Errortype = 2 Then
                SIGMAY(K) = sigY
            ElseIf Sigtype = 1 And Errortype = 3 Then
                sigfile(K) = SY
                SIGMAY(K) = SY
            ElseIf Sigtype = 0 Then
                SIGMAY(K) = 1
            ElseIf Sigtype = -1 Then
                SIGMAY(K) = System.Math.Sqrt(System.Math.Abs(Y(K)))
            End If
            If XYErr = True Or ModeXSet = True Then
                If TypeX = 1 Then
                    ' Same derivation for X: percent gives X*sigX, constant gives sigX, typed
                    ' gives the entered value.
                    SIGMAX(K) = X(K) * sigX
                ElseIf TypeX = 2 Then
                    SIGMAX(K) = sigX
                ElseIf TypeX = 3 Then
                    sigfileX(K) = SX
                    SIGMAX(K) = SX
                End If
            End If


            'put the data into the spreadsheet for reading
            grdData.GetLock()

            xcoll = grdData.ActiveWorkbook.ActiveWorksheet.Cells
            xcoll(K - 1, JColX).Value = Form5(X(K))
            xcoll(K - 1, JColY).Value = Form5(Y(K))

            If Sigtype = 1 Or Sigtype = -1 Then
                xcoll(K - 1, JColYerr).Value = Form5(SIGMAY(K))
            End If

            If XYErr And (TypeX > 0) Then
                xcoll(K - 1, JColXErr).Value = Form5(SIGMAX(K))
            End If
            grdData.ReleaseLock()
            npts = npts + 1
            ' KMMax is the hard limit on points; KM never needs to grow past it.
            If npts >= KMMax Then
                Prompt = "maximum number of " & Str(KM) & "data" & vbCrLf
                Prompt = Prompt & "points has been reached."
                MsgBox(Prompt)
                Exit Sub
            ElseIf npts >= KM Then
                KM = KM + 100
                Keep = True
                MyReDim(KM, Keep)
                If XYErr Or ModeXSet Then
                    ReDim Preserve SIGMAX(KM)
                    ReDim Preserve sigfileX(KM)
                End If
            End If

        Next K 'advanced it K by 1, and read the new point here

' Reached from "*" or a blank answer with at least 3 points, and also when the loop runs out.
done:

        STOREDAT.store_npts(npts, iput)
        STOREDAT.store_KM(KM, iput)
        STOREDAT.store_xysig(X, Y, SIGMAY, KM, iput)
        If Sigtype = 1 And Errortype = 3 Then
            STOREDAT.store_sigfile(sigfile, KM, iput)
        End If
        If XYErr Or ModeXSet Then
            STOREDAT.store_sigX(SIGMAX, KM, iput)
            If TypeX = 3 Then STOREDAT.store_sigfileX(sigfileX, KM, iput)
        End If

        cmdEnterData.Enabled = False
        DataInProgram = True
        mnuWindowPGPlot.Enabled = True

        If EnableFit() Then
            mnuWindowFit.Enabled = True
        Else
            mnuWindowFit.Enabled = False
        End If
        CurrentDataSaved = False
        FitDone = 0
        If Sigtype = 1 And Errortype = 3 Then UserYerrInProgram = True
        If XYErr And TypeX = 3 Then UserXerrInProgram = True

        SetButton()
    End Sub

    Private Sub sizecols()
        '----------------------------------------------------------------------------------------------------------
        'sets the size of the columns in the spreadsheet 
        ' so that there is room for the info; JColX = 0
        ' so that the default where no XYErr gives y in the right place
        '----------------------------------------------------------------------------------------------------------
        JColX = 0

        grdData.GetLock()
        Dim wkSheetInfo As IWorksheetWindowInfo = grdData.ActiveWorksheetWindowInfo
        wkSheetInfo.ScrollRow = 0
        wkSheetInfo.ScrollColumn = 0
        wkSheetInfo.SplitRows = 0

        If XYErr Then
            grdData.DisplayReference = "A:D"

            Dim coll As IRange = grdData.ActiveWorksheet.Cells("A1:D1")

            coll.ColumnWidth = 10.3
            wkSheetInfo.SplitColumns = 4
            JColXErr = 1
            JColY = 2
            JColYerr = 3
        Else
            grdData.DisplayReference = "A:C"

            Dim coll As IRange = grdData.ActiveWorksheet.Cells("A1:C1")

            coll.ColumnWidth = 14
            wkSheetInfo.SplitColumns = 3
            JColY = 1
            JColYerr = 2
        End If
        wkSheetInfo.FreezePanes = True
        grdData.ReleaseLock()
    End Sub

    Private Sub GridHeader()
        '----------------------------------------------------------------------------------------------------------
        'sizes the label box adjacent to the spreadsheet column headings in all caps
        '----------------------------------------------------------------------------------------------------------
        lblX.Left = 153
        ' Label positions and widths are matched by hand to the grid column widths above. Change
        ' them together.
        If XYErr Then
            lblX.Width = 83
            lblXErr.Visible = True
            lblXErr.Left = 237
            lblXErr.Top = 25
            lblXErr.Width = 83
            lblY.Left = 323
            lblY.Width = 83
            lblYErr.Left = 407
            lblYErr.Width = 83
        Else
            lblXErr.Visible = False
            lblX.Width = 110
            lblX.Left = 153
            lblY.Width = 110
            lblY.Left = 265
            lblYErr.Width = 110
            lblYErr.Left = 378
        End If
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        '----------------------------------------------------------------------------------------------------------
        ShowAboutBox()
    End Sub

    Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        '----------------------------------------------------------------------------------------------------------
        'show the help screen
        '----------------------------------------------------------------------------------------------------------
        MyHelp()
    End Sub

    Public Sub mnuHelponHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOnHelp.Click
        '----------------------------------------------------------------------------------------------------------
        'show how to use help
        '----------------------------------------------------------------------------------------------------------
        MyHelpOnHelp()
    End Sub


    Public Sub mnuWindowFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowFit.Click
        '----------------------------------------------------------------------------------------------------------
        'move to the fit screen
        '----------------------------------------------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor is reset by the next activation of this form.
        frmFit.Show()
        Me.Hide()

    End Sub

    Public Sub mnuWindowHome_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowHome.Click
        '------------------------------------------------------------------------------------------------------------------
        ' move to the home screen
        '------------------------------------------------------------------------------------------------------------------
        Me.Hide()
        frmHome.Show()
    End Sub


    Public Sub mnuWindowPGPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowPGPlot.Click
        '------------------------------------------------------------------------------------------------------------------
        'move to the PGPlot graph screen
        '------------------------------------------------------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor
        Me.Hide()
        Call frmPGPlot.Show()

    End Sub

    Public Sub mnuWindowSpreadsheet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowSpreadsheet.Click
        '---------------------------------------------------------------------------------------------------------------
        ' move to the spreadsheet screen
        '---------------------------------------------------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor
        frmSpread.Show()
        Me.Hide()
    End Sub

    Private Sub grdData_CellBeginEdit(ByVal sender As Object, ByVal e As SpreadsheetGear.Windows.Forms.CellBeginEditEventArgs) Handles grdData.CellBeginEdit
        '---------------------------------------------------------------------------------------------------------------
        'prevent users from being able to change data in cells directly--prevents direct entry of data into x and y columns!
        '---------------------------------------------------------------------------------------------------------------
        grdData.GetLock()

        Dim c_active As IRange = grdData.ActiveCell
        ' Every in-cell edit is cancelled while NoEnter is True. In this file it is only set at
        ' its declaration, so changes go through the double-click prompt, which also updates the
        ' arrays.
        e.Cancel = NoEnter

        grdData.ReleaseLock()
    End Sub

    Private Sub grdData_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdData.DoubleClick
        '---------------------------------------------------------------------------------------------------------------
        'edit the value of the double clicked cell and update the data arrays and the stored data
        '---------------------------------------------------------------------------------------------------------------
        Dim mydata As Double
        Dim I, J As Short
        Dim row, col As Integer
        Dim xcoll As IRange
        Dim temp As New VB6.FixedLengthString(50)
        Dim mode, imode, typeX, Ndum, SigFlag, npts As Short
        Dim error_Renamed, errorX, tempy As Single
        Dim Ans, Prompt As String

        'just give the current title information
        STOREDAT.store_mode(mode, imode, error_Renamed, iget, False)

        If XYErr Then
            '
            ' a separate sigma is stored for X and also one for Y when XYErr is true
            '
            STOREDAT.store_modeX(typeX, errorX, iget, False)
        End If

        STOREDAT.store_npts(npts, iget)
        'figure out which cell was pressed------------------

        grdData.GetLock()
        Dim c_active As IRange = grdData.ActiveCell
        xcoll = grdData.ActiveWorkbook.ActiveWorksheet.Cells
        row = c_active.Row
        col = c_active.Column
        mydata = xcoll(row, col).Value


        grdData.ReleaseLock()

        I = row + 1
        If DataInProgram And (row < npts) Then ' ONLY EDIT if Data has arrived from the file system or keyboard
            If col = JColYerr Then
                ' Y errors can be edited only in per-point mode. In other modes they are derived
                ' and would be overwritten.
                If (mode <> 1) Or (mode = 1 And imode <> 3) Then
                    MsgBox("Y Error can't be edited in current error mode")
                    GoTo done2
                End If
            ElseIf XYErr And col = JColXErr Then
                If typeX <> 3 Then
                    MsgBox("X Error can't be edited in current error mode")
                    GoTo done2
                End If
            End If
            Ndum = 0
RetryGet:   Prompt = "Please edit point."
            Ans = InputBox(Prompt, "Edit Data", mydata)
            If Ans = "" Then GoTo done2
            ' trapreal returns ndum>0 for a string and returns the number (conv to real in function value)
            temp.Value = Ans
            temp.Value = Trim(temp.Value)
            trapreal(temp.Value, tempy, Ndum)
            If Ndum > 0 Then
                MsgBox("Data Entry Error, please try again.")
                ' The retry box shows the rejected text again only if it converts to a number.
                If IsNumeric(Ans) Then mydata = CDbl(Ans)
                Ndum = 0
                GoTo RetryGet
            Else
                ' UPDATE THE DISPLAY in the Data screen and the Data array in X Y and SIGMAY arrays
                'and also the spreadsheet!

                If col = JColX Then
                    X(I) = tempy
                    ' Editing X or Y rederives the matching derived errors so they follow the new
                    ' value.
                    If XYErr And typeX <> 3 Then SIG(npts, errorX, 1, typeX, X, SIGMAX, KM, SigFlag)
                ElseIf col = JColY Then
                    Y(I) = tempy
                    If mode <> 1 Or (mode = 1 And imode <> 3) Then SIG(npts, error_Renamed, mode, imode, Y, SIGMAY, KM, SigFlag)
                ElseIf col = JColYerr Then
                    If tempy <= 0 Then
                        Prompt = "The Y error cannot be zero or negative; The program divides"
                        Prompt = Prompt & " by these values in order to find the reduced chi-squared"
                        Prompt = Prompt & " value--hence Y Error values of zero are not allowed."
                        Prompt = Prompt & "  Please try again"
                        MsgBox(Prompt)
                        GoTo RetryGet
                    Else
                        SIGMAY(I) = tempy
                        'reset sigfile to equal the new sigmaY (so that later when data is reloaded, we use the userY updated earlier)
                        sigfile(I) = tempy
                        UserYerrInProgram = True
                        For J = 1 To npts
                            SIGMAY(J) = sigfile(J)
                        Next J


                    End If
                ElseIf XYErr And col = JColXErr Then
                    If tempy <= 0 Then
                        Prompt = "The X error cannot be zero or negative; The program divides"
                        Prompt = Prompt & " by these values in order to find the reduced chi-squared"
                        Prompt = Prompt & " value--hence X Error values of zero are not allowed."
                        Prompt = Prompt & "  Please try again"
                        MsgBox(Prompt)
                        GoTo RetryGet
                    Else
                        sigfileX(I) = tempy
                        UserXerrInProgram = True
                        For J = 1 To npts
                            SIGMAX(J) = sigfileX(J)
                        Next J

                    End If
                End If
                cleargrid()
                data2grid()

                ' Reads the current KM before the arrays are written back with that bound.
                STOREDAT.store_KM(KM, iget)
                STOREDAT.store_xysig(X, Y, SIGMAY, KM, iput)
                STOREDAT.store_sigfile(sigfile, KM, iput)
                If XYErr Then
                    STOREDAT.store_sigX(SIGMAX, KM, iput)
                    STOREDAT.store_sigfileX(sigfileX, KM, iput)
                End If
                CurrentDataSaved = 0
                FitDone = 0
                SetButton()
            End If
        End If
done2:
    End Sub

    ''' <summary>
    ''' A click also closes the info box.
    ''' </summary>
    Private Sub txtInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInfo.Click
        txtInfo.Visible = False
    End Sub

    Private Sub txtInfo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInfo.KeyPress
        ' Any key closes the info box. Focus is given to it after each refresh.
        If txtInfo.Visible Then
            txtInfo.Visible = False
        End If
    End Sub

    Private Sub frmData_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding or showing the form re-arms the Activated refresh, so data changed on another
        ' screen is reloaded when this one comes back.
        If frmDataActive = True Then
            frmDataActive = False
        End If
    End Sub


    Private Sub grdData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdData.KeyDown

        '----------------------------------------------------------------------------------------------------------
        '   determines user's choosen delete range, 
        '   the form does checks on to see if the selection range is good,
        '   user confirms or not
        '   the database is updated
        '   the spreadsheet is updated
        '----------------------------------------------------------------------------------------------------------
        Dim retval As Short
        Dim SRow, SCol, ERow, ECol, J, NDel, FirstDel As Short
        Dim NCols As Short
        Dim selCols, selRows, firstCol, firstRow, lastCol, lastRow As Integer
        Dim npts As Short
        Dim myline As String
        Dim Nptsold As Short
        Dim myrange As String
        Dim RangeSel As IRange
        Dim nareas As Integer

        If Not DataInProgram Then Exit Sub
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            '
            ' begin processing the event for a delete
            '
            STOREDAT.store_npts(npts, iget)
            Nptsold = npts

            grdData.GetLock()
            RangeSel = grdData.RangeSelection
            nareas = RangeSel.AreaCount ' the number of separate areas in the selection
            grdData.ReleaseLock()

            'only a single selected area can be deleted
            If (nareas > 1) Then
                MsgBox("Please select only one group of rows to delete")
                GoTo done2
            End If

            grdData.GetLock()
            selCols = RangeSel.Cells.ColumnCount
            firstCol = RangeSel.Cells.Column
            lastCol = firstCol + selCols - 1
            selRows = RangeSel.Cells.RowCount
            firstRow = RangeSel.Cells.Row
            lastRow = firstRow + selRows - 1
            grdData.ReleaseLock()

            MsgBox("columns: " & selCols & "  rows: " & selRows)
            MsgBox("SCol: " & firstCol & "  SRow: " & firstRow & "  ECol: " & lastCol & "  ERow: " & lastRow)

            'the grid counts from 0, the data arrays from 1
            SRow = CShort(firstRow) + 1
            ERow = CShort(lastRow) + 1
            SCol = CShort(firstCol) + 1
            ECol = CShort(lastCol) + 1

            If XYErr Then ' both X and Y have uncertainities
                ' Only a selection starting in column A and covering every data column counts as a
                ' row deletion. Clicking row numbers selects whole rows, which meets this.
                EntireRowSel = (SCol = 1) And (ECol >= 4) ' a full four column row selection
            Else ' only Y has uncertainities 
                EntireRowSel = (SCol = 1) And (ECol >= 3) ' a full three column row selection
            End If

            If DataInProgram And EntireRowSel Then

                '
                ' if you have selected a range outside the number of data points which you
                ' currently have in X Y or sigmaY then just ignore the selection
                '
                If ERow > npts Then
                    MsgBox("At least one empty row is selected.  Please try again.")
                    GoTo done2
                End If
                '
                ' if you selected a subset of the data points to delete or all of them
                '
                If SRow = 1 And ERow = npts Then
                    ' all data will be deleted
                    retval = MsgBox("All data will be deleted", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Delete")
                    If retval = MsgBoxResult.Cancel Then GoTo done2
                    cleargrid()
                    cleardata(npts)
                ElseIf SRow = ERow Then
                    'one point is selected
                    myrange = "Data point " & Str(ERow) & " will be deleted"
                    retval = MsgBox(myrange, MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Delete")
                    If retval = MsgBoxResult.Cancel Then GoTo done2
                    ' Shifts later points down by one over the deleted point. The last old slot
                    ' keeps its value but is beyond npts.
                    For J = SRow To npts - 1
                        X(J) = X(J + 1)
                        Y(J) = Y(J + 1)
                        SIGMAY(J) = SIGMAY(J + 1)
                        If UserYerrInProgram Then sigfile(J) = sigfile(J + 1)
                        If XYErr Then SIGMAX(J) = SIGMAX(J + 1)
                        If UserXerrInProgram Then sigfileX(J) = sigfileX(J + 1)
                    Next J
                    npts = npts - 1
                    MsgBox("npts " & npts)
                Else
                    'more than one point is selected
                    myrange = "Data points " & Str(SRow) & " to " & Str(ERow) & " will be deleted"
                    'Ask if the user wants to delete the range
                    retval = MsgBox(myrange, MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Delete")
                    If retval = MsgBoxResult.Cancel Then GoTo done2
                    '
                    ' remove the range one point at a time
                    '
                    FirstDel = SRow
                    ' Deletes the range by shifting everything above it down once per deleted
                    ' point. With npts=10 and points 3..5 selected, three passes each move points
                    ' 4..10 down one, leaving npts=7.
                    For NDel = ERow - SRow + 1 To 1 Step -1
                        For J = FirstDel To npts - 1
                            X(J) = X(J + 1)
                            Y(J) = Y(J + 1)
                            SIGMAY(J) = SIGMAY(J + 1)
                            If UserYerrInProgram Then sigfile(J) = sigfile(J + 1)
                            If XYErr Then SIGMAX(J) = SIGMAX(J + 1)
                            If UserXerrInProgram Then sigfileX(J) = sigfileX(J + 1)
                        Next J
                        npts = npts - 1
                    Next NDel
                End If
                ' take care of the case where no data is left
                If npts = 0 Then
                    ' With all points gone the arrays and STOREDAT are emptied. Nptsold is passed
                    ' only to receive the zero.
                    cleardata(Nptsold)
                    cleargrid()
                    cmdEnterData.Enabled = True
                    FitDone = 0
                    CurrentDataSaved = 0
                    DataInProgram = False
                    mnuWindowPGPlot.Enabled = False
                    mnuWindowFit.Enabled = False
                    SetButton()
                Else
                    'If there is data then store the new npts and data
                    MsgBox("here")
                    STOREDAT.store_npts(npts, iput)
                    STOREDAT.store_xysig(X, Y, SIGMAY, KM, iput)
                    If UserYerrInProgram = True Then
                        STOREDAT.store_sigfile(sigfile, KM, iput)
                    End If
                    If XYErr Then STOREDAT.store_sigX(SIGMAX, KM, iput)
                    If UserXerrInProgram Then STOREDAT.store_sigfileX(sigfileX, KM, iput)
                    'Set ncols equal to the bigger of npts and ERow
                    grdData.GetLock()
                    ' The cell just below the larger of the old range end and the new point count
                    ' is made active before the grid is rebuilt. With npts 7 and ERow 5 this is
                    ' A8.
                    If npts > ERow Then
                        NCols = npts
                    Else
                        NCols = ERow
                    End If

                    myline = "A" & (NCols + 1)
                    MsgBox(myline)


                    'activate the cell below the data, then reload the data into the spreadsheet
                    Dim rgn2 As IRange = grdData.ActiveWorksheet.Cells(myline)
                    rgn2.Activate()
                    grdData.ReleaseLock()
                    cleargrid()
                    data2grid()
                    FitDone = 0
                    CurrentDataSaved = False
                    SetButton()
                End If

            End If 'EntireRowSel 
        End If ' Key pressed is the delete key
        Me.Focus()
done2:
    End Sub


    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        'TESTING CODE
        data2grid()


    End Sub

    Private Sub frmData_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        MsgBox("in GotFocus")
    End Sub
End Class
