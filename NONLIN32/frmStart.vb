' Copies the two text boxes into shared variables, opens frmHome in advanced mode, and closes the
' Windows Help session when the form quits or closes.
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmStart

	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		eNAME = txtName.Text
		EXPNAME = txtExp.Text

		Program = "NON"
        Me.Cursor = Cursors.WaitCursor
		frmHome.Show()
		' ADV and the two menu checks are set together so the menu agrees with the mode flag.
		ADV = True
		frmHome.mnuStandard.Checked = False
		frmHome.mnuAdvanced.Checked = True
		' Closing raises FormClosed, which sends HELP_QUIT to WinHelp again.
		Me.Close()
	End Sub

	Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
		Dim hwnd As Integer, X As Short
		hwnd = Me.Handle.ToInt32
		' HELP_QUIT asks Windows Help to close before End stops the program; the returned value is
		' not used.
		X = WinHelp(hwnd, "dummy", HELP_QUIT, 0)
		End
	End Sub

	Private Sub frmStart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Centers horizontally: on a 1024-pixel screen a 400-pixel form gets Left = (1024 - 400) /
        ' 2 = 312, as the twip conversions cancel out.
        Me.Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)
        Me.Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)

    End Sub

	Private Sub frmStart_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim hwnd As Integer, X As Short
		hwnd = Me.Handle.ToInt32
		X = WinHelp(hwnd, "dummy", HELP_QUIT, 0)

	End Sub
End Class
