' Starts the program as a user does: frmHome loads (MainOld shows frmStart), the start screen is
' filled in and Continue leads to the Home screen. Tests run one after another on the program's
' default form instances, as the forms themselves do.
Imports NONLIN32.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Program
	Public ReadOnly Property Forms() As MyProject.MyForms
		Get
			Return MyProject.Forms
		End Get
	End Property

	Public Sub Pump()
		For i As Integer = 1 To 5
			Application.DoEvents()
		Next
	End Sub

	Public Sub StartProgram(Optional ByVal Name As String = "Ada Tester", Optional ByVal Experiment As String = "Pendulum")
		For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
			f.Dispose()
		Next
		Forms.frmHome.Show()
		Pump()
		Forms.frmStart.txtName.Text = Name
		Forms.frmStart.txtExp.Text = Experiment
		Forms.frmStart.cmdContinue.PerformClick()
		Pump()
	End Sub
End Module
