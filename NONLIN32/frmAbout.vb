Option Strict Off
Option Explicit On
' The About box that ShowAboutBox opens from every Help/About menu; it says what MyHelpAbout says.
Friend Class frmAbout

	Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Text = "About " & IIf(Program = "LIN", "Linfit", "Nonlin")
		lblAbout.Text = IIf(Program = "LIN", "Linfit is a linear", "Nonlin is a non-linear") & " least-squares curve fitting program for use in Physics Department laboratories." _
			& " If you need assistance, have suggestions, or would like a free copy of the program for your own computer, please see Mr. Miller (Science Center Room 101, email jmiller)."
	End Sub
End Class
