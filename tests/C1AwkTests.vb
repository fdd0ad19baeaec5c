' Issue 3: the Data screen splits each line into fields with VSAwk1 (FS " ," & tab): from a file
' (OpenFile) and from the keyboard (Enter Data, readxy); the spreadsheet's Data/Parse splits a
' text column.
Imports System.Reflection

' Answers the modal boxes a job opens, on a timer: the Enter Data options get the chosen source,
' an InputBox the next queued answer, a message box is recorded and closed with its first button.
Friend Class Answerer
	Implements IDisposable
	Public ReadOnly Answers As New Queue(Of String)
	Public ReadOnly Messages As New List(Of String)
	Public FromKeyboard As Boolean
	Private WithEvents T As New Timer With {.Interval = 50, .Enabled = True}

	Private Sub T_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles T.Tick
		T.Stop()
		For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
			If Not f.Visible Then Continue For
			If TypeOf f Is frmDataEntryOptions Then
				Dim o As frmDataEntryOptions = f
				If FromKeyboard Then o.optDataFrKeyboard.Checked = True Else o.optDataFrFile.Checked = True
				o.cmdOK.PerformClick()
			ElseIf f.GetType().Name = "MessageBoxForm" Then
				Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
				f.Controls.OfType(Of Button)().First().PerformClick()
			ElseIf f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Any() Then
				f.Controls.OfType(Of TextBox)().First().Text = If(Answers.Count > 0, Answers.Dequeue(), "")
				f.DialogResult = DialogResult.OK
			Else
				Continue For
			End If
			Exit For
		Next
		T.Start()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		T.Dispose()
	End Sub
End Class

Public Class C1AwkTests
	Private Shared Function OnDataScreen() As frmData
		StartProgram()
		Forms.frmHome.cmdEnterData.PerformClick()
		Pump()
		Return Forms.frmData
	End Function

	' The points as the program stored them, and as the grid shows them (X, Y in columns A, B).
	Private Shared Sub AssertPoints(ByVal f As frmData, ByVal ParamArray xy() As Single)
		Dim n As Short, km As Short, X() As Single, Y() As Single, S() As Single
		STOREDAT.store_npts(n, 1)
		STOREDAT.store_KM(km, 1)
		STOREDAT.store_xysig(X, Y, S, km, 1)
		Assert.Equal(xy.Length \ 2, CInt(n))
		For i As Integer = 1 To n
			Assert.Equal(xy(2 * i - 2), X(i))
			Assert.Equal(xy(2 * i - 1), Y(i))
			Assert.Equal(xy(2 * i - 2), CSng(f.grdData.ActiveWorksheet.Cells(i - 1, 0).Value))
			Assert.Equal(xy(2 * i - 1), CSng(f.grdData.ActiveWorksheet.Cells(i - 1, 1).Value))
		Next
	End Sub

	<Theory>
	<InlineData("x y" & vbCrLf & "1 3" & vbCrLf & "2  5" & vbCrLf & "4 9")>
	<InlineData("1,3" & vbCrLf & "2,5" & vbCrLf & "4,9,")>
	<InlineData("1, 3, 0.5" & vbCrLf & "2, 5, 0.5" & vbCrLf & "4, 9, 0.5")>
	<InlineData("1" & vbTab & "3" & vbCrLf & vbTab & "2" & vbTab & vbTab & "5 " & vbCrLf & "4 ,	9")>
	Public Sub DataFileLinesSplitOnBlanksCommasAndTabs(ByVal text As String)
		Dim f As frmData = OnDataScreen()
		Dim path As String = System.IO.Path.GetTempFileName()
		System.IO.File.WriteAllText(path, text & vbCrLf)
		Using a As New Answerer
			f.GetType().GetMethod("OpenFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {path})
			Assert.Empty(a.Messages)
		End Using
		AssertPoints(f, 1, 3, 2, 5, 4, 9)
	End Sub

	<Fact>
	Public Sub KeyboardEntryNeedsXAndY()
		Dim f As frmData = OnDataScreen()
		Using a As New Answerer With {.FromKeyboard = True}
			For Each s As String In New String() {"2.5, 7", "2.5", "3 9", "4" & vbTab & ",11", "*"}
				a.Answers.Enqueue(s)
			Next
			f.cmdEnterData.PerformClick()
			Assert.Equal(New String() {"Data Entry Error, please try again."}, a.Messages.ToArray())
			Assert.Empty(a.Answers)
		End Using
		AssertPoints(f, 2.5, 7, 3, 9, 4, 11)
	End Sub

	<Fact>
	Public Sub ParseSplitsTextColumnIntoColumns()
		StartProgram()
		Forms.frmHome.cmdSpread.PerformClick()
		Pump()
		Dim c = Forms.frmSpread.grdSpread.ActiveWorksheet.Cells
		c("A1").Value = "1.5  2.5 3.5"
		c("A2").Value = " 4" & vbTab & "5"
		c("A1:A2").Select()
		Using a As New Answerer
			Forms.frmSpread.mnuDataParse.PerformClick()
			Assert.Single(a.Messages)
			Assert.StartsWith("Data will be parsed into  3 columns", a.Messages(0))
		End Using
		Assert.Equal(New Object() {"1.5", "2.5", "3.5", "4", "5", Nothing}, New Object() {c(0, 0).Value, c(0, 1).Value, c(0, 2).Value, c(1, 0).Value, c(1, 1).Value, c(1, 2).Value})
	End Sub
End Class
