''' <summary>
''' Checks that the start screen reaches Home carrying the entered names, and that Home's menu and
''' buttons open the About, error mode, fit function and spreadsheet screens. Each WhenShown handler
''' is registered before the click that opens its dialog, and it records the dialog's text before
''' dismissing it.
''' </summary>
Public Class StartTests
	<Fact> Public Sub StartScreenLeadsToHomeWithNames()
		StartProgram("Ada Tester", "Pendulum")
		Dim home As frmHome = Forms.frmHome
		Assert.True(home.Visible)
		Assert.Equal("NON", LSLIN.Program)
		Assert.Equal("Nonlin -- Home Screen [No Data in Program] ", home.Text)
		Assert.Equal("Ada Tester", home.txtName.Text)
		Assert.Equal("Pendulum", home.txtExp.Text)
		Assert.Equal("No Data in Program", home.lblSaveData.Text)
		Assert.False(home.cmdFit.Enabled)
	End Sub

	''' <summary>
	''' Records the text first, then clicks the button that dismisses the dialog, so the click that
	''' opened it can return.
	''' </summary>
	Private Shared Sub Close(ByVal seen As List(Of String), ByVal Text As String, ByVal Button As Button)
		seen.Add(Text)
		Button.PerformClick()
	End Sub

	' Every screen the Home screen opens comes up; the dialogs are answered and return to Home.
	<Fact> Public Sub HomeOpensEveryScreen()
		StartProgram()
		Dim seen As New List(Of String)
		WhenShown(Of frmAbout)(Sub(f) Close(seen, f.lblAbout.Text, f.cmdOK))
		Forms.frmHome.mnuHelpAbout.PerformClick()
		' Single also fails if anything besides the About text was recorded.
		Assert.StartsWith("Nonlin is a non-linear least-squares curve fitting program", seen.Single())
		WhenShown(Of frmErrorMode)(Sub(f) Close(seen, f.Text, f.cmdCancel))
		Forms.frmHome.cmdMode.PerformClick()
		WhenShown(Of frmFitFn)(Sub(f) Close(seen, f.Text, f.cmdCancel))
		Forms.frmHome.cmdFctn.PerformClick()
		' A count of three confirms that both Cancel dialogs also appeared.
		Assert.Equal(3, seen.Count)
		' The spreadsheet screen gets no handler; it replaces Home rather than returning to it.
		Forms.frmHome.cmdSpread.PerformClick()
		Pump()
		Assert.True(Forms.frmSpread.Visible)
		Assert.False(Forms.frmHome.Visible)
	End Sub
End Class
