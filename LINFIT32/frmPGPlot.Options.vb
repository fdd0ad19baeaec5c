Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPGPlot
    Inherits System.Windows.Forms.Form
    '*******************************************************************************
    '* frmPGPlot.frm -  General Graphics Options Form  PROGRAM UNIT NUMBER: 53     *
    '* v7.0.0      LATEST REVISION:  1/07/11                                       *
    '*******************************************************************************
    'CALLED BY:    frmMainInit
    '              frmGraph
    'CALLS TO:    (1)MAIN MODULE (PROGRAM UNIT 61)
    '             (2) LSLIN (Program Unit 39)
    'N          - NUMBER OF DATA POINTS
    'X() ---------- VECTOR HOLDING X COORDINATES OF EACH POINT
    'Y() ---------- VECTOR HOLDING Y COORDINATES OF EACH POINT
    'SIGMAY () -- STANDARD DEVIATION USED WITH CHI-SQUARE
    'pop-up menu as well as the main graphics plot options
    'KOrient  ----  Sets Landscape or Portait 0=Port, 1=Land
    'KSize ---- Sets Paper Size 0=A4, 1= US Letter
    'LockTL -- Setting for whether or not the plot title is locked

    Private Sub optYEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optYEbars.CheckedChanged
        ' Switching buttons also raises this event for the button being cleared. This guard skips
        ' that call, so ScaleAxis runs once per change.
        If eventSender.Checked Then

        Dim Index As Short = optYEbars.GetIndex(eventSender)
            Select Case Index
                Case 0
                    'ONLY SUPPRESS ABSURDLY LARGE 1-SIGMA VALUES
                    pgYEbarOn = True
                    pgYEbarAuto = False
                Case 1
                    'SUPRESS ALL ERROR BARS IN THE SGMAY AXIS
                    pgYEbarOn = False
                ' Index 2 turns error bars on in auto mode. Index 1 turns them off and leaves the
                ' auto flag as it was.
                Case 2
                    pgYEbarOn = True
                    pgYEbarAuto = True
            End Select
            ScaleAxis()
        End If
    End Sub

    Private Sub optGrTyp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optGrTyp.CheckedChanged
        ' Only the newly checked button is handled. This keeps the trap and the rescale from
        ' running for the button being cleared.
        If eventSender.Checked Then

            Dim Index As Short = optGrTyp.GetIndex(eventSender)
            Dim IWarn As Short
            'TRAPPING CODE AVOIDS ZERO FROM THE LOG AXES CALL
            'REDUNDANT HELP LATER WITH THE IF-ELSE STRUCTURE BELOW
            Dim KZERO, IZERAT As Short
            Dim Msg As String
            Select Case Index
                Case 0
                    LocalLinLog = 1
                Case 1, 2
                    ' Both semi-log and log-log need every Y above zero, so the Y check runs for
                    ' either. IWarn = 1 means a Y value is <= 0, and IZERAT = 1 means an X value
                    ' is <= 0.
                    Call LSLIN.trapzero(X(1), Y(1), SIGMAY(1), 2, npts, KM, IZERAT, IWarn, KZERO)
                    If IWarn = 1 Then
                        Msg = "At least one Y value is <= 0, so the logarithm is not defined."
                        Msg = Msg & "  Therefore the program cannot plot a semi-log or log-log graph."
                        MsgBox(Msg)
                        ' Checking the linear button runs this handler again for index 0, which
                        ' sets the linear type and rescales. Exit Sub then stops this call from
                        ' also applying the rejected index.
                        optGrTyp(0).Checked = True
                        LocalLinLog = 1
                        Exit Sub
                    End If
                    If Index = 1 Then
                        'DON'T NEED TO CHECK X VALUES FOR SEMILOG GRAPH
                        GoTo ExitOptGrTypSel
                    ElseIf Index = 2 Then
                        ' Only log-log puts X on a log scale, so the X result is checked for index
                        ' 2 alone.
                        If IZERAT = 1 Then
                            Msg = "At least one X value is <= 0, so the logarithm is not defined."
                            Msg = Msg & "  Therefore the program cannot plot a log-log graph."
                            MsgBox(Msg)
                            optGrTyp(0).Checked = True
                            LocalLinLog = 1
                            Exit Sub
                        End If
                    End If
            End Select
