' Issue 3: the Data screen splits each line into fields with VSAwk1 (FS " ," & tab); a typed point
' needs its X and Y.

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

	<Fact>
	Public Sub KeyboardEntryNeedsXAndY()
		Dim f As frmData = OnDataScreen()
		Answer(New Action(Of Form)(Sub(o)
			CType(o, frmDataEntryOptions).optDataFrKeyboard.Checked = True
			CType(o, frmDataEntryOptions).cmdOK.PerformClick()
		End Sub), "2.5, 7", "2.5", MsgBoxResult.Ok, "3 9", "4" & vbTab & ",11", "*")
		f.cmdEnterData.PerformClick()
		Assert.Single(Texts, "Data Entry Error, please try again.")
		AssertPoints(f, 2.5, 7, 3, 9, 4, 11)
	End Sub
End Class
