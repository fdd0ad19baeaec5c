' Sets up and drives a plotting setup form that shares its state through program-wide variables.
' Load fills the option lists and sets defaults once. Activated runs each time the form comes
' forward: it refreshes the data, error and fit values through the store_ routines, decides which
' error-bar and fit-function options are allowed, and autoscales the axes unless the ranges are
' locked. The other handlers copy the user's choices back into the shared flags. They also let the
' annotation label be dragged within the plot outline, save the plot and configuration files, and
' switch to other windows.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPGPlot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every activation, but the frmPGPlotActive guard makes the body run once until that
    ''' flag is cleared elsewhere. The order matters: data, errors and fit values are refreshed
    ''' first, then the derived arrays are built, then the option buttons are set, and the
    ''' autoscaling at the end reads all of them.
    ''' </summary>
    Private Sub frmPGPlot_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim j As Short
        If frmPGPlotActive Then Exit Sub
        ' A second or later showing hides the initial information box, so it appears only on the
        ' first display unless reopened from the Help menu.
        If ModeSet Then EBarOn = True
        If PGPlotAlreadyShown Then
            vsElasticInfo.Visible = False
        End If
        PGPlotAlreadyShown = True

        'The following line just helps clean up problem, 
        'example: Go to Spreadsheet, set Xerrs in, do fit, look at PGPlot then look at spreadsheet then back to PGPlot.
        'PGPlot (before this next line) still included Xerrs
        store_mode(MODE, imode, Yerr, 1, False)
        ' Each store_ call passes a final argument of 1, and these calls come before any array
        ' below is sized or read.
        store_npts(npts, 1)
        store_KM(KM, 1)
        store_xysig(X, Y, SIGMAY, KM, 1)
        store_chisq(CHISQ, 1)

        ' ReDim with no Preserve gives a fresh zero-filled array of KM+1 elements, so any earlier
        ' Y error-bar values are discarded.
        ReDim YEbar(KM)

        If XYErr Then
            store_modeX(imodeX, Xerr, 1, False)
            store_sigX(SIGMAX, KM, 1)
        Else
            ' Without X errors SIGMAX becomes all zeros, so the X autoscale below adds no
            ' error-bar width.
            ReDim SIGMAX(KM) 'only need to do this if no x-errors at all
        End If

        ' Sigfit holds the Y errors used for autoscaling. With MODE 0 each error is scaled by the
        ' square root of CHISQ, for example SIGMAY(j)=0.5 and CHISQ=4 give 0.5*2=1.0. The loop
        ' runs from 1 to npts, so npts must not exceed KM.
        ReDim Sigfit(KM)
        For j = 1 To npts
            If MODE = 0 Then
                Sigfit(j) = SIGMAY(j) * System.Math.Sqrt(CHISQ)
            Else
                Sigfit(j) = SIGMAY(j)
            End If
        Next j
        ' Puts back the default cursor, which mnuWindowSpread_Click sets to the wait cursor before
        ' leaving this form.
        Cursor = System.Windows.Forms.Cursors.Default
        If UserYerrInProgram Then
            ' If there are no user-supplied errors, the array is cleared to zeros of the current
            ' size so it is never left sized for an older data set.
            store_sigfile(sigfile, KM, 1)
        Else
            ReDim sigfile(KM)
        End If
        If UserXerrInProgram Then
            store_sigfileX(sigfileX, KM, 1)
        Else
            ReDim sigfileX(KM)
        End If

        ' In VB And binds tighter than Or. The test therefore reads: MODE=-1, or (MODE=0 And
        ' FitDone), or (MODE=1 And imode=1), or imode=2, or (imode=3 And UserYerrInProgram).
        If (MODE = -1) Or (MODE = 0) And FitDone Or (MODE = 1 And imode = 1 Or imode = 2 Or imode = 3 And UserYerrInProgram) Then
            fraYEbars.Enabled = True
            For j = 0 To 2
                optYEbars(j).Enabled = True
            Next j
            ' Option index 0 means error bars on with manual sizing, 1 means off, and 2 means on
            ' with automatic sizing, matching optXEbars_CheckedChanged.
            If EBarOn Then
                pgYEbarOn = True
                If pgYEbarAuto Then
                    optYEbars(2).Checked = True
                Else
                    optYEbars(0).Checked = True
                End If
            Else
                optYEbars(1).Checked = True
                pgYEbarOn = False
            End If
        Else
            pgYEbarOn = False
            fraYEbars.Enabled = False
            For j = 0 To 2
                optYEbars(j).Enabled = False
            Next j
            optYEbars(1).Checked = True
        End If

        ' If XYErr and ModeXSet are true but imodeX fails the inner test, no X option is changed,
        ' and pgXEbarOn keeps its earlier value.
        If XYErr And ModeXSet Then
            If (imodeX = 1) Or (imodeX = 2) Or (imodeX = 3 And UserXerrInProgram) Then
                fraXEbars.Enabled = True
                For j = 0 To 2
                    optXEbars(j).Enabled = True
                Next
                pgXEbarOn = True
                If pgXEbarAuto Then
                    optXEbars(2).Checked = True
                Else
                    optXEbars(0).Checked = True
                End If
            End If
        Else
            fraXEbars.Enabled = False
            For j = 0 To 2
                optXEbars(j).Enabled = False
            Next j
            pgXEbarOn = False
        End If

        ' Unless titles are locked, the title and labels are reloaded each activation, and blank
        ' text is replaced with placeholder text before it is shown.
        If Not LockTL Then
            store_graph(title, XLabel, YLabel, XGrMin1, XGrMax1, YGrMin1, YGrMax1, 1)
            If VB.Trim(title) = "" Then title = "graph title"
            If VB.Trim(XLabel) = "" Then XLabel = "x axis"
            If VB.Trim(YLabel) = "" Then YLabel = "y axis"
            txtTitle.Text = title
            txtXAxis.Text = XLabel
            txtYAxis.Text = YLabel
        End If

        ' ebarX and ebarY turn the Boolean error-bar flags into 0 or 1 for AutoscalePG.
        Dim LL As Short
        If Not LockR Then
            If pgXEbarOn = True Then
                ebarX = 1
            Else
                ebarX = 0
            End If
            If pgYEbarOn = True Then
                ebarY = 1
            Else
                ebarY = 0
            End If
            ' A nonzero LocalLinLog, the form's own axis-type choice, takes precedence over the
            ' program-wide ILinLog. Load sets it to 0, so the first activation uses ILinLog.
            If LocalLinLog = 0 Then
                LL = ILinLog
            Else
                LL = LocalLinLog
            End If
            ' The seventh AutoscalePG argument is 0 or 1 for each axis. LL=1 passes 0 for both
            ' axes, LL=2 passes 1 only for Y, and LL=3 passes 1 for both. The matching optGrTyp
            ' button is LL-1. Any other LL leaves the ranges untouched, yet the text boxes below
            ' are still rewritten.
            If LL = 1 Then
                AutoscalePG(X(1), SIGMAX(1), npts, KM, XGrMin, XGrMax, 0, ebarX)
                AutoscalePG(Y(1), Sigfit(1), npts, KM, YGrMin, YGrMax, 0, ebarY)
                optGrTyp(0).Checked = True
            ElseIf LL = 2 Then
                AutoscalePG(X(1), SIGMAX(1), npts, KM, XGrMin, XGrMax, 0, ebarX)
                AutoscalePG(Y(1), Sigfit(1), npts, KM, YGrMin, YGrMax, 1, ebarY)
                optGrTyp(1).Checked = True
            ElseIf LL = 3 Then
                AutoscalePG(X(1), SIGMAX(1), npts, KM, XGrMin, XGrMax, 1, ebarX)
                AutoscalePG(Y(1), Sigfit(1), npts, KM, YGrMin, YGrMax, 1, ebarY)
                optGrTyp(2).Checked = True
            End If
            ' Storing LL here means later activations keep this axis type even if ILinLog changes.
            LocalLinLog = LL
            txtXMin.Text = Form2B(XGrMin)
            txtXMax.Text = Form2B(XGrMax)
            txtYMin.Text = Form2B(YGrMin)
            txtYMax.Text = Form2B(YGrMax)
        End If

        If FitDone Then
            PGPlotFitFunc = True
            fraFitFunc.Enabled = True
            optPlotFF(0).Enabled = True
            optPlotFF(1).Enabled = True
            optPlotFF(0).Checked = True
            ' The fit function and its parameters are refreshed only when a fit exists. Otherwise
            ' the fit-function options are disabled and set to "off".
            store_FitFunc(JFitFunc, NTOT, NCON, IA, 1)
            store_FitParam(AA, Sigfia, 1)
        Else
            PGPlotFitFunc = False
            optPlotFF(1).Checked = True
            optPlotFF(0).Enabled = False
            optPlotFF(1).Enabled = False
            fraFitFunc.Enabled = False
        End If

        If EnableFit() Then
            mnuWindowFit.Enabled = True
        Else
            mnuWindowFit.Enabled = False
        End If

        ' From here on, errors are ignored, so a focus call that fails cannot stop frmPGPlotActive
        ' from being set.
        On Error Resume Next
        If PGPlotAlreadyShown Then txtTitle.Focus()
        vsElasticInfo.Focus()
        frmPGPlotActive = True
    End Sub


    ''' <summary>
    ''' Any key hides the information box. The character is written back unchanged, and only a zero
    ''' code is marked handled.
    ''' </summary>
    Private Sub frmPGPlot_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If vsElasticInfo.Visible = True Then vsElasticInfo.Visible = False
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Runs once before the first Activated event, so the defaults set here, such as pgYEbarAuto
    ''' and the lock flags, are what that first activation reads.
    ''' </summary>
    Private Sub frmPGPlot_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim j As Short
        PlotSecDataSet = False

        If Program = "LIN" Then
            Icon = New System.Drawing.Icon(VBFitPath & "linfit.ico")
            Me.Text = "Linfit: PGPlot graph setup"
            ProgName = "Linfit "
        ElseIf Program = "NON" Then
            Icon = New System.Drawing.Icon(VBFitPath & "nonlin.ico")
            Me.Text = "Nonlin: PGPlot graph setup"
            ProgName = "Nonlin "
        End If
        ' LocalLinLog is cleared so Activated falls back to ILinLog. ILinLog is raised to at least
        ' 1 so that fallback selects one of the handled axis types.
        LocalLinLog = 0 'reinitialize before use. LocalLinLog can be 1,2,3
        If ILinLog < 1 Then ILinLog = 1
        If ModeSet Then EBarOn = True

        Dim LeftTw As Short, WidTw As Short, TopTw As Short, HeiTw As Short
        ' The position is worked out in twips from the title label. For example, with Left 120 and
        ' Width 1500, Left becomes 120+(1500-120)/3 = 580 twips.
        LeftTw = VB6.PixelsToTwipsX(lblTitle.Left)
        WidTw = VB6.PixelsToTwipsX(lblTitle.Width)
        TopTw = VB6.PixelsToTwipsY(lblTitle.Top)
        HeiTw = VB6.PixelsToTwipsY(lblTitle.Height)
        With vsElasticInfo
            .Left = VB6.TwipsToPixelsX(LeftTw + (WidTw - LeftTw) / 3)
            .Top = VB6.TwipsToPixelsY(TopTw + System.Math.Abs(TopTw - HeiTw) / 2)
            .Height = VB6.TwipsToPixelsY(4100) 'about 22 lines
        End With

        Dim msg As String
        msg = "The PGPlot screen lets you edit, view, and print high-quality "
        msg = msg & "PostScript graphs.  Note that there is a choice of "
        msg = msg & "sizes: Landscape/Small and Portrait/Small are convenient "
        msg = msg & "for taping into lab books." & vbCrLf & vbCrLf

        msg = msg & "Choose Print Graph (Postscript) to send the graph to a PostScript Printer." & vbCrLf & vbCrLf

        msg = msg & "Choose Print Graph (GSView) to allow printing to non-PostScript "
        msg = msg & "printers--for example, most InkJet printers.  (Note: "
        msg = msg & "This feature works only if GSView is installed on "
        msg = msg & "this computer.)" & vbCrLf & vbCrLf

        msg = msg & "GSView and PGPlot screen graphs are separate programs, "
        msg = msg & "and must be closed separately, for example by clicking "
        msg = msg & "the top right button." & vbCrLf & vbCrLf

        msg = msg & "Please see the online help (Help menu/PGPlot help) "
        msg = msg & "for more information." & vbCrLf & vbCrLf

        msg = msg & "Click anywhere on this message or strike any key "
        msg = msg & "and it will disappear.  Choose Help/Display "
        msg = msg & "initial Information message and it will reappear."
        vsElasticInfo.Text = msg
        ' The box is made three quarters of the form's width. SelectionStart 1 moves the caret off
        ' the start of the text.
        vsElasticInfo.Width = 0.75 * Width
        vsElasticInfo.SelectionStart = 1

        LockTL = False
        LockR = False

        MinorTickX = 0
        MinorTickY = 0
        ' Each combo list is filled in a fixed order, and the default text is taken by index, so
        ' reordering items changes the defaults.
        cboXMTicks.Items.Insert(0, "Automatic")
        cboXMTicks.Items.Insert(1, "On")
        cboXMTicks.Items.Insert(2, "Off")
        cboXMTicks.Text = VB6.GetItemString(cboXMTicks, 0)
        cboYMTicks.Items.Insert(0, "Automatic")
        cboYMTicks.Items.Insert(1, "On")
        cboYMTicks.Items.Insert(2, "Off")
        cboYMTicks.Text = VB6.GetItemString(cboYMTicks, 0)

        IPointStyle = 6
        cboPoint.Items.Insert(0, "Hollow square")
        cboPoint.Items.Insert(1, "Small dot")
        cboPoint.Items.Insert(2, "Large dot")
        cboPoint.Items.Insert(3, "Solid square")
        cboPoint.Items.Insert(4, "Solid triangle")
        cboPoint.Items.Insert(5, "Solid circle")
        cboPoint.Text = VB6.GetItemString(cboPoint, 0)

        ' ISecPointStyle starts at 16. The text shown is item 3 of cboPoint, not cboSecPoint, and
        ' both lists hold the same entries, so it reads "Solid square".
        ISecPointStyle = 16
        cboSecPoint.Items.Insert(0, "Hollow square")
        cboSecPoint.Items.Insert(1, "Small dot")
        cboSecPoint.Items.Insert(2, "Large dot")
        cboSecPoint.Items.Insert(3, "Solid square")
        cboSecPoint.Items.Insert(4, "Solid triangle")
        cboSecPoint.Items.Insert(5, "Solid circle")
        cboSecPoint.Text = VB6.GetItemString(cboPoint, 3)

        ' The four legend boxes get a seventh entry, "none", which is their default.
        For j = 0 To 3
            cboLegend(j).Items.Insert(0, "Hollow square")
            cboLegend(j).Items.Insert(1, "Small dot")
            cboLegend(j).Items.Insert(2, "Large dot")
            cboLegend(j).Items.Insert(3, "Solid square")
            cboLegend(j).Items.Insert(4, "Solid triangle")
            cboLegend(j).Items.Insert(5, "Solid circle")
            cboLegend(j).Items.Insert(6, "none")
            cboLegend(j).Text = VB6.GetItemString(cboLegend(j), 6)
        Next j

        IFont = 1
        cboFont.Items.Insert(0, "Normal")
        cboFont.Items.Insert(1, "Roman")
        cboFont.Items.Insert(2, "Italic")
        cboFont.Items.Insert(3, "Script")
        cboFont.Text = VB6.GetItemString(cboFont, 0)

        PlotLineStyle = 1
        secPlotLineStyle = 1
        cboLineStyle.Items.Insert(0, "solid line")
        cboLineStyle.Items.Insert(1, "dashed line")
        cboLineStyle.Items.Insert(2, "dotted line")
        cboLineStyle.Items.Insert(3, "dash-dot-dash-dot")
        cboLineStyle.Items.Insert(4, "dash-dot-dot-dot")
        cboLineStyle.Text = VB6.GetItemString(cboLineStyle, 0)
        cboSecLineStyle.Items.Insert(0, "solid line")
        cboSecLineStyle.Items.Insert(1, "dashed line")
        cboSecLineStyle.Items.Insert(2, "dotted line")
        cboSecLineStyle.Items.Insert(3, "dash-dot-dash-dot")
        cboSecLineStyle.Items.Insert(4, "dash-dot-dot-dot")
        cboSecLineStyle.Text = VB6.GetItemString(cboSecLineStyle, 0)

        msg = "This screen allows two data sets and fitting functions to be plotted.  To plot two data sets:" & vbCrLf & "--  Read first data set into program, do a fit if desired." & vbCrLf & "--  On this screen, press the ""Get Second Data Set"" button." & vbCrLf & "Go back to the data screen or spreadsheet, read in another data set, and do a fit if desired.  Both data sets should now appear on the PGPlot graph." & vbCrLf & vbCrLf & "NOTE:  BE SURE that the axes ranges on the PGPlot tab include both sets of data.  Adjust if necessary and check the Lock Ranges box."
        lblPGSecInfo.Text = msg

        ' The first error-bar option is checked here. That sets IEbarSkip to 1 through
        ' optEBarOpt_CheckedChanged, and the next line sets it again directly.
        optEBarOpt(0).Checked = True
        IEbarSkip = 1
        KOrient = 0
        KSize = 0
        optOrient(1).Checked = True
        optSize(1).Checked = True

        msg = "See More Options tab for additional "
        msg = msg & "error bar and other options.  Other tabs "
        msg = msg & "allow annotations, and plotting extra data and functions."
        msg = msg & "  See Help for details."
        lblInfo.Text = msg
        pgYEbarAuto = True
        pgXEbarAuto = True

        msg = "To annotate a graph:" & vbCrLf & "  -- Position note box on yellow graph outline with mouse" & vbCrLf & "  -- Enter up to 4 lines of text (short lines are best)" & vbCrLf & "  -- Include legend (data point style) if desired" & vbCrLf & "  -- See on-line help for superscripts/subscripts/Greek letters" & vbCrLf & "  -- Be sure Graph Annotation is On"
        lblNoteInfo.Text = msg
        NoteOn = False
        optNote(1).Checked = True

        ' These Ghost, GSV and caption defaults match what mnuGhost_Click sets.
        ScreenPlotEnterPressed = True
        mnuGhost.Checked = True
        Ghost = True
        GSV = False
        cmdGS.Text = "Print Graph (&GhostScript)"
    End Sub

    ''' <summary>
    ''' Setting PGPlotAlreadyShown ensures the next activation hides the information box. The home
    ''' form is then shown again.
    ''' </summary>
    Private Sub frmPGPlot_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        PGPlotAlreadyShown = True 'added 28-Jun-2002
        Call frmHome.Show()
    End Sub

    ''' <summary>
    ''' MouseX and MouseY store the negated grab point inside the label, so Offset in MouseMove
    ''' subtracts it and the label keeps the same point under the cursor.
    ''' </summary>
    Private Sub lblNote_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNote.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            Dragging = True
            'SET MOUSEX TO THE CURRENT MOUSE POSITION
            MouseX = -eventArgs.X
            MouseY = -eventArgs.Y

            Dim clipL, clipT, clipW, clipH As Integer 'for use in clipping cursor

            ' The clip area is the plot outline shrunk by the note's size and shifted by half of
            ' it. For example, a plot at (20,30) sized 400x300 with a 100x40 note gives
            ' (70,50,300,260).
            clipL = lblPlot.Location.X + lblNote.Width / 2
            clipT = lblPlot.Location.Y + lblNote.Height / 2
            clipW = lblPlot.Width - lblNote.Width
            clipH = lblPlot.Height - lblNote.Height

            Dim Cr As Rectangle
            Cr = New Rectangle(clipL, clipT, clipW, clipH)
            With Me
                ' Cursor.Clip uses screen coordinates, so the form-relative rectangle is converted
                ' first.
                Cursor.Clip = .RectangleToScreen(Cr)
                lblNote.Invalidate()
            End With
        End If
    End Sub

    ''' <summary>
    ''' The mouse position is turned into form coordinates and shifted by the stored negative grab
    ''' offset. For example, a mouse at (200,150) with a grab at (10,5) places the label at
    ''' (190,145).
    ''' </summary>
    Private Sub lblNote_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNote.MouseMove
        Dim pointMove As System.Drawing.Point 'a point to reset location of note
        If Dragging Then
            pointMove = New System.Drawing.Point 'this is needed for Assignment
            pointMove = Me.PointToClient(System.Windows.Forms.Control.MousePosition)
            pointMove.Offset(MouseX, MouseY)
            lblNote.Location = pointMove
        End If
    End Sub

    ''' <summary>
    ''' r is an empty rectangle, and assigning it to Cursor.Clip removes the cursor confinement set
    ''' in MouseDown.
    ''' </summary>
    Private Sub lblNote_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblNote.MouseUp
        Dim r As System.Drawing.Rectangle
        If Dragging Then
            Dragging = False
            Me.Capture = False           'CLEAR MOUSE CAPTURE
            Cursor.Clip = r 'RESTORE CURSOR RECTANGLE
            lblNote.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Writes two files: the plot data file, whose name is built from the chosen name, and the
    ''' configuration, which goes to the chosen name itself. Any runtime error jumps to CancelError.
    ''' </summary>
    Public Sub mnuFileSaveConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveConfig.Click
        Dim ClName As String, Outl As String, dotpos As Integer
        Dim DummyStr2 As String
        'Here, filenames are handled in less convenient way to make sure order
        'different than for frmData routine.  PGPlot file is saved under selected name,
        'but lin/nonlin cfg file is saved under title name
        On Error GoTo CancelError
        cmDlgPGSave.Filter = "All Files (*.*)|*.*|Configuration Files (*.cfg)|*.cfg"
        ' FilterIndex is 1-based, so 2 preselects the configuration-file filter.
        cmDlgPGSave.FilterIndex = 2
        Dim result As System.Windows.Forms.DialogResult = cmDlgPGSave.ShowDialog()
        If (result = System.Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If
        ClName = cmDlgPGSave.FileName
        ' The cut is made at the first dot after the last folder separator. For example,
        ' C:\lab.2\run.cfg gives C:\lab.2\run.dat.
        dotpos = InStr(InStrRev(ClName, IO.Path.DirectorySeparatorChar) + 1, ClName, ".")
        Dim SCopy As String
        ' If the file name has no dot, .dat is added to the whole name, so C:\lab\run gives
        ' C:\lab\run.dat.
        If dotpos Then
            SCopy = VB.Left(ClName, dotpos - 1)
        Else
            SCopy = ClName
        End If
        Dim fileNum As Short
        Dim PGFileName As String
        PGFileName = Trim(SCopy) & ".dat"
        'first try file with selected title, delete file
        fileNum = FreeFile
        FileOpen(fileNum, ClName, OpenMode.Output)
        FileClose(fileNum)
        Kill(ClName)
        'same for configuration file
        fileNum = FreeFile
        FileOpen(fileNum, PGFileName, OpenMode.Output)
        FileClose(fileNum)
        Kill(PGFileName)
        ' The data file is written before SaveCfg, and SaveCfg receives the data file name, the
        ' configuration name and a mode of 2.
        SavePGFile(PGFileName)
        SaveCfg(PGFileName, DummyStr2, ClName, 2)
        Exit Sub


        '/////////////////////////////////////////////////////////////////
        'This part of routine handles any unexpected error
        'Note that a control can populate the Err object in two different ways.
CancelError:
        ' Error 32755 ends the routine quietly. Any other error is reported with its number,
        ' description and source.
        If Err.Number = 32755 Then
            Exit Sub
        Else
            Outl = "Unexpected error--Please inform Physics Dept." & vbCrLf
            Outl = Outl & "Error number is " & Str(Err.Number) & vbCrLf
            Outl = Outl & "Error description is " & Err.Description & vbCrLf
            Outl = Outl & "Error source is " & Err.Source
            MsgBox(Outl, MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Ghost and GSV are kept opposite, with exactly one menu item checked, and the button caption
    ''' follows. The &amp; marks the access key.
    ''' </summary>
    Public Sub mnuGhost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGhost.Click
        mnuGhost.Checked = True
        mnuGSView.Checked = False
        Ghost = True
        GSV = False
        cmdGS.Text = "Print Graph (&GhostScript)"
    End Sub

    Public Sub mnuGSView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGSView.Click
        mnuGhost.Checked = False
        mnuGSView.Checked = True
        Ghost = False
        GSV = True
        cmdGS.Text = "Print Graph (&GSView)"
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        ShowAboutBox()
    End Sub

    Public Sub mnuHelpInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpInfo.Click
        vsElasticInfo.Visible = True
    End Sub

    Public Sub mnuHelpLin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpLin.Click
        MyHelp()
    End Sub

    Public Sub mnuHelpPGPLot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpPGPLot.Click
        Dim rc As Short
        ' The return code from WinHelp is stored but not checked.
        rc = WinHelp(frmHome.Handle.ToInt32, VBFitPath & "PGPlot.hlp", 1, 60)
    End Sub

    ''' <summary>
    ''' Each window command hides this form rather than closing it, so its settings stay, and the
    ''' next activation refreshes it.
    ''' </summary>
    Public Sub mnuWindowData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowData.Click
        Me.Hide()
        frmData.Show()
    End Sub

    Public Sub mnuWindowFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowFit.Click
        Me.Hide()
        frmFit.Show()
    End Sub

    Public Sub mnuWindowHome_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowHome.Click
        Me.Hide()
        frmHome.Show()
    End Sub

    Public Sub mnuWindowSpread_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowSpread.Click
        ' The wait cursor is set before the spreadsheet is shown. Activated restores the default
        ' cursor when this form returns.
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmSpread.Show()
        Me.Hide()
    End Sub

    Private Sub optEBarOpt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEBarOpt.CheckedChanged
        ' CheckedChanged fires for both the button losing and the button gaining the check, so
        ' only the newly checked button acts.
        If eventSender.Checked Then
            Dim Index As Short = optEBarOpt.GetIndex(eventSender)
            If Index = 0 Then
                IEbarSkip = 1
            ElseIf Index = 1 Then
                ' The count is read from txtNErr only when this option is chosen. Later edits to
                ' the box are not picked up here, and text that is not a number gives 0 through
                ' Val.
                IEbarSkip = Val(txtNErr.Text)
            ElseIf Index = 2 Then
                IEbarSkip = -1
            End If
        End If
    End Sub

    Private Sub optNote_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNote.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optNote.GetIndex(eventSender)
            If Index = 0 Then
                NoteOn = True
            ElseIf Index = 1 Then
                NoteOn = False
            End If
        End If
    End Sub

    Private Sub optSecPlotFF_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSecPlotFF.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optSecPlotFF.GetIndex(eventSender)
            If Index = 0 Then
                pgSecPlotFitFunc = True
                ' Setting Checked on a button that is already checked makes no change, so this
                ' does not raise the event again.
                optSecPlotFF(0).Checked = True
            ElseIf Index = 1 Then
                pgSecPlotFitFunc = False
                optSecPlotFF(1).Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The second data set's X error bars use the same index meanings as the first set's, but no
    ''' rescale follows here.
    ''' </summary>
    Private Sub optSecXEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSecXEbars.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optSecXEbars.GetIndex(eventSender)
            If Index = 0 Then
                pgSecXEbarOn = True
                pgSecXEbarAuto = False
            ElseIf Index = 1 Then
                pgSecXEbarOn = False
            ElseIf Index = 2 Then
                pgSecXEbarOn = True
                pgSecXEbarAuto = True
            End If
        End If
    End Sub

    Private Sub optSecYEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSecYEbars.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optSecYEbars.GetIndex(eventSender)
            If Index = 0 Then
                pgSecYEbarOn = True
                pgSecYEbarAuto = False
            ElseIf Index = 1 Then
                pgSecYEbarOn = False
            ElseIf Index = 2 Then
                pgSecYEbarOn = True
                pgSecYEbarAuto = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as the second set: 0 means on and manual, 1 means off, 2 means on and
    ''' automatic. Unlike the second-set handlers, this one calls ScaleAxis after the flags change.
    ''' </summary>
    Private Sub optXEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optXEbars.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optXEbars.GetIndex(eventSender)
            If Index = 0 Then
                pgXEbarOn = True
                pgXEbarAuto = False
            ElseIf Index = 1 Then
                pgXEbarOn = False
            ElseIf Index = 2 Then
                pgXEbarOn = True
                pgXEbarAuto = True
            End If
            ' ScaleAxis runs only for the newly checked button, so the axes are recomputed once
            ' per change.
            ScaleAxis()
        End If
    End Sub

End Class
