' Stand-in for pgp32.dll, the plotting helpers: axis scaling, the plot data file for large data sets,
' file-exists test and removal of the plot's temp files.
Public Module pgp32
	' Round axis limits around points 1..npts of Z, widened by the error bars ZErr when ebar is 1; whole decades when linlog is 1.
	Public Sub AutoscalePG(ByVal Z() As Single, ByVal ZErr() As Single, ByRef npts As Short, ByRef KM As Short, ByRef zgrmin As Single, ByRef zgrmax As Single, ByRef linlog As Short, ByRef ebar As Short)
		Dim i As Integer, lo, hi, e, v, stp As Double
		lo = Double.MaxValue : hi = -Double.MaxValue
		For i = 1 To npts
			e = 0
			If ebar = 1 Then e = Math.Abs(ZErr(i))
			v = Z(i) - e
			If linlog = 1 And v <= 0 Then v = Z(i)
			If linlog <> 1 Or v > 0 Then lo = Math.Min(lo, v)
			hi = Math.Max(hi, Z(i) + e)
		Next i
		If hi < lo Then lo = 0 : hi = 1
		If linlog = 1 Then
			If hi <= 0 Then hi = 1
			If lo > hi Or lo <= 0 Then lo = hi / 10
			lo = Math.Floor(Math.Log10(lo)) : hi = Math.Ceiling(Math.Log10(hi))
			If hi <= lo Then hi = lo + 1
			zgrmin = CSng(10 ^ lo) : zgrmax = CSng(10 ^ hi)
		Else
			If hi = lo Then
				e = Math.Abs(hi) * 0.1
				If e = 0 Then e = 1
				lo = lo - e : hi = hi + e
			End If
			' Tick step of 1, 2 or 5 times a power of ten giving about 5 to 10 steps; the limits are whole steps.
			stp = 10 ^ Math.Floor(Math.Log10((hi - lo) / 5))
			If (hi - lo) / stp > 20 Then
				stp = stp * 5
			ElseIf (hi - lo) / stp > 10 Then
				stp = stp * 2
			End If
			zgrmin = CSng(Math.Floor(lo / stp) * stp) : zgrmax = CSng(Math.Ceiling(hi / stp) * stp)
		End If
	End Sub

	' Writes the plot data file pgtemp.dat in the temp folder as frmPGPlot.SavePGFile writes its points: one line
	' "x y yerr xerr" per point, yerr taken from SIG when ifsig is 1 and 0 otherwise, xerr 0.
	Public Sub pgdat(ByVal X() As Single, ByVal Y() As Single, ByVal SIG() As Single, ByRef npts As Short, ByRef ifsig As Short)
		Dim i As Integer, sb As New System.Text.StringBuilder
		For i = 1 To npts
			sb.Append(Str(X(i)) & " " & Str(Y(i)) & " " & Str(If(ifsig = 1, SIG(i), 0.0!)) & " " & Str(0.0!) & vbCrLf)
		Next i
		IO.File.WriteAllText(IO.Path.Combine(IO.Path.GetTempPath(), "pgtemp.dat"), sb.ToString())
	End Sub

	' IntErr is -1 when the file or folder FName exists, 0 when it doesn't.
	Public Sub myexist(ByVal FName As String, ByRef IntErr As Short)
		FName = Trim(Replace(FName & "", Chr(0), " "))
		If IO.Path.DirectorySeparatorChar = "/" Then FName = Replace(FName, "\", "/")
		IntErr = 0
		If FName <> "" AndAlso (IO.File.Exists(FName) Or IO.Directory.Exists(FName)) Then IntErr = -1
	End Sub

	' Removes the plot's temp files (pgtemp.dat, pgtemp.cfg, pgtemp.ps) from the temp folder; NoDel is -1 on failure.
	Public Sub DelTemp(ByRef NoDel As Short)
		NoDel = DelFiles("pgtemp.dat", "pgtemp.cfg", "pgtemp.ps")
	End Sub

	' Removes the second data set's temp file pgtemp2.dat; NoDel is -1 on failure.
	Public Sub DelTemp2(ByRef NoDel As Short)
		NoDel = DelFiles("pgtemp2.dat")
	End Sub

	Private Function DelFiles(ByVal ParamArray names() As String) As Short
		Dim n As String
		Try
			For Each n In names
				n = IO.Path.Combine(IO.Path.GetTempPath(), n)
				If IO.File.Exists(n) Then IO.File.Delete(n)
			Next n
			Return 0
		Catch
			Return -1
		End Try
	End Function
End Module