' Every accepted choice arrives here: index 0 by falling through, index 1 by the jump, index 2
' after its X check. The result is 1 for linear, 2 for semi-log and 3 for log-log.
ExitOptGrTypSel:    LocalLinLog = Index + 1
            ScaleAxis()
        End If
    End Sub

    Private Sub optOrient_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOrient.CheckedChanged
        If eventSender.Checked Then

        Dim Index As Short = optOrient.GetIndex(eventSender)
            Select Case Index
                Case 0
                    ' Index 0 sets KOrient to 1, which is landscape, and index 1 sets portrait
                    ' (0).
                    KOrient = 1
                    optOrient(0).Checked = True
                Case 1
                    KOrient = 0
                    optOrient(1).Checked = True
            End Select
        End If
    End Sub

    Private Sub optPlotFF_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlotFF.CheckedChanged
        If eventSender.Checked Then

        Dim Index As Short = optPlotFF.GetIndex(eventSender)
            Select Case Index
                Case 0
                    PGPlotFitFunc = True
                    optPlotFF(0).Checked = True
                Case 1
                    PGPlotFitFunc = False
                    optPlotFF(1).Checked = True
            End Select
        End If
    End Sub

    Private Sub optSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSize.CheckedChanged
        If eventSender.Checked Then

        Dim Index As Short = optSize.GetIndex(eventSender)
            Select Case Index
                Case 0
                    ' The button index equals KSize: 0 is A4, 1 is US Letter.
                    KSize = 0
                Case 1
                    KSize = 1
            End Select
        End If
    End Sub

    Private Sub txtNErr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNErr.Click
        'TRAP ALL THE ERROR SMASHING CHARACTERISTICS.
        txtNErr.SelectionStart = 0
        txtNErr.SelectionLength = Len(txtNErr.Text)
    End Sub

    Private Sub txtNErr_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNErr.Leave
        'A DISPLAY UPDATE TRAP IS NOT NEEDED SINCE THE SLIDER BAR WILL DO IT
        Dim IEBCHECK As Short
        Dim Msg As String
        Dim NERR As Short
        Dim Staging As New VB6.FixedLengthString(50)
        IEBCHECK = 0
        ' A fixed-length string of 50 pads shorter input with spaces and cuts longer input to 50
        ' characters before it is parsed.
        Staging.Value = txtNErr.Text
        Call LSLIN.trapint(Staging.Value, NERR, IEBCHECK)
        ' N must lie between 1 and npts. After an error the box is refilled from IEbarSkip, which
        ' changes only on a valid entry, and focus returns here.
        If IEBCHECK = 1 Or NERR <= 0 Then
            Msg = "Data Entry Error, please try again"
            MsgBox(Msg)
            txtNErr.Text = Str(LSLIN.Max(IEbarSkip, 1))
            txtNErr.Focus()
            ' Str puts a leading space before a non-negative number, so Str(3) gives " 3".
            ' Starting the selection at 1 selects just "3".
            txtNErr.SelectionStart = 1
            txtNErr.SelectionLength = Len(txtNErr.Text)
        ElseIf NERR > npts Then
            Msg = "N cannot be set to a value greater than "
            Msg = Msg & "the number of data points." & vbCrLf
            Msg = Msg & "There are currently " & Str(npts)
            Msg = Msg & " data points to be plotted."
            MsgBox(Msg)
            txtNErr.Text = Str(LSLIN.Max(IEbarSkip, 1))
            txtNErr.Focus()
            txtNErr.SelectionStart = 1
            txtNErr.SelectionLength = Len(txtNErr.Text)
        Else
            IEbarSkip = NERR
        End If
    End Sub

    Private Sub txtNote1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNote1.TextChanged
        'PG Note Selection is used to name the note text line.
        optNote(0).Checked = True
    End Sub

    Private Sub txtTitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTitle.TextChanged
        'Keyword to see if the title is locked or not
        If txtTitle.Text = "graph title" Then
            LockTL = False
            chkLockTL.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            LockTL = True
            chkLockTL.CheckState = System.Windows.Forms.CheckState.Checked
        End If
    End Sub

    Private Sub txtTitle_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTitle.Leave
        'PLOTTING TITLE FROM MENU
        title = txtTitle.Text
    End Sub

    Private Sub txtXAxis_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXAxis.Leave
        XLabel = txtXAxis.Text
        'OK - AXIS TITLE
    End Sub

    Private Sub txtXMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXMax.Leave
        'THIS TEXT BOX OVERRIDES THE SCIENTIFIC PRINT DEFINITION AND
        'TRAPS TO CONVERT THE ENTRY INTO A NUMBER
        Dim IerEN As Short
        Dim Staging As New VB6.FixedLengthString(50)
        Staging.Value = txtXMax.Text
        Staging.Value = Trim(Staging.Value)
        Dim XGMXP As Single
        Call LSLIN.trapreal(Staging.Value, XGMXP, IerEN)
        If IerEN = 1 Then
            MsgBox("Data Entry Error, please try again.")
            IerEN = 0
            ' A bad entry is replaced by the last accepted limit.
            txtXMax.Text = Str(XGrMax)
        Else
            XGrMax = XGMXP
            ' The accepted value is written back through Str, so the box shows the limit as
            ' stored; "1e3" becomes " 1000".
            txtXMax.Text = Str(XGrMax)
        End If
    End Sub

    Private Sub txtXMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXMin.Click
        'TRAP ALL THE ERROR SMASHING CHARACTERISTICS.
        txtXMin.SelectionStart = 1
        txtXMin.SelectionLength = Len(txtXMin.Text)
    End Sub

    Private Sub txtXMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXMin.Leave
        'THIS TEXT BOX OVERRIDES THE SCIENTIFIC PRINT DEFINITION AND
        'TRAPS TO CONVERT THE ENTRY INTO A NUMBER
        Dim IerEN As Short
        Dim Staging As New VB6.FixedLengthString(50)
        Staging.Value = txtXMin.Text
        Staging.Value = Trim(Staging.Value)
        Dim XGMNP As Single
        Call LSLIN.trapreal(Staging.Value, XGMNP, IerEN)
        ' Unlike the other limits, a bad entry stays in the box and focus returns to it.
        If IerEN <> 0 Then
            MsgBox("Data Entry Error, please try again.")
            IerEN = 0
            txtXMin.Focus()
        Else
            XGrMin = XGMNP
            txtXMin.Text = Str(XGrMin)
        End If
    End Sub

    Private Sub txtYAxis_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYAxis.Leave
        YLabel = txtYAxis.Text
    End Sub

    Private Sub txtYMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYMax.Leave
        'THIS TEXT BOX OVERRIDES THE SCIENTIFIC PRINT DEFINITION AND
        'TRAPS TO CONVERT THE ENTRY INTO A NUMBER
        Dim IerEN As Short
        Dim Staging As New VB6.FixedLengthString(50)
        Staging.Value = txtYMax.Text
        Staging.Value = Trim(Staging.Value)
        Dim YGMXP As Single
        Call LSLIN.trapreal(Staging.Value, YGMXP, IerEN)
        If IerEN = 1 Then
            MsgBox("Data Entry Error, please try again.")
            IerEN = 0
            txtYMax.Text = Str(YGrMax)
        Else
            YGrMax = YGMXP
            txtYMax.Text = Str(YGrMax)
        End If
    End Sub

    Private Sub txtYMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYMin.Leave
        'THIS TEXT BOX OVERRIDES THE SCIENTIFIC PRINT DEFINITION AND
        'TRAPS TO CONVERT THE ENTRY INTO A NUMBER
        Dim IerEN As Short
        Dim Staging As New VB6.FixedLengthString(50)
        Staging.Value = txtYMin.Text
        Staging.Value = Trim(Staging.Value)
        Dim YGMNP As Single
        Call LSLIN.trapreal(Staging.Value, YGMNP, IerEN)
        If IerEN = 1 Then
            MsgBox("Data Entry Error, please try again.")
            IerEN = 0
            txtYMin.Text = Str(YGrMin)
        Else
            YGrMin = YGMNP
            txtYMin.Text = Str(YGrMin)
        End If
    End Sub

    Private Sub vsElasticInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vsElasticInfo.Click
        ' The info box is hidden when clicked or when it loses focus.
        vsElasticInfo.Visible = False
    End Sub
    Private Sub vsElasticInfo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vsElasticInfo.Leave
        vsElasticInfo.Visible = False
    End Sub
    Private Sub vsElasticInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsElasticInfo.TextChanged
    End Sub

    Private Sub frmPGPlot_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If frmPGPlotActive = True Then
            ' The flag is cleared whenever the form is shown or hidden.
            frmPGPlotActive = False
        End If
    End Sub

