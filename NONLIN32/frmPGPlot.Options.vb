' Event handlers for the plot-options form turn radio-button choices and text-box entries into
' shared plotting settings: error bars, axis type, orientation, size, fit-function display, axis
' limits, labels and title. Each option group is a control array, and GetIndex maps the clicked
' button to a setting. Error-bar and axis-type changes end by calling ScaleAxis, so the axis
' scaling follows the new mode. Numeric boxes are parsed on Leave by trapreal or trapint, and a
' stored limit changes only when the parse succeeds. Text labels and the title are copied to
' shared variables on Leave.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices
Imports System
Partial Friend Class frmPGPlot
	Inherits System.Windows.Forms.Form



#Region "Control arrays"
    Private Sub optYEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optYEbars.CheckedChanged
        ' CheckedChanged fires both for the button being cleared and for the one being set, so
        ' this test applies the setting once, for the newly checked button.
        If eventSender.Checked Then
            Dim Index As Short = optYEbars.GetIndex(eventSender)

            ' Index 1 leaves pgYEbarAuto untouched, so an earlier manual or auto choice still
            ' holds if bars are switched on again.
            Select Case Index
                Case 0 'Yes, use SIGMAY
                    pgYEbarOn = True
                    pgYEbarAuto = False
                Case 1 'no, ignore them
                    pgYEbarOn = False
                Case 2 ' Auto, with SKIP
                    pgYEbarOn = True
                    pgYEbarAuto = True
            End Select

            ' The axes are rescaled after every change, because error bars can affect the range
            ' that needs to be shown.
            ScaleAxis()
        End If
    End Sub
    Private Sub optGrTyp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optGrTyp.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optGrTyp.GetIndex(eventSender)
            Dim N2, N3, N4 As Short
            Dim errmsg As String

            ' The three buttons map to LocalLinLog = Index + 1, giving 1 for linear, 2 for
            ' semi-log and 3 for log-log. Log choices go through the positivity checks first.
            If Index = 0 Then
                LocalLinLog = 1

            ElseIf Index = 1 Or Index = 2 Then 'semilog or log-log plot
                ' The whole arrays are passed and the data are held 1-based. On return N3
                ' = 1 flags a Y value <= 0 and N2 = 1 an X value <= 0, as the messages below
                ' state.
                Call trapzero(X, Y, SIGMAY, 2, npts, KM, N2, N3, N4)
                ' Both log types need every Y value above zero. Checking button 0 raises
                ' CheckedChanged for it, which reruns this handler with Index 0, and that run sets
                ' linear mode and rescales before this one exits.
                If N3 = 1 Then
                    'can't take log of value <= 0
                    errmsg = "At least one Y value is <= 0, so the logarithm is not defined."
                    errmsg &= "  Therefore the program cannot plot a semi-log or log-log graph."
                    MsgBox(errmsg)
                    optGrTyp(0).Checked = True
                    LocalLinLog = 1
                    Exit Sub
                End If
                ' A semi-log plot takes the log of Y only, so it skips the X test below.
                If Index = 1 Then GoTo okay
                If Index = 2 Then
                    ' A log-log plot also needs every X value above zero. On failure it falls back
                    ' to linear in the same way as the Y check.
                    If N2 = 1 Then
                        'can't take log of value <= 0
                        errmsg = "At least one X value is <= 0, so the logarithm is not defined."
                        errmsg &= "  Therefore the program cannot plot a log-log graph."
                        MsgBox(errmsg)
                        optGrTyp(0).Checked = True
                        LocalLinLog = 1
                        Exit Sub
                    End If
                End If
