' Event handlers for the PGPlot graph setup form. Load runs once and fills the combo boxes, the
' info panel text and the default plot settings held in shared variables. Activated then syncs the
' form with the current data, fit and error settings through STOREDAT, enables or disables the
' error-bar and fit-function choices, and re-autoscales the axes unless ranges are locked. The
' remaining handlers drag the annotation label inside the plot outline, save configuration files,
' switch windows, choose the print route, and turn option-button choices into the shared flags the
' plotting code reads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Imports VSPrinter8Lib
Partial Friend Class frmPGPlot
    Inherits System.Windows.Forms.Form
#Region "Window Load and Close"
	Private Sub frmPGPlot_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
		
        ' This subroutine is an image of tasks in LinScr
        ' See comments there.
        If frmPGPlotActive Then Exit Sub ' This was causing error screens to dialate in some cases

        ' Forces error bars on whenever a mode has been set, as Load also does, so a user choice
        ' of Off is overridden when the form is reactivated.
        If ModeSet Then EBarOn = True

        ' Hides the info panel on later activations; the flag is set just below and also when the
        ' form closes, so the panel shows only before the first activation completes.
        If PGPlotAlreadyShown Then vsElasticInfo.Visible = False


        ' Need to save the current data and fit values since much of
        ' the data in the common block is no longer available.
        ' Note that the data and error bars may be changed on the Spread screen
        ' There are worries for y errors set by the user when the eror bar
        ' is 0.

        PGPlotAlreadyShown = True

        'UPGRADE_WARNING: Couldn't resolve default property of object MODE. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object imode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object Yerr. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        STOREDAT.store_mode(MODE, imode, Yerr, iget, False)
        ' Every STOREDAT call here is given iget along with the shared arrays, so mode, point
        ' count, array size, data and chi square are exchanged together.
        STOREDAT.store_npts(npts, iget)
        STOREDAT.store_KM(KM, iget)
        STOREDAT.store_xysig(X, Y, SIGMAY, KM, iget)
        STOREDAT.store_chisq(CHISQ, iget)
        ' Sized by KM, like the other arrays here, so indices up to KM are valid.
        ReDim YEbar(KM) ' four sigma error bar
        ' Without X errors, SIGMAX is recreated as KM+1 zeros, so the X autoscale below sees
        ' zero-width X error bars.
        If XYErr Then
            STOREDAT.store_modeX(imodeX, Xerr, iget, False)
            STOREDAT.store_sigX(SIGMAX, KM, iget)
        Else
            ReDim SIGMAX(KM)
        End If

        ReDim Sigfit(KM)
        Dim i As Short
        ' Points are indexed from 1, so element 0 of Sigfit stays zero; npts must not exceed KM.
        For i = 1 To npts
            ' For MODE 0 the plotted sigma is scaled by the fit quality, e.g. SIGMAY=0.2 and
            ' CHISQ=4 give Sigfit=0.2*2=0.4; other modes plot SIGMAY unchanged.
            If MODE = 0 Then
                ' Need sigma including chi square
                Sigfit(i) = SIGMAY(i) * System.Math.Sqrt(CHISQ)
            Else
                Sigfit(i) = SIGMAY(i)
            End If
        Next i

        ' Restores the normal cursor; the Spread menu handler sets a wait cursor before leaving
        ' this form.
        Me.Cursor = System.Windows.Forms.Cursors.Default
        

        ' When no user Y errors are in use, sigfile is recreated as zeros of size KM+1 so later
        ' code can still index it.
        If UserYerrInProgram Then
            STOREDAT.store_sigfile(sigfile, KM, iget)
        Else
            ReDim sigfile(KM)
        End If

        ' Same rule as above for the user X error array.
        If UserXerrInProgram Then
            STOREDAT.store_sigfileX(sigfileX, KM, iget)
        Else
            ReDim sigfileX(KM)
        End If


        ' Y error-bar choices are offered only for the mode combinations this condition accepts;
        ' otherwise they are greyed out and forced to Off.
        If (MODE = -1) Or ((MODE = 0) And FitDone) Or (MODE = 1 And imode = 1 Or imode = 2 Or (imode = 3 And UserYerrInProgram)) Then
            fraYEbars.Enabled = True
            For i = 0 To 2
                optYEbars(i).Enabled = True
            Next i
            If EBarOn Then
                ' The order of the next two lines is important
                pgYEbarOn = True
                ' Auto selects option 2 and manual selects option 0, matching the indexes the
                ' option handlers use.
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
            ' Disables the frame and all three buttons so the user cannot turn Y bars back on for
            ' an unsupported mode.
            fraYEbars.Enabled = False
            For i = 0 To 2
                optYEbars(i).Enabled = False
            Next i
            optYEbars(1).Checked = True ' Off
        End If

        ' If X errors are set but imodeX is none of the accepted kinds, neither branch changes
        ' anything, so the X controls keep their previous state.
        If XYErr And ModeXSet Then
            If imodeX = ModeXPercent Or imodeX = ModeXConst Or (imodeX = 3 And UserXerrInProgram) Then
                fraXEbars.Enabled = True
                For i = 0 To 2
                    optXEbars(i).Enabled = True
                Next
                pgXEbarOn = True
                ' Setting Checked raises optXEbars_CheckedChanged, which sets pgXEbarOn and
                ' pgXEbarAuto again and calls ScaleAxis before the range autoscaling below runs.
                If pgXEbarAuto Then
                    optXEbars(2).Checked = True
                Else
                    optXEbars(0).Checked = True
                End If
            End If
        Else
            ' Without X errors or a set X mode, all X error-bar controls are disabled and X bars
            ' are off.
            fraXEbars.Enabled = False
            For i = 0 To 2
                optXEbars(i).Enabled = False
            Next
            pgXEbarOn = False ' Off

        End If



        ' With titles locked, the user's text box contents are kept; otherwise they are reloaded
        ' and blank values replaced by placeholders.
        If Not LockTL Then
            STOREDAT.store_graph(title, XLabel, YLabel, XGrMin1, XGrMax1, YGrMin1, YGrMax1, iget)

            If Trim(title) = "" Then title = "graph title"
            If Trim(XLabel) = "" Then XLabel = "x axis"
            If Trim(YLabel) = "" Then YLabel = "y axis"
            txtTitle.Text = title
            txtXAxis.Text = XLabel
            txtYAxis.Text = YLabel
        End If
        ' With ranges unlocked, the axis limits are recomputed on every activation, so hand-typed
        ' limits survive only while Lock Ranges is checked.
        If Not LockR Then
            ' Fit range may have changed.
            ' Defaults are to use the autoscale.bas for both x and y
            If pgXEbarOn Then
                ' The error-bar state is passed to AutoscalePG as a 1 or 0 flag for each axis.
                ebarX = 1
            Else
                ebarX = 0
            End If
            If pgYEbarOn Then
                ebarY = 1
            Else
                ebarY = 0
            End If
            Dim PGLinLog As Short
            ' LocalLinLog of 0 means use the global ILinLog; e.g. ILinLog=2 on first activation
            ' gives semilog, LocalLinLog becomes 2, and later changes to ILinLog are then ignored
            ' while LocalLinLog stays nonzero.
            If LocalLinLog = 0 Then
                PGLinLog = ILinLog
            Else
                PGLinLog = LocalLinLog
            End If
            ' Linear
            If PGLinLog = 1 Then
                ' Linear: both axes are autoscaled on a linear scale, X with SIGMAX and Y with the
                ' chi-square-adjusted Sigfit.
                AutoscalePG(X, SIGMAX, npts, KM, XGrMin, XGrMax, LinScale, ebarX)
                AutoscalePG(Y, Sigfit, npts, KM, YGrMin, YGrMax, LinScale, ebarY)
                optGrTyp(0).Checked = True
                ' SemiLog
            ElseIf PGLinLog = 2 Then
                ' Semilog: X stays linear and only Y is autoscaled on a log scale.
                AutoscalePG(X, SIGMAX, npts, KM, XGrMin, XGrMax, LinScale, ebarX)
                AutoscalePG(Y, Sigfit, npts, KM, YGrMin, YGrMax, LogScale, ebarY)
                optGrTyp(1).Checked = True
                'LogLog
            ElseIf PGLinLog = 3 Then
                ' Log-log: both axes use the log scale.
                AutoscalePG(X, SIGMAX, npts, KM, XGrMin, XGrMax, LogScale, ebarX)
                AutoscalePG(Y, Sigfit, npts, KM, YGrMin, YGrMax, LogScale, ebarY)
                optGrTyp(2).Checked = True
            End If
            ' Stored even when PGLinLog is outside 1 to 3; in that case no autoscale ran and no
            ' graph type button was checked.
            LocalLinLog = PGLinLog

            ' The computed limits are written to the range boxes, which the user may then edit and
            ' lock.
            txtXMin.Text = Form2B(XGrMin)
            txtXMax.Text = Form2B(XGrMax)
            txtYMin.Text = Form2B(YGrMin)
            txtYMax.Text = Form2B(YGrMax)
        End If
        ' When a fit exists, the fit-function option is enabled and starts at Yes, and the fit
        ' function and parameters are passed to STOREDAT with iget.
        If FitDone <> 0 Then
            PGPlotFitFunc = True
            fraFitFunc.Enabled = True
            optPlotFF(0).Enabled = True
            optPlotFF(1).Enabled = True
            optPlotFF(0).Checked = True ' always start with Yes

            STOREDAT.store_FitFunc(JFitFunc, NTOT, NCON, IA, iget)
            STOREDAT.store_FitParam(AA, Sigfia, iget)
        Else
            ' Without a fit, the fit-function option is forced to No and locked.
            PGPlotFitFunc = False
            optPlotFF(1).Checked = True ' No
            optPlotFF(0).Enabled = False
            optPlotFF(1).Enabled = False ' do not allow change
            fraFitFunc.Enabled = False
        End If
        ' The Fit window menu item follows EnableFit on each activation.
        If EnableFit() Then
            mnuWindowFit.Enabled = True
        Else
            mnuWindowFit.Enabled = False
        End If

        ' Focus calls can fail while the form is not yet visible; resuming on error keeps such a
        ' failure from stopping frmPGPlotActive being set.
        On Error Resume Next
        ' PGPlotAlreadyShown is already True here, so the title box takes focus first and the info
        ' panel then takes it last.
        If PGPlotAlreadyShown Then txtTitle.Focus()
        vsElasticInfo.Focus()
        frmPGPlotActive = True
	End Sub
	
	''' <summary>
	''' Any key hides the info panel, as its text promises; the key itself is passed on unchanged
	''' and is only swallowed when its code is 0.
	''' </summary>
	Private Sub frmPGPlot_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If vsElasticInfo.Visible = True Then
			vsElasticInfo.Visible = False
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub
	
	''' <summary>
	''' Runs once per form instance, before the first Activated, and sets the defaults that
	''' Activated later reads.
	''' </summary>
	Private Sub frmPGPlot_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		PlotSecDataSet = False
		'It is AUTOMATICALLY called when form is instantiated

		'Whose graph will it be??
		If Program = "LIN" Then
			'UPGRADE_WARNING: Couldn't resolve default property of object VBFitPath. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Me.Icon = New Icon(VBFitPath & "linfit.ico")
			' Program chooses the icon, caption and ProgName; any other value leaves the designer
			' defaults.
			Me.Text = "Linfit: PGPlot graph setup"
			ProgName = "Linfit "
		ElseIf Program = "NON" Then 
			'UPGRADE_WARNING: Couldn't resolve default property of object VBFitPath. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Me.Icon = New Icon(VBFitPath & "nonlin.ico")
			Me.Text = "Nonlin: PGPlot graph setup"
			ProgName = "Nonlin "
		End If

		' Zero makes the first Activated take the scale type from ILinLog.
		LocalLinLog = 0 ' do not use a local linlog.  Use the global

		' Guarantees ILinLog is at least 1, so Activated picks one of the defined graph types on
		' first use.
		If ILinLog < 1 Then ILinLog = 1 ' for the Windows screen
		If ModeSet Then EBarOn = True

		' centers information about this screen (for plots) and
		' about the Linfit/Nonlin program (for GSView)
        Dim LeftLbl, WidthLbl, TopLbl, HeightLbl As Short
        ' Label geometry is converted from pixels to twips so the placement arithmetic below works
        ' in twips.
        LeftLbl = VB6.PixelsToTwipsX(lblTitle.Left)
        WidthLbl = VB6.PixelsToTwipsX(lblTitle.Width)
        TopLbl = VB6.PixelsToTwipsY(lblTitle.Top)
        HeightLbl = VB6.PixelsToTwipsY(lblTitle.Height)

        ' Left is the label's left edge plus a third of (width minus left); e.g. Left 600 and
        ' Width 3000 twips give 600+800=1400 twips before converting back to pixels.
        vsElasticInfo.Left = VB6.TwipsToPixelsX(LeftLbl + (WidthLbl - LeftLbl) / 3) ' Start about 1/4 of the way across
        ' Top is the label top plus half the absolute gap between its top and height values.
        vsElasticInfo.Top = VB6.TwipsToPixelsY(TopLbl + (System.Math.Abs(TopLbl - HeightLbl) / 2))
        ' Fixed height of 4100 twips; width is set after the text.
        vsElasticInfo.Height = VB6.TwipsToPixelsY(4100)
        ' other parameters are chosen automatically


        Dim strInfo As String
        ' The panel text is built in pieces joined with blank lines between paragraphs.
        strInfo = "The PGPlot screen lets you edit, view, and print high-quality "
        strInfo = strInfo & "PostScript graphs.  Note that there is a choice of " & _
        "sizes: Landscape/Small and Portrait/Small are convenient " & _
        "for taping into lab books." & vbCrLf & vbCrLf
        strInfo = strInfo & "Choose Print Graph (Postscript) to send the graph to a PostScript Printer." & vbCrLf & vbCrLf
        strInfo = strInfo & "Choose Print Graph (GSView) to allow printing to non-PostScript " & _
        "printers--for example, most InkJet printers.  (Note: " & _
        "This feature works only if GSView is installed on " & _
        "this computer.)" & vbCrLf & vbCrLf
        strInfo = strInfo & "GSView and PGPlot screen graphs are separate programs, " & _
        "and must be closed separately, for example by clicking " & _
        "the top right button." & vbCrLf & vbCrLf
        strInfo = strInfo & "Please see the online help (Help menu/PGPlot help) " & _
        "for more information." & vbCrLf & vbCrLf
        strInfo = strInfo & "Click anywhere on this message or strike any key " & _
        "and it will disappear.  Choose Help/Display " & _
        "initial Information message and it will reappear."
        vsElasticInfo.Text = strInfo


        'I don't understand this, but the center is at about a fourth of the width of the window
        vsElasticInfo.Width = 0.75 * Me.Width
        vsElasticInfo.SelectionStart = 1

        ' Both locks start off so the first Activated loads titles and autoscales ranges.
        LockTL = False
        LockR = False
        MinorTickX = MinorTickAuto
        MinorTickY = MinorTickAuto
        ' The insertion order fixes the indexes: 0 Automatic, 1 On, 2 Off; both minor-tick boxes
        ' start at Automatic to match MinorTickAuto.
        cboXMTicks.Items.Insert(0, "Automatic")
        cboXMTicks.Items.Insert(1, "On")
        cboXMTicks.Items.Insert(2, "Off")
        cboXMTicks.Text = VB6.GetItemString(cboXMTicks, 0)
        cboYMTicks.Items.Insert(0, "Automatic")
        cboYMTicks.Items.Insert(1, "On")
        cboYMTicks.Items.Insert(2, "Off")
        cboYMTicks.Text = VB6.GetItemString(cboYMTicks, 0)

        ' Initialize the characters and legend points.
        IPointStyle = 6
        ' Six point styles at indexes 0 to 5; the box starts at Hollow square.
        cboPoint.Items.Insert(0, "Hollow square")
        cboPoint.Items.Insert(1, "Small dot")
        cboPoint.Items.Insert(2, "Large dot")
        cboPoint.Items.Insert(3, "Solid square")
        cboPoint.Items.Insert(4, "Solid triangle")
        cboPoint.Items.Insert(5, "Solid circle")
        cboPoint.Text = VB6.GetItemString(cboPoint, 0)

        ' secondary points
        ISecPointStyle = 16
        ' Same six styles for the second data set.
        cboSecPoint.Items.Insert(0, "Hollow square")
        cboSecPoint.Items.Insert(1, "Small dot")
        cboSecPoint.Items.Insert(2, "Large dot")
        cboSecPoint.Items.Insert(3, "Solid square")
        cboSecPoint.Items.Insert(4, "Solid triangle")
        cboSecPoint.Items.Insert(5, "Solid circle")
        cboSecPoint.Text = VB6.GetItemString(cboPoint, 3)

        Dim i3 As Short
        ' Each of the four legend boxes also gets a seventh entry, none, at index 6, which is the
        ' default, so no legend symbol is drawn until one is chosen.
        For i3 = 0 To 3
            cboLegend(i3).Items.Insert(0, "Hollow square")
            cboLegend(i3).Items.Insert(1, "Small dot")
            cboLegend(i3).Items.Insert(2, "Large dot")
            cboLegend(i3).Items.Insert(3, "Solid square")
            cboLegend(i3).Items.Insert(4, "Solid triangle")
            cboLegend(i3).Items.Insert(5, "Solid circle")
            cboLegend(i3).Items.Insert(6, "none")
            cboLegend(i3).Text = VB6.GetItemString(cboLegend(i3), 6)
        Next i3


        ' Font selection
        IFont = 1
        ' Four font names at indexes 0 to 3; the box starts at Normal.
        cboFont.Items.Insert(0, "Normal")
        cboFont.Items.Insert(1, "Roman")
        cboFont.Items.Insert(2, "Italic")
        cboFont.Items.Insert(3, "Script")
        cboFont.Text = VB6.GetItemString(cboFont, 0)

        'Line shape
        PlotLineStyle = 1
        secPlotLineStyle = 1
        ' Five line styles at indexes 0 to 4, shared in the same order by the secondary line style
        ' box.
        cboLineStyle.Items.Insert(0, "solid line")
        cboLineStyle.Items.Insert(1, "dashed line")
        cboLineStyle.Items.Insert(2, "dotted line")
        cboLineStyle.Items.Insert(3, "dash-dot-dash-dot")
        cboLineStyle.Items.Insert(4, "dash-dot-dot-dot")

        cboLineStyle.Text = VB6.GetItemString(cboLineStyle, 0) ' default is to connect points

        cboSecLineStyle.Items.Insert(0, "solid line")
        cboSecLineStyle.Items.Insert(1, "dashed line")
        cboSecLineStyle.Items.Insert(2, "dotted line")
        cboSecLineStyle.Items.Insert(3, "dash-dot-dash-dot")
        cboSecLineStyle.Items.Insert(4, "dash-dot-dot-dot")
        cboSecLineStyle.Text = VB6.GetItemString(cboSecLineStyle, 0)

        ' Describes the two-data-set workflow shown on the secondary tab.
        strInfo = "This screen allows two data sets and fitting functions to be plotted.  To plot two data sets:" & ControlChars.CrLf & "--  Read first data set into program, do a fit if desired." & ControlChars.CrLf & "--  On this screen, press the ""Get Second Data Set"" button." & ControlChars.CrLf & "Go back to the data screen or spreadsheet, read in another data set, and do a fit if desired.  Both data sets should now appear on the PGPlot graph." & ControlChars.CrLf & ControlChars.CrLf & "NOTE:  BE SURE that the axes ranges on the PGPlot tab include both sets of data.  Adjust if necessary and check the Lock Ranges box."
        lblPGSecInfo.Text = strInfo


        ' Display information initilized 1/24/02
        optEBarOpt(0).Checked = True
        ' The EBar option
        IEbarSkip = 1
        ' paper orientation
        KOrient = KLandscape
        ' Default paper is landscape and small; option index 1 is selected in both groups to
        ' match.
        KSize = KSmall
        optOrient(1).Checked = True
        optSize(1).Checked = True ' normal
        strInfo = "See More Options tab for additional " & _
        "error bar and other options.  Other tabs " & _
        "allow annotations, and plotting extra data and functions."
        strInfo = strInfo & "  See Help for details."
        lblInfo.Text = strInfo

        ' The more options screen.  Added 1/24/02
        pgYEbarAuto = True
        pgXEbarAuto = True

        ' Annotate tab
        strInfo = "To annotate a graph:" & ControlChars.CrLf & "  -- Position note box on yellow graph outline with mouse" & ControlChars.CrLf & "  -- Enter up to 4 lines of text (short lines are best)" & ControlChars.CrLf & "  -- Include legend (data point style) " & "if desired" & ControlChars.CrLf & "  -- See on-line help for superscripts/" & "subscripts/Greek letters" & ControlChars.CrLf & "  -- Be sure Graph Annotation is On"
        lblNoteInfo.Text = strInfo
        ' Option index 1 is Off, matching optNote_CheckedChanged.
        NoteOn = False ' Set deafult to off so that this message does not obscure graph
        optNote(1).Checked = True

        ' Starts True for the screen plot.
        ScreenPlotEnterPressed = True

        ' Printing uses GhostScript by default; GSView can be chosen from the menu
        mnuGhost.Checked = True
        ' Ghost and GSV are kept as an exclusive pair, matching the two menu handlers below.
        Ghost = True
        GSV = False
        cmdGS.Text = "Print Graph (&GhostScript)"

    End Sub

    ''' <summary>
    ''' Marks the form as shown so the info panel stays hidden on a later activation, then returns
    ''' to the home window.
    ''' </summary>
    Private Sub frmPGPlot_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        PGPlotAlreadyShown = True
        frmHome.Show()
    End Sub