#Region "User Defined Types"
    ''--------------------------------------------------
    ''EXECUTE COMMANDS
    Private Structure PROCESS_INFORMATION
        ''' <summary>
        ''' Handles and IDs are 32-bit fields in the order of the Win32 PROCESS_INFORMATION
        ''' structure.
        ''' </summary>
        Dim hProcess As Integer
        Dim hThread As Integer
        Dim dwProcessID As Integer
        Dim dwThreadID As Integer
    End Structure

    ''' <summary>
    ''' Field order and widths match the Win32 structure of the same name. They must not be
    ''' reordered if it is passed to the API.
    ''' </summary>
    Private Structure STARTUPINFO
        Dim cb As Integer
        Dim lpReserved As String
        Dim lpDesktop As String
        Dim lpTitle As String
        Dim dwX As Integer
        Dim dwY As Integer
        Dim dwXSize As Integer
        Dim dwYSize As Integer
        Dim dwXCountChars As Integer
        Dim dwYCountChars As Integer
        Dim dwFillAttribute As Integer
        Dim dwFlags As Integer
        Dim wShowWindow As Short
        Dim cbReserved2 As Short
        Dim lpReserved2 As Integer
        Dim hStdInput As Integer
        Dim hStdOutput As Integer
        Dim hStdError As Integer
    End Structure

#End Region
End Class