okay:
            End If
            ' Index 0 arrives here directly and gives 1. Indexes 1 and 2 arrive only after passing
            ' their checks.
            LocalLinLog = Index + 1
            Call ScaleAxis()
        End If
    End Sub
    Private Sub optOrient_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOrient.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optOrient.GetIndex(eventSender)

            ' The sender is already checked, so setting Checked again here raises no further
            ' event.
            If Index = 0 Then
                KOrient = KPortrait
                optOrient(0).Checked = True
            ElseIf Index = 1 Then
                KOrient = KLandscape
                optOrient(1).Checked = True
            End If
        End If
    End Sub
    Private Sub optPlotFF_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlotFF.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optPlotFF.GetIndex(eventSender)

            If Index = 0 Then
                PGPlotFitFunc = True
                optPlotFF(0).Checked = True
            ElseIf Index = 1 Then
                PGPlotFitFunc = False
                optPlotFF(1).Checked = True
            End If
        End If
    End Sub
    Private Sub optSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSize.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optSize.GetIndex(eventSender)

            ' KSize takes one of two constants, chosen by which size button was checked.
            If Index = 0 Then
                KSize = KSmall
            ElseIf Index = 1 Then
                KSize = KLarge
            End If
        End If
    End Sub
#End Region
    Private Sub txtNErr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNErr.Click
        ' Clicking selects the whole entry, so typing replaces the old value.
        txtNErr.SelectionStart = 0
        txtNErr.SelectionLength = VB.Len(txtNErr.Text)
    End Sub

    ''' <summary>
    ''' This validates N, the skip count used with automatic error bars. It accepts a whole number
    ''' from 1 to npts. Any other entry restores the last good value and returns focus to the box.
    ''' </summary>
    Private Sub txtNErr_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNErr.Leave
        Dim I, ierr As Short
        Dim teststr, errmsg As String
        Dim holdstr As New VB6.FixedLengthString(50)

        '...check for data entry error
        I = 0
        ' The fixed-length string pads or cuts the entry to 50 characters before parsing.
        holdstr.Value = txtNErr.Text
        Call trapint(holdstr.Value, ierr, I)
        If I = 1 Or ierr <= 0 Then
            '...data entry error encountered
            teststr = "Data Entry Error, please try again"
            MsgBox(teststr)
            ' Max keeps the restored value at 1 or more, even if IEbarSkip is still zero or
            ' negative.
            txtNErr.Text = Str(LSLIN.Max(IEbarSkip, 1))
            Call txtNErr.Focus()
            ' Str puts a leading space before positive numbers, so starting the selection at 1
            ' skips that space.
            txtNErr.SelectionStart = 1
            txtNErr.SelectionLength = VB.Len(txtNErr.Text)
        Else
            '...user-entered data ok
            If ierr > npts Then
                errmsg = "N cannot be set to a value greater than "
                errmsg &= "the number of data points." & vbCrLf
                errmsg = errmsg & "There are currently " & Str(npts)
                errmsg &= " data points to be plotted."
                MsgBox(errmsg)
                txtNErr.Text = Str(LSLIN.Max(IEbarSkip, 1))
                Call txtNErr.Focus()
                txtNErr.SelectionStart = 1
                txtNErr.SelectionLength = VB.Len(txtNErr.Text)
            Else
                IEbarSkip = ierr
            End If
        End If
	End Sub
	
	Private Sub txtNote1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNote1.TextChanged
		' Typing a note selects the first note option, so the note is used without a separate
		' click.
		optNote(0).Checked = True
	End Sub
	
	Private Sub txtTitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTitle.TextChanged
		' Any text other than the default placeholder locks the title and ticks the lock box, and
		' clearing back to the placeholder unlocks it.
		If txtTitle.Text = "graph title" Then
			LockTL = False
			chkLockTL.CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			LockTL = True
			chkLockTL.CheckState = System.Windows.Forms.CheckState.Checked
		End If
	End Sub
	
	Private Sub txtTitle_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTitle.Leave
		' The title reaches the shared variable only when focus leaves the box, not on each
		' keystroke.
		title = txtTitle.Text
	End Sub
	
	Private Sub txtXAxis_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXAxis.Leave
		XLabel = txtXAxis.Text
	End Sub
	
	Private Sub txtXMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXMax.Leave
		Dim errflg As Short
		Dim holdstr As New VB6.FixedLengthString(50)
		Dim XMaxLocal As Single
		holdstr.Value = txtXMax.Text
		holdstr.Value = VB.Trim(holdstr.Value)
		' trapreal sets errflg to 1 on a parse failure. A bad entry is replaced by the current
		' XGrMax, so the box always shows the stored limit.
		Call trapreal(holdstr.Value, XMaxLocal, errflg)
		If errflg = 1 Then
			MsgBox("Data Entry Error, please try again.")
			errflg = 0
			txtXMax.Text = Str(XGrMax)
		Else
			XGrMax = XMaxLocal
			' On success the box is rewritten with Str, so it shows the stored number in standard
			' form rather than the raw text.
			txtXMax.Text = Str(XGrMax)
		End If
	End Sub
	
	Private Sub txtXMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXMin.Click
		' Starting the selection at 1 skips the leading space that Str writes before a positive
		' value.
		txtXMin.SelectionStart = 1
		txtXMin.SelectionLength = VB.Len(txtXMin.Text)
	End Sub
	
	Private Sub txtXMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXMin.Leave
		Dim errflg As Short
		Dim XMinLocal As Single
		Dim holdstr As New VB6.FixedLengthString(50)
		holdstr.Value = txtXMin.Text
		holdstr.Value = VB.Trim(holdstr.Value)
		Call trapreal(holdstr.Value, XMinLocal, errflg)
		' Unlike the other limit boxes, a failed minimum keeps the typed text and sends focus back
		' for correction, leaving XGrMin unchanged.
		If errflg <> 0 Then
			MsgBox("Data Entry Error, please try again.")
			errflg = 0
			Call txtXMin.Focus()
		Else
			XGrMin = XMinLocal
			txtXMin.Text = Str(XGrMin)
		End If
	End Sub
	
	Private Sub txtYAxis_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYAxis.Leave
		YLabel = txtYAxis.Text
	End Sub
	
	Private Sub txtYMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYMax.Leave
		Dim errflg As Short
		Dim YMaxLocal As Single
		Dim holdstr As New VB6.FixedLengthString(50)
		holdstr.Value = txtYMax.Text
		holdstr.Value = VB.Trim(holdstr.Value)
		Call trapreal(holdstr.Value, YMaxLocal, errflg)
		' This follows the same parse, restore and rewrite steps as the X maximum, here for
		' YGrMax.
		If errflg = 1 Then
			MsgBox("Data Entry Error, please try again.")
			errflg = 0
			txtYMax.Text = Str(YGrMax)
		Else
			YGrMax = YMaxLocal
			txtYMax.Text = Str(YGrMax)
		End If
	End Sub
	
	Private Sub txtYMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYMin.Leave
		Dim errflg As Short
		Dim YMinLocal As Single
		Dim holdstr As New VB6.FixedLengthString(50)
		holdstr.Value = txtYMin.Text
		holdstr.Value = VB.Trim(holdstr.Value)
		Call trapreal(holdstr.Value, YMinLocal, errflg)
		' Same handling for YGrMin: a failure restores the stored value, and a success stores it
		' and redisplays it.
		If errflg = 1 Then
			MsgBox("Data Entry Error, please try again.")
			errflg = 0
			txtYMin.Text = Str(YGrMin)
		Else
			YGrMin = YMinLocal
			txtYMin.Text = Str(YGrMin)
		End If
	End Sub
	
	Private Sub vsElasticInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vsElasticInfo.Click
		' The info box hides itself on a click, and also when it loses focus below.
		vsElasticInfo.Visible = False
	End Sub
	
	Private Sub vsElasticInfo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vsElasticInfo.Leave
		vsElasticInfo.Visible = False
	End Sub
	
	Private Sub vsElasticInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsElasticInfo.TextChanged
		
	End Sub
	
	Private Sub frmPGPlot_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		' The flag is cleared on any visibility change, whether the form is being shown or hidden.
		If frmPGPlotActive Then
			frmPGPlotActive = False
		End If
	End Sub
End Class
