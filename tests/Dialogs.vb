' Answers the modal boxes a job raises, in order, as a user would: a MsgBoxResult (or
' DialogResult) closes the box with that button, a String is typed into an InputBox and OK
' pressed, an Action(Of Form) does what the user does on a dialog (after the tick, so boxes it
' opens are answered too). Boxes beyond the answers get OK. The program's own dialogs are left to
' the test (WhenShown) unless an Action is next. Texts holds each box's message (or caption), so a
' test can check what the user was told.
Imports System.Reflection

Module Dialogs
	Public ReadOnly Texts As New List(Of String)
	Private ReadOnly Replies As New Queue(Of Object)
	Private ReadOnly Done As New List(Of Form)
	Private WithEvents Ticker As Timer

	Public Sub Answer(ByVal ParamArray r() As Object)
		Replies.Clear()
		Texts.Clear()
		Done.Clear()
		For Each x As Object In r
			Replies.Enqueue(x)
		Next
		' A new timer each time, so it ticks on the thread the test runs on.
		If Ticker IsNot Nothing Then Ticker.Dispose()
		Ticker = New Timer With {.Interval = 40}
		Ticker.Start()
	End Sub

	Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
		' A dialog that was closed may be shown again (the program's forms are reused).
		Done.RemoveAll(Function(x) Not x.Visible)
		For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
			If Not f.Modal Or Not f.Visible Or Done.Contains(f) Then Continue For
			If f.GetType().Assembly Is GetType(frmHome).Assembly AndAlso Not (Replies.Count > 0 AndAlso TypeOf Replies.Peek() Is Action(Of Form)) Then Continue For
			Done.Add(f)
			Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
			Texts.Add(If(msg Is Nothing, f.Text, CStr(msg.GetValue(f))))
			Dim r As Object = If(Replies.Count > 0, Replies.Dequeue(), MsgBoxResult.Ok)
			If TypeOf r Is String Then
				f.Controls.OfType(Of TextBox)().First().Text = CStr(r)
				f.DialogResult = DialogResult.OK
			ElseIf TypeOf r Is Action(Of Form) Then
				f.BeginInvoke(DirectCast(r, Action(Of Form)), f)
			Else
				f.DialogResult = CType(CInt(r), DialogResult)
			End If
		Next
	End Sub

	''' <summary>A file dialog answered with this file: typed as the name, then Open (or Save).</summary>
	Public Function FileAs(ByVal fname As String) As Action(Of Form)
		Return Sub(f)
			f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) And Not c.Text.Contains("(*.")).Text = fname
			f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
		End Sub
	End Function

	''' <summary>Calls a member the form keeps to itself (an event raiser or handler).</summary>
	Public Sub Raise(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
		Dim t As Type = target.GetType()
		Dim m As MethodInfo = Nothing
		Do While m Is Nothing And t IsNot Nothing
			m = t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
			t = t.BaseType
		Loop
		m.Invoke(target, args)
		Pump()
	End Sub
End Module
