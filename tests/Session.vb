' Starts the program as a user does: frmHome loads, MainOld shows the start screen (modal), the
' names are typed and Continue leads to the Home screen. Tests run one after another on the
' program's default form instances, as the forms themselves do.
Imports NONLIN32.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Session
	Public ReadOnly Property Forms() As MyProject.MyForms
		Get
			Return MyProject.Forms
		End Get
	End Property

	Public Sub Pump()
		For i As Integer = 1 To 10
			Application.DoEvents()
			Threading.Thread.Sleep(30)
		Next
	End Sub

	' Runs Answer on the first open form of type T once it shows (a modal dialog blocks the caller).
	Public Sub WhenShown(Of T As Form)(ByVal Answer As Action(Of T))
		Dim tm As New Timer With {.Interval = 50}
		AddHandler tm.Tick, Sub()
			Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
			If f IsNot Nothing AndAlso f.Visible Then
				tm.Stop()
				Answer(f)
			End If
		End Sub
		tm.Start()
	End Sub

	Public Sub StartProgram(Optional ByVal Name As String = "Ada Tester", Optional ByVal Experiment As String = "Pendulum")
		' Every form of the last run goes, hidden default instances too, so no setting carries over.
		For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
			f.Dispose()
		Next
		For Each fld As Reflection.FieldInfo In GetType(MyProject.MyForms).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
			If GetType(Form).IsAssignableFrom(fld.FieldType) AndAlso fld.GetValue(Forms) IsNot Nothing Then CType(fld.GetValue(Forms), Form).Dispose()
		Next
		WhenShown(Of frmStart)(Sub(s)
			s.txtName.Text = Name
			s.txtExp.Text = Experiment
			s.cmdContinue.PerformClick()
		End Sub)
		Forms.frmHome.Show()
		Pump()
		Activated(Forms.frmHome)
	End Sub

	' Raises Leave as moving the focus away does.
	Public Sub Leave(ByVal c As Control)
		GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
	End Sub

	' Raises Activated as a window manager does on focus (Xvfb alone has none to do it).
	Public Sub Activated(ByVal f As Form)
		GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
		Pump()
	End Sub
End Module