#End Region
#Region "Annotate Note"
	''' <summary>
	''' Only a left-button press starts a drag; MouseX and MouseY store the negated grab point
	''' inside the label, so MouseMove can offset the cursor by them.
	''' </summary>
	Private Sub lblNote_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNote.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            Dragging = True

            MouseX = -eventArgs.X
            MouseY = -eventArgs.Y

            ' lblPlot.Left is the location of the plot within this screen (tabstrip)
            Dim LeftX, TopY, lblPlotWidth, lblPlotHeight As Integer
            ' The clip rectangle is the plot outline shrunk by the note size, offset by half of
            ' it; e.g. plot at (100,50) sized 400x300 with an 80x40 note gives (140,70) sized
            ' 320x260.
            LeftX = lblPlot.Location.X + (lblNote.Width) / 2
            TopY = lblPlot.Location.Y + (lblNote.Height) / 2
            lblPlotWidth = lblPlot.Width - lblNote.Width
            lblPlotHeight = lblPlot.Height - lblNote.Height
            With Me
                Dim rect As New Rectangle(LeftX, TopY, lblPlotWidth, lblPlotHeight)
                ' Confines the cursor in screen coordinates, so the grab point cannot leave the
                ' plot outline while dragging.
                System.Windows.Forms.Cursor.Clip = .RectangleToScreen(rect)

                lblNote.Invalidate()
            End With
        End If
    End Sub

    ''' <summary>
    ''' New location is the cursor in form client coordinates minus the grab offset; e.g. cursor at
    ''' (300,200) grabbed at (10,5) puts the label at (290,195).
    ''' </summary>
    Private Sub lblNote_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNote.MouseMove
        If Dragging Then
            Dim Pos As Point
            Pos = Point.Empty
            Pos = Me.PointToClient(MousePosition)
            Pos.Offset(MouseX, MouseY)
            lblNote.Location = Pos
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag only if one was started, releasing capture and the cursor confinement.
    ''' </summary>
    Private Sub lblNote_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblNote.MouseUp

        If Dragging Then
            Dragging = False
            Me.Capture = False

            Dim rect As New Rectangle
            ' Assigning an empty rectangle lifts the confinement set in MouseDown.
            System.Windows.Forms.Cursor.Clip = rect

            lblNote.Invalidate()
        End If
    End Sub
#End Region
#Region "Menu--File, Window, Help"
	''' <summary>
	''' Saves the graph as a .dat file and the settings as the chosen .cfg file, both sharing the
	''' same base name.
	''' </summary>
	Public Sub mnuFileSaveConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveConfig.Click
		Dim FileName As String
		Dim Msgtxt As String
		
		On Error GoTo ErrHandler
		
		' See linfile for more on these messages
		cmDlgPGSave.Filter = "All Files (*.*)|*.*|Configuration Files (*.cfg)|*.cfg"
		' FilterIndex is one-based, so 2 preselects the .cfg filter.
		cmDlgPGSave.FilterIndex = 2
		Dim Response As System.Windows.Forms.DialogResult = cmDlgPGSave.ShowDialog()
		If Response = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		FileName = cmDlgPGSave.FileName
		Dim I As Short


		Dim DatFileName, LBFileName As String


		' Extract XXX from FileName = XXX.cfg
		Dim FileNameExt As Integer = InStr(InStrRev(FileName, IO.Path.DirectorySeparatorChar) + 1, FileName, ".")
		Dim NameWithoutExtension As String
		' With no dot in the file name, the whole name is used and .dat is appended.
		If FileNameExt Then
			NameWithoutExtension = Microsoft.VisualBasic.Left(FileName, FileNameExt - 1)
		Else
			NameWithoutExtension = FileName
		End If

		'DatFileName = XXX.dat
		DatFileName = Trim(NameWithoutExtension) & ".dat"

		' Delete any existing files.     If file names are all the same
		' (e.g., lab.cfg, lab.dat, lab.LB).
		' The deletes will fail (with an error that file does not exist), but
		' the file will be created correctly.
		' Note that this is dependent on signifying the configuration file with .cfg.
		I = FreeFile
		' Opening for output creates or truncates the file and Kill then deletes it, so both names
		' are absent before they are written.
		FileOpen(I, FileName, OpenMode.Output)
		FileClose(I)
		Kill(FileName)
		I = FreeFile
		FileOpen(I, DatFileName, OpenMode.Output)
		FileClose(I)
		Kill(DatFileName)


		' Config screen .dat is always a graphic file
		SavePGFile(DatFileName)
		' Config screen .cfg is always a configuration file
		' the legend picture is LB file -- not currently used by PGPlot
		Me.SaveCfg(DatFileName, LBFileName, FileName, IScreen)

		' Leaves before the handler so a successful save shows no message.
		Exit Sub
ErrHandler: 
		'Cancel error:  '32755  (&H8013)
		If Err.Number = 32755 Then Exit Sub

		' Any other error is reported with its number, description and source in a single OK box.
		Msgtxt = "Unexpected error--Please inform Physics Dept." & vbCrLf
        Msgtxt = Msgtxt & "Error number is " & Str(Err.Number) & vbCrLf
        Msgtxt = Msgtxt & "Error description is " & Err.Description & vbCrLf
        Msgtxt = Msgtxt & "Error source is " & Err.Source
        MsgBox(Msgtxt, MsgBoxStyle.OkOnly, Nothing)
    End Sub
	
	''' <summary>
	''' Selects GhostScript printing: the two menu checks and the Ghost/GSV flags are set as an
	''' exclusive pair and the print button caption follows.
	''' </summary>
	Public Sub mnuGhost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGhost.Click
		mnuGhost.Checked = True
		mnuGSView.Checked = False
		Ghost = True
		GSV = False
		cmdGS.Text = "Print Graph (&GhostScript)"
	End Sub
	
	''' <summary>
	''' Mirror of the GhostScript handler, selecting GSView instead.
	''' </summary>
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
	
	''' <summary>
	''' Reopens the info panel that a click or key press hid.
	''' </summary>
	Public Sub mnuHelpInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpInfo.Click
		vsElasticInfo.Visible = True
	End Sub
	
	
	Public Sub mnuHelpLin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpLin.Click
		MyHelp()
	End Sub
	
	''' <summary>
	''' Opens PGPlot.hlp from the program folder at a fixed help context, owned by the home window;
	''' the return value is not used.
	''' </summary>
	Public Sub mnuHelpPGPLot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpPGPLot.Click
		Dim I As Short
		' removed which caused problems in VBDos.  See help in GSView.
		I = WinHelp(frmHome.Handle.ToInt32(), VBFitPath & "PGPlot.hlp", HELP_CONTEXT, &H3C)
		
	End Sub
	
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
        ' The wait cursor is cleared when this form is next activated.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        frmSpread.Show()
        Me.Hide()
    End Sub
#End Region
#Region "Option Buttons"
    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so only the
    ''' newly checked button is acted on.
    ''' </summary>
    Private Sub optEBarOpt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEBarOpt.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optEBarOpt.GetIndex(eventSender)

            ' Index 0 draws every error bar, index 1 takes the skip count from txtNErr, where Val
            ' turns non-numeric text into 0, and index 2 stores -1 for the sparse mode.
            If Index = 0 Then
                ' yes skip none
                IEbarSkip = 1
            ElseIf Index = 1 Then
                ' No skip X
                IEbarSkip = Val(txtNErr.Text)
            ElseIf Index = 2 Then
                ' Sparse
                IEbarSkip = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 turns the annotation on and index 1 turns it off.
    ''' </summary>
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

    ''' <summary>
    ''' The sender is already checked here, so setting Checked again does not change the selection.
    ''' </summary>
    Private Sub optSecPlotFF_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSecPlotFF.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optSecPlotFF.GetIndex(eventSender)

            If Index = 0 Then
                pgSecPlotFitFunc = True
                optSecPlotFF(0).Checked = True
            ElseIf Index = 1 Then
                pgSecPlotFitFunc = False
                optSecPlotFF(1).Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is manual on, index 1 off, index 2 automatic; choosing Off leaves the Auto flag as
    ''' it was.
    ''' </summary>
    Private Sub optSecXEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSecXEbars.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optSecXEbars.GetIndex(eventSender)

            If Index = 0 Then
                pgSecXEbarOn = True
                pgSecXEbarAuto = False
            ElseIf Index = 1 Then
                ' No
                pgSecXEbarOn = False
            ElseIf Index = 2 Then
                ' Auto
                pgSecXEbarOn = True
                pgSecXEbarAuto = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same index rules for Y error bars on the second data set.
    ''' </summary>
    Private Sub optSecYEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSecYEbars.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optSecYEbars.GetIndex(eventSender)

            If Index = 0 Then
                pgSecYEbarOn = True
                pgSecYEbarAuto = False
            ElseIf Index = 1 Then
                ' No
                pgSecYEbarOn = False
            ElseIf Index = 2 Then
                ' Auto
                pgSecYEbarOn = True
                pgSecYEbarAuto = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same index rules for the main X error bars; each change also calls ScaleAxis, including
    ''' changes made by Activated.
    ''' </summary>
    Private Sub optXEbars_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optXEbars.CheckedChanged
        If eventSender.Checked Then

            Dim Index As Short = optXEbars.GetIndex(eventSender)

            If Index = 0 Then
                pgXEbarOn = True
                pgXEbarAuto = False
            ElseIf Index = 1 Then
                ' No
                pgXEbarOn = False
            ElseIf Index = 2 Then
                ' Auto
                pgXEbarOn = True
                pgXEbarAuto = True
            End If

            ' Evaluate if the scale has changed
            ScaleAxis()
        End If
    End Sub
#End Region
End Class
