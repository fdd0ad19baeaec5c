' The home screen of a fitting program: it shows the program's shared settings in its labels,
' menus and button colours, and opens the data, fit, spreadsheet and plot screens. These settings
' are the program kind, the Y and X error modes, the data count, the fit function and advanced
' mode. The Activated handler is the one refresh routine, and the buttons that open modal dialogs
' call it directly once the dialog returns. FName holds the file name shown in the caption; it is
' filled from the data store on refresh and replaced by the path chosen in the save dialog.
' Closing asks whether to save unsaved data, then closes the other open forms through MyUnload,
' and the CancelQuit flag can still stop the quit.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Command
Friend Class frmHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caption text, rebuilt by LoadHomeCaption on every refresh.
    ''' </summary>
    Dim MyCap As String
    ''' <summary>
    ''' Data file name shown in the caption and offered as the default in the save dialog;
    ''' "Untitled" counts as no name yet.
    ''' </summary>
    Dim FName As String

    ''' <summary>
    ''' Builds the title from the program prefix and FName in brackets; for example, Program "LIN"
    ''' with FName "run1.dat" gives "Linfit -- Home Screen [run1.dat] ".
    ''' </summary>
    Private Sub LoadHomeCaption()

        If (LSLIN.Program = "NON") Then
            MyCap = "Nonlin -- "
        ElseIf (LSLIN.Program = "LIN") Then
            MyCap = "Linfit -- "
        End If

        MyCap = MyCap & "Home Screen [" & FName & "] "

        Me.Text = MyCap


    End Sub


    ''' <summary>
    ''' Shows the save dialog, stores the chosen path in FName, writes the data with SaveFile and
    ''' then calls CheckDefaultDrive.
    ''' </summary>
    Private Sub SaveData()
        Dim Response As DialogResult

        ' Any runtime error below jumps to ErrorHandler, which ignores error 32755 and shows the
        ' number and description for any other error.
        On Error GoTo ErrorHandler

        If (FName <> "Untitled") Then
            CMDialog1Save.FileName = FName
        End If

        CMDialog1Save.Filter = "Data Files (*.dat)|*.dat|" & "All Files (*.*)|*.*"

        ' Index 1 selects the *.dat entry, the first in the filter string.
        CMDialog1Save.FilterIndex = 1

        Response = CMDialog1Save.ShowDialog

        ' Cancel returns before FName is changed or anything is written.
        If Response = DialogResult.Cancel Then
            MsgBox("here")
            Exit Sub
        End If

        ' FName takes the dialog's path before the write, so the caption and the next save use
        ' this name.
        FName = CMDialog1Save.FileName

        SaveFile(FName)

        CheckDefaultDrive()

        Exit Sub

ErrorHandler:

        If (Err.Number = 32755) Then Exit Sub

        MsgBox("Error Number " & Microsoft.VisualBasic.Compatibility.VB6.Format(Err.Number) & " " & Err.Description)


    End Sub

    ''' <summary>
    ''' The home form is hidden, not closed, so its fields keep their values until it is shown
    ''' again.
    ''' </summary>
    Private Sub cmdEnterData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnterData.Click
        Me.Hide()
        frmData.Show()

    End Sub

    Private Sub cmdFctn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFctn.Click
        frmFitFn.ShowDialog()
        ' Mono raises no Activated when a modal dialog returns: refresh the screen as Activated does.
        frmHome_Activated(Me, eventArgs)

    End Sub

    ''' <summary>
    ''' The wait cursor stays until Activated sets the default cursor when this form is active
    ''' again.
    ''' </summary>
    Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmFit.Show()

        Me.Hide()

    End Sub

    Private Sub cmdMode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMode.Click
        frmErrorMode.ShowDialog()
        ' Mono raises no Activated when a modal dialog returns: refresh the screen as Activated does.
        frmHome_Activated(Me, eventArgs)
    End Sub

    Private Sub cmdPGPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPGPlot.Click

        Me.Hide()


        frmPGPlot.Show()

    End Sub

    Private Sub cmdPGPlot_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdPGPlot.MouseDown

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(eventArgs.Y)


    End Sub


    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click

        Me.Close()

    End Sub


    Private Sub cmdSaveData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveData.Click

        SaveData()
        ' Mono raises no Activated when a modal dialog returns: refresh the screen as Activated does.
        frmHome_Activated(Me, eventArgs)
    End Sub


    Private Sub cmdSpread_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpread.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor


        frmSpread.Show()

        Me.Hide()

    End Sub

    Private Sub cmdXMode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdXMode.Click
        frmXErrorMode.ShowDialog()
    End Sub

    ''' <summary>
    ''' Refreshes every control on the screen from the shared settings; the modal buttons also call
    ''' it after their dialog returns.
    ''' </summary>
    Private Sub frmHome_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Static, so the 11-element array survives between activations; it is passed to
        ' store_FitFunc with the other fit-function outputs.
        Static IA(10) As Short

        Dim npts As Short
        Dim imode As Short
        Dim ModeY, ModeX As Short
        Dim Yerr, xerror As Single
        Dim JFitFunc As Short
        Dim NCON As Short
        Dim NTOT As Short

        Me.Cursor = System.Windows.Forms.Cursors.Default


        ' When MyEnd is set, the form tries to close itself; FormClosing clears MyEnd on its
        ' cancel paths, so a second check tells whether the close went ahead.
        If (MyEnd) Then


            Me.Hide()
            Me.Close()

            If (MyEnd) Then Exit Sub

            ' The quit was cancelled, so the form is shown again and the refresh goes on.
            Me.Show()

        End If

        ' The plot button is visible only in advanced mode, and the menu checks follow the same
        ' flag.
        If (ADV) Then

            mnuStandard.Checked = False

            mnuAdvanced.Checked = True

            cmdPGPlot.Visible = True

        Else


            mnuStandard.Checked = True

            mnuAdvanced.Checked = False

            cmdPGPlot.Visible = False


        End If

        If (XYERR) Then

            cmdXMode.Enabled = True

            ' X modes use the same scheme as Y: 1 is a percentage, 2 an absolute value in
            ' scientific notation, 3 a separate error for each point; for example, mode 1 with
            ' 0.05 shows "5.00%Error" and mode 2 with 0.0012 shows "1.20E-03 Error".
            If (ModeXSet) Then

                ' Called with iget to read the stored X mode and value into ModeX and xerror.
                store_modeX(ModeX, xerror, iget, False)

                If (ModeX = 1) Then

                    lblXErrorMode.Text = Microsoft.VisualBasic.Compatibility.VB6.Format(xerror, "0.00%") & "Error"

                ElseIf (ModeX = 2) Then

                    lblXErrorMode.Text = Microsoft.VisualBasic.Compatibility.VB6.Format(xerror, "0.00E+00") & " Error"


                ElseIf (ModeX = 3) Then

                    lblXErrorMode.Text = "Separate error" & crlf & "for each point"


                End If

            Else
                lblXErrorMode.Text = "X Error Type not set"
            End If
            ToolTip1.SetToolTip(cmdFit, "Fits using both X and Y Errors")
        Else
            cmdXMode.Enabled = False
            lblXErrorMode.Text = "X Errors not enabled"
            ToolTip1.SetToolTip(cmdFit, "Fits using only Y Errors ")
        End If

        ' Fills JFitFunc, which LoadEqPic needs below, so this call must stay ahead of it.
        store_FitFunc(JFitFunc, NTOT, NCON, IA, iget)

        ' Setting Text raises TextChanged, which writes the same values back to eNAME and EXPNAME.
        txtName.Text = eNAME
        txtExp.Text = EXPNAME

        store_mode(ModeY, imode, Yerr, iget, False)

        ' ModeY is the Y error mode: 1 means a set error, -1 means
        ' sqrt(y), and 0 with ModeSet means autoscale. Any other value leaves the label as it was.
        If (ModeY = 1) Then

            ' imode picks the format in the same way as the X modes; for example, imode 1 with
            ' Yerr 0.1 shows "10.00%Error".
            If imode = 1 Then

                lblErrorMode.Text = Microsoft.VisualBasic.Compatibility.VB6.Format(Yerr, "0.00%") & "Error"

            ElseIf imode = 2 Then

                lblErrorMode.Text = Microsoft.VisualBasic.Compatibility.VB6.Format(Yerr, "0.00E+00") & "Error"

            ElseIf imode = 3 Then

                lblErrorMode.Text = "Separate error" & crlf & "for each point"

            End If

        ElseIf (ModeY = -1) Then

            lblErrorMode.Text = "Error = SQRT(y)"

        ElseIf (ModeY = 0 And ModeSet) Then

            lblErrorMode.Text = "no error entered; program scales to chisq = 1"

        End If

        ' Str adds a leading space for a positive count, so 25 points read " 25 data points"; the
        ' plot button is green and enabled only while data is loaded.
        If (DataInProgram <> 0) Then
            store_npts(npts, iget)

            lblDataInProgram.Text = Str(npts) & " data points"

            cmdPGPlot.BackColor = System.Drawing.ColorTranslator.FromOle(Green)
            cmdPGPlot.Enabled = True

        Else

            lblDataInProgram.Text = "No data in program"
            cmdPGPlot.BackColor = System.Drawing.ColorTranslator.FromOle(Red)
            cmdPGPlot.Enabled = False




        End If


        LoadEqPic("frmHome", JFitFunc)


        ' EnableFit decides whether a fit can run now; green with enabled and red with disabled
        ' are always set together.
        If (EnableFit()) Then


            cmdFit.Enabled = True
            cmdFit.BackColor = System.Drawing.ColorTranslator.FromOle(Green)

        Else

            cmdFit.Enabled = False
            cmdFit.BackColor = System.Drawing.ColorTranslator.FromOle(Red)

        End If


        SetButton()


        ' FName is read back from the data store on each refresh while data is loaded, so the
        ' caption follows the stored name.
        If (DataInProgram <> 0) Then

            store_DataFileName(FName, iget)

        Else

            FName = "No Data in Program"

        End If

        LoadHomeCaption()

    End Sub

    ''' <summary>
    ''' Sets the height and runs MainOld, centres the form, then adapts the icon and menus to the
    ''' program kind.
    ''' </summary>
    Private Sub frmHome_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Height = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(6024)

        MainOld()

        ' Centres the form on the primary screen by halving the difference between the screen and
        ' form widths; for example, a 1920-pixel screen and a 600-pixel form give a left edge of
        ' 660 pixels.
        Me.Left = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX((Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width)) / 2)
        Me.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY((Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Me.Height)) / 2)


        ' Only Linfit shows the error-type menu; Nonlin also hides the X error button and label,
        ' so X errors can be set only in Linfit.
        If (LSLIN.Program = "LIN") Then

            Me.Icon = New System.Drawing.Icon(VBFitPath & "linfit.ico")

            mnuErrorType.Visible = True

        ElseIf (LSLIN.Program = "NON") Then

            Me.Icon = New System.Drawing.Icon(VBFitPath & "nonlin.ico")

            mnuErrorType.Visible = False
            cmdXMode.Visible = False
            lblXErrorMode.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Right-click with Shift toggles advanced mode and its menu checks.
    ''' </summary>
    Private Sub frmHome_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        ' MouseButtons.Right is &H200000, which divides to 2, and Left is &H100000, which gives 1.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Keys.Shift is &H10000, which gives 1; Shift with Ctrl is &H30000, which gives 3, so only
        ' Shift on its own passes the test below.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(eventArgs.Y)


        If ((Button = 2) And (Shift = 1)) Then
            If (ADV) Then
                ADV = False
                mnuStandard.Checked = True
                mnuAdvanced.Checked = False
            Else
                ADV = True
                mnuAdvanced.Checked = True
                mnuStandard.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks to save unsaved data, then either cancels the close or closes the other forms.
    ''' </summary>
    Private Sub frmHome_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim Msg As String
        Dim Style As Short
        Dim Response As Short

        ' Yes saves and keeps the quit only if the save succeeded, No quits without saving, and
        ' Cancel stops the quit.
        If (DataInProgram And Not CurrentDataSaved) Then

            Msg = "Save changes in Data file " & vbCrLf & FName & " before quitting?"
            Style = MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question
            Response = MsgBox(Msg, Style, "Save Changes in Data?")

            If (Response = MsgBoxResult.Yes) Then
                SaveData()

                If (Not CurrentDataSaved) Then
                    ' Clearing MyEnd tells the Activated close path that the quit did not happen,
                    ' so it shows the form again.
                    MyEnd = False
                    Cancel = True
                End If


            ElseIf (Response = MsgBoxResult.Cancel) Then

                MyEnd = False
                Cancel = True

            End If
        End If


        ' The decision is written back before MyUnload so that a cancelled close leaves the other
        ' forms alone.
        eventArgs.Cancel = Cancel

        ' The other forms stay open when the quit is cancelled.
        If Not Cancel Then Call MyUnload()

        ' CancelQuit is read after MyUnload has closed the other forms (a screen that keeps the
        ' quit sets it there). It is reset so the next close attempt starts clear.
        If (CancelQuit) Then eventArgs.Cancel = True
        CancelQuit = False

    End Sub

    Private Sub frmHome_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim ret As Short



        ' HELP_QUIT tells the Windows help engine that this window no longer needs help open.
        ret = WinHelp(Me.Handle.ToInt32, "dummy", HELP_QUIT, 0)

    End Sub

    ''' <summary>
    ''' Applies the same settings as the advanced branch of Activated.
    ''' </summary>
    Public Sub mnuAdvanced_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdvanced.Click


        ADV = True

        mnuAdvanced.Checked = True

        mnuStandard.Checked = False

        cmdPGPlot.Visible = True

    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click

        ShowAboutBox()

    End Sub

    Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click

        MyHelp()

    End Sub

    Public Sub mnuHelponHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelponHelp.Click

        MyHelpOnHelp()

    End Sub

    Public Sub mnuStandard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStandard.Click

        ADV = False

        mnuStandard.Checked = True

        mnuAdvanced.Checked = False

        cmdPGPlot.Visible = False


    End Sub

    ''' <summary>
    ''' Turns on fitting with both X and Y errors, resetting a Y mode that conflicts with X errors.
    ''' </summary>
    Public Sub mnuXYFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuXYFit.Click
        Dim ModeY As Short
        Dim lastmode, KM, ModeX As Short
        Dim Yerr, xerror As Single
        Dim message As String
        Dim Response As Short
        Dim xerr() As Single


        ' Any earlier fit result no longer matches the error model, so FitDone is cleared.
        FitDone = 0

        If (ModeSet) Then
            store_mode(ModeY, lastmode, Yerr, iget, False)

            ' ModeY 0 is autoscaling to reduced chi-squared = 1, which cannot be combined with X
            ' errors.
            If (ModeY = 0) Then
                message = "The Y Error mode is currently set to 'autoscale to reduced chi-squared = 1'. "
                message = message & "This Y error mode is not allowed when using X errors.  Please click " & vbCrLf & vbCrLf
                message = message & "  -- OK to allow X errors and reset the Y Error mode, or" & vbCrLf & vbCrLf
                message = message & "  -- Cancel to retain the current (use Y Errors only) setting."

                Response = MsgBox(message, MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Inconsistent error mode settings")
                ' Cancel leaves XYERR and the menu checks unchanged.
                If Response = MsgBoxResult.Ok Then
                    ModeSet = False

                    ' Stored with iput together with ModeSet False, so the Y mode reads as not set
                    ' until the user picks one.
                    ModeY = -2
    
                    store_mode(ModeY, lastmode, Yerr, iput, False)

                    lblErrorMode.Text = "Y Error Type not set"
                ElseIf Response = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If


        XYERR = True



        mnuXYFit.Checked = True

        mnuYFit.Checked = False

        cmdXMode.Enabled = True

        ' This default stays unless a stored X mode below replaces it.
        lblXErrorMode.Text = "X Error Type not set"

        ToolTip1.SetToolTip(cmdFit, "Fits using both X and Y Errors")

        If (DataInProgram <> 0) Then



            store_KM(KM, iget)


            ' Runs only when data is loaded, using the count that store_KM returned in KM.
            store_sigX(xerr, KM, -2)


        End If

        ' Same labels as in Activated, except that an unknown mode falls back to "X Error Type not
        ' set".
        If (ModeXSet) Then

            store_modeX(ModeX, xerror, iget, False)


            If (ModeX = 1) Then

                lblXErrorMode.Text = Microsoft.VisualBasic.Compatibility.VB6.Format(xerror, "0.00%") & "Error"

            ElseIf (ModeX = 2) Then

                lblXErrorMode.Text = Microsoft.VisualBasic.Compatibility.VB6.Format(xerror, "0.00E+00") & " Error"


            ElseIf (ModeX = 3) Then

                lblXErrorMode.Text = "Separate error" & crlf & "for each point"

            Else

                lblXErrorMode.Text = "X Error Type not set"


            End If


        End If

        ' The fit button is re-evaluated because switching the error model may change what
        ' EnableFit allows.
        If (EnableFit()) Then


            cmdFit.Enabled = True
            cmdFit.BackColor = System.Drawing.ColorTranslator.FromOle(Green)

        Else

            cmdFit.Enabled = False
            cmdFit.BackColor = System.Drawing.ColorTranslator.FromOle(Red)

        End If

    End Sub

    ''' <summary>
    ''' Turns off X errors and disables their controls; the stored X mode and ModeXSet are not
    ''' changed, so turning X errors on again shows the previous X mode.
    ''' </summary>
    Public Sub mnuYFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuYFit.Click


        XYERR = False

        FitDone = 0

        mnuYFit.Checked = True

        mnuXYFit.Checked = False

        cmdXMode.Enabled = False

        lblXErrorMode.Text = "X Errors not enabled"

        ToolTip1.SetToolTip(cmdFit, "Fits using only Y Errors")

        If (EnableFit()) Then


            cmdFit.Enabled = True
            cmdFit.BackColor = System.Drawing.ColorTranslator.FromOle(Green)

        Else

            cmdFit.Enabled = False
            cmdFit.BackColor = System.Drawing.ColorTranslator.FromOle(Red)

        End If


    End Sub

    ''' <summary>
    ''' Keeps the global experiment name in step with the text box on each keystroke.
    ''' </summary>
    Private Sub txtExp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExp.TextChanged

        EXPNAME = txtExp.Text

    End Sub

    ''' <summary>
    ''' Keeps the global name in step with the text box on each keystroke.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.TextChanged

        eNAME = txtName.Text

    End Sub

    ''' <summary>
    ''' Closes the last other form in OpenForms on each pass; each successful close removes that
    ''' form from the collection, and a form whose closing sets CancelQuit stops the loop, leaving
    ''' the rest open.
    ''' </summary>
    Private Sub MyUnload()

        While (My.Application.OpenForms.Count > 1 And Not CancelQuit)

            If (My.Application.OpenForms.Item(My.Application.OpenForms.Count - 1) IsNot Me) Then
                My.Application.OpenForms.Item(My.Application.OpenForms.Count - 1).Close()
            End If
        End While


    End Sub

End Class
