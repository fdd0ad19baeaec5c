' Stand-in for fitcom32.dll, the program's shared Fortran helpers: reading numbers typed as text,
' setting error bars from the error mode, and flagging values a fit or log plot cannot use.
Public Module fitcom32
	' Reads a real number from the text (blank reads as 0, as a Fortran F field does); ierr is 1 when it isn't a number.
	Public Sub trapreal(ByVal mystring As String, ByRef xmy As Single, ByRef ierr As Short)
		Dim d As Double
		ierr = 0
		If ReadNum(mystring, d) Then xmy = CSng(d) Else ierr = 1
	End Sub

	' Reads a whole number from the text; ierr is 1 when it isn't one.
	Public Sub trapint(ByVal mystring As String, ByRef intout As Short, ByRef ierr As Short)
		Dim d As Double
		ierr = 0
		If ReadNum(mystring, d) AndAlso d = Math.Floor(d) AndAlso Math.Abs(d) <= 32767 AndAlso InStr(mystring, ".") = 0 AndAlso InStr(LCase(mystring), "e") = 0 Then intout = CShort(d) Else ierr = 1
	End Sub

	Private Function ReadNum(ByVal s As String, ByRef d As Double) As Boolean
		s = Trim(Replace(Replace(s & "", Chr(0), " "), vbTab, " "))
		d = 0
		If s = "" Then Return True
		s = Replace(Replace(s, "d", "e"), "D", "e")
		Return Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) AndAlso Math.Abs(d) <= Single.MaxValue
	End Function

	' Sets the error bars of points 1..npts from the error mode: MODE 1 with imode 1 a fraction Yerr of each value,
	' 2 the constant Yerr, 3 the errors already typed; MODE 0 gives 1 and MODE -1 SQRT(|y|). izerr is 1 when a sigma is <= 0.
	Public Sub SIG(ByRef npts As Short, ByRef Yerr As Single, ByRef MODE As Short, ByRef imode As Short, ByVal Y() As Single, ByVal SIGMAY() As Single, ByRef MM As Short, ByRef izerr As Short)
		Dim i As Integer
		izerr = 0
		For i = 1 To npts
			If MODE = 1 And imode = 1 Then
				SIGMAY(i) = Y(i) * Yerr
			ElseIf MODE = 1 And imode = 2 Then
				SIGMAY(i) = Yerr
			ElseIf MODE = 0 Then
				SIGMAY(i) = 1
			ElseIf MODE = -1 Then
				SIGMAY(i) = CSng(Math.Sqrt(Math.Abs(Y(i))))
			End If
			If SIGMAY(i) <= 0 Then izerr = 1
		Next i
	End Sub

	' Flags, for points 1..npts: isigerr a zero error bar; iyerr/ixerr Y/X values the (Linfit-numbered) function jf
	' cannot take: logs need values > 0 (Y for 2 and 3, X for 2), inverses need non-zero values (Y for 9, 10; X for 8, 10, 11).
	Public Sub trapzero(ByVal X() As Single, ByVal Y() As Single, ByVal SIGMAY() As Single, ByRef jf As Short, ByRef npts As Short, ByRef KM As Short, ByRef ixerr As Short, ByRef iyerr As Short, ByRef isigerr As Short)
		Dim i As Integer
		ixerr = 0 : iyerr = 0 : isigerr = 0
		For i = 1 To npts
			If SIGMAY(i) = 0 Then isigerr = 1
			If (jf = 2 Or jf = 3) And Y(i) <= 0 Then iyerr = 1
			If (jf = 9 Or jf = 10) And Y(i) = 0 Then iyerr = 1
			If jf = 2 And X(i) <= 0 Then ixerr = 1
			If (jf = 8 Or jf = 10 Or jf = 11) And X(i) = 0 Then ixerr = 1
		Next i
	End Sub
End Module
