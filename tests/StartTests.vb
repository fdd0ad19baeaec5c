Public Class StartTests
	<Fact> Public Sub StartScreenLeadsToHomeWithNames()
		StartProgram("Ada Tester", "Pendulum")
		Dim home As frmHome = Forms.frmHome
		Assert.True(home.Visible)
		Assert.Equal("NON", Program)
		Assert.Equal("Ada Tester", home.txtName.Text)
		Assert.Equal("Pendulum", home.txtExp.Text)
		Assert.Equal("No Data in Program", home.lblSaveData.Text)
		Assert.False(home.cmdFit.Enabled)
	End Sub
End Class
