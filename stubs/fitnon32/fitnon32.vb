' Stand-in for fitnon32.dll, the Fortran non-linear fitting routines: the Levenberg-Marquardt least-squares
' fit (lsnonw) and the parser for the user's fitting function in Z and a1..a10 (chkparm, tparsebuf,
' holdstringbuf, maprootbuf).
Public Module fitnon32
	Private Slots(10) As String
	Private LastErr As String = ""
	Private MapRoot As Boolean
	Private ReadOnly Fns() As String = {"exp", "ln", "log", "log10", "sqrt", "sin", "cos", "tan", "asin", "acos", "atan", "sinh", "cosh", "tanh", "abs"}

	' A compiled expression in postfix order: op 0 number, 1 Z, 2 parameter (V = its number), 3 + 4 - 5 * 6 / 7 power,
	' 8 negate, 10 + k function Fns(k).
	Private Class Prog
		Public Op As New List(Of Integer)
		Public V As New List(Of Double)
		Public MaxA As Integer
	End Class
	Private src As String, pos As Integer, cur As Prog
	Private UF(10) As Prog, mJf, mN As Integer, mX(), mY(), mW() As Double

	' iputget 0 stores InString in slot ident (0 the equation, i the derivative by a_i), 3 gives the explanation of
	' the last failed fit in ErrString.
	Public Sub holdstringbuf(ByRef InString As String, ByRef ErrString As String, ByRef iputget As Short, ByRef ident As Short)
		Select Case iputget
			Case 0 : Slots(ident) = Trim(Replace(InString & "", Chr(0), " "))
			Case 3 : Fill(ErrString, LastErr)
		End Select
	End Sub

	' IMapRoot 1: SQRT of a negative number gives 0 instead of an error.
	Public Sub maprootbuf(ByRef IMapRoot As Short)
		MapRoot = (IMapRoot = 1)
	End Sub

	' Checks the equation; nterms gets the highest parameter number it uses. ErrFlag 1 and the reason in ErrString on an error.
	Public Sub chkparm(ByVal InString As String, ByRef nterms As Short, ByRef KN As Short, ByRef ErrString As String, ByRef ErrFlag As Short)
		Dim p As Prog
		ErrFlag = 0
		Try
			p = Compile(InString)
			If p.MaxA > KN Then Throw New FormatException("Parameter a" & p.MaxA & " not allowed; the last one is a" & KN)
			nterms = CShort(p.MaxA)
		Catch e As FormatException
			ErrFlag = 1 : Fill(ErrString, e.Message)
		End Try
	End Sub

	' Evaluates the equation at Z with parameters AA(1..KN) into funcVal; ErrFlag 1 and the reason in ErrString when it can't.
	Public Sub tparsebuf(ByVal InString As String, ByVal AA() As Single, ByRef Z As Single, ByRef KN As Short, ByRef nterms As Short, ByRef funcVal As Double, ByRef ErrString As String, ByRef ErrFlag As Short)
		Dim a(KN) As Double, i As Integer, msg As String = ""
		ErrFlag = 0
		For i = 1 To Math.Min(KN, UBound(AA))
			a(i) = AA(i)
		Next i
		Try
			If Not Eval(Compile(InString), Z, a, funcVal, msg) Then ErrFlag = 1 : Fill(ErrString, msg)
		Catch e As FormatException
			ErrFlag = 1 : Fill(ErrString, e.Message)
		End Try
	End Sub

	' Levenberg-Marquardt fit of function jf (1..10 built in, 11 the user's with the derivatives typed, 12 the user's with
	' numeric derivatives) to points 1..npts. IA(j) = 0 holds AA(j). MODE 1 weights by 1/SIGMAY^2, 0 by 1, -1 by 1/|Y|.
	' Returns AA, Sigfia (errors scaled to reduced chi-square 1), CHISQ (reduced), pchi (probability of exceeding the
	' chi-square), flamda, niter (at most 100) and yfit. On failure CHISQ is -1 and holdstringbuf 3 gives the reason.
	Public Sub lsnonw(ByVal X() As Single, ByVal Y() As Single, ByVal SIGMAY() As Single, ByRef npts As Short, ByRef MODE As Short, ByRef NTOT As Short, ByRef NCON As Short, ByVal AA() As Single, ByVal Sigfia() As Single, ByVal IA() As Short, ByRef jf As Short, ByRef CHISQ As Single, ByRef pchi As Single, ByRef flamda As Single, ByRef niter As Short, ByVal yfit() As Single, ByRef KM As Short, ByRef KN As Short)
		Dim i, j, k, m, quiet As Integer, msg As String = "", fr(NTOT) As Integer, better As Boolean
		Dim a(NTOT), b(), chi, chi2, lam, f, al(NTOT, NTOT), be(NTOT), sc(NTOT), c(NTOT, NTOT) As Double
		CHISQ = -1
		LastErr = "Singular matrix: the parameters cannot be told apart; hold one or revise estimates"
		mN = npts : mJf = jf
		ReDim mX(mN), mY(mN), mW(mN)
		For i = 1 To mN
			mX(i) = X(i) : mY(i) = Y(i) : mW(i) = 1
			If MODE = 1 Then
				If SIGMAY(i) = 0 Then LastErr = "The Y error of point" & Str(i) & " is zero" : Return
				mW(i) = 1 / CDbl(SIGMAY(i)) ^ 2
			ElseIf MODE = -1 And Y(i) <> 0 Then
				mW(i) = 1 / Math.Abs(CDbl(Y(i)))
			End If
		Next i
		For j = 1 To NTOT
			a(j) = AA(j)
			If IA(j) <> 0 Then m = m + 1 : fr(m) = j
		Next j
		If m = 0 Then LastErr = "All parameters are held constant; at least one must vary" : Return
		If npts <= m Then LastErr = "Too few data points for" & Str(m) & " free parameters" : Return
		If jf >= 11 Then
			Try
				UF(0) = Compile(Slots(0))
				If jf = 11 Then
					For k = 1 To m
						UF(fr(k)) = Compile(Slots(fr(k)))
					Next k
				End If
			Catch e As FormatException
				LastErr = If(k = 0, "User function: ", "Derivative by a" & fr(k) & ": ") & e.Message : Return
			End Try
		End If
		chi = ChiSum(a, msg)
		If Double.IsNaN(chi) Or Double.IsInfinity(chi) Then LastErr = "Fit cannot start: " & msg & "; check estimates" : Return
		lam = 0.001 : niter = 0
		Do
			niter = niter + 1
			If Not Curv(a, fr, m, al, be, sc, msg) Then LastErr = msg : Return
			Do
				If Not Scaled(al, sc, m, lam, c) Then Return
				b = a.Clone()
				For j = 1 To m
					For k = 1 To m
						b(fr(j)) = b(fr(j)) + c(j, k) * be(k) / (sc(j) * sc(k))
					Next k
				Next j
				chi2 = ChiSum(b, msg)
				better = (chi2 <= chi * (1 + 0.000000000001))
				If better Then Exit Do
				lam = lam * 10
			Loop Until lam > 1.0E+20
			If Not better Then Exit Do
			' Done after two steps in a row that lower chi-square by a negligible fraction.
			If chi - chi2 <= 0.0000000001 * chi2 + 1.0E-300 Then quiet = quiet + 1 Else quiet = 0
			a = b : chi = chi2 : lam = lam / 10
		Loop Until quiet >= 2 Or niter >= 100
		If Not Curv(a, fr, m, al, be, sc, msg) Then LastErr = msg : Return
		If Not Scaled(al, sc, m, 0, c) Then Return
		CHISQ = CSng(chi / (npts - m))
		pchi = CSng(ChiProb(npts - m, chi))
		flamda = CSng(lam)
		For j = 1 To NTOT
			AA(j) = CSng(a(j)) : Sigfia(j) = 0
		Next j
		For j = 1 To m
			Sigfia(fr(j)) = CSng(Math.Sqrt(c(j, j) * CHISQ) / sc(j))
		Next j
		For i = 1 To mN
			Fv(mX(i), a, f, msg)
			yfit(i) = CSng(f)
		Next i
		LastErr = ""
	End Sub

	' Value FUNCTN of function jf at Z (dyda is left as it is); 0 where it can't be evaluated.
	Public Sub Funcsnbuf(ByRef Z As Single, ByVal AA() As Single, ByRef FUNCTN As Single, ByVal dyda() As Single, ByRef jf As Short, ByRef NTOT As Short, ByRef KN As Short)
		Dim a(NTOT) As Double, j As Integer, r As Double, msg As String = ""
		mJf = jf
		For j = 1 To NTOT
			a(j) = AA(j)
		Next j
		Try
			If jf >= 11 Then UF(0) = Compile(Slots(0))
			FUNCTN = CSng(If(Fv(Z, a, r, msg), r, 0))
		Catch e As FormatException
			FUNCTN = 0
		End Try
	End Sub

	' The curvature matrix al and gradient be of chi-square over the free parameters fr(1..m); sc gets SQRT of al's diagonal.
	Private Function Curv(ByVal a() As Double, ByVal fr() As Integer, ByVal m As Integer, ByVal al(,) As Double, ByVal be() As Double, ByVal sc() As Double, ByRef msg As String) As Boolean
		Dim i, j, k As Integer, f As Double, dy(m) As Double
		Array.Clear(al, 0, al.Length) : Array.Clear(be, 0, be.Length)
		For i = 1 To mN
			If Not Fv(mX(i), a, f, msg) Then msg = msg & " at x =" & Str(CSng(mX(i))) : Return False
			For j = 1 To m
				If Not Dv(mX(i), a, fr(j), dy(j), msg) Then msg = "Derivative by a" & fr(j) & ": " & msg & " at x =" & Str(CSng(mX(i))) : Return False
			Next j
			For j = 1 To m
				be(j) = be(j) + mW(i) * (mY(i) - f) * dy(j)
				For k = 1 To j
					al(j, k) = al(j, k) + mW(i) * dy(j) * dy(k)
					al(k, j) = al(j, k)
				Next k
			Next j
		Next i
		For j = 1 To m
			sc(j) = Math.Sqrt(al(j, j))
			If sc(j) = 0 Or Double.IsNaN(sc(j)) Or Double.IsInfinity(sc(j)) Then msg = "Parameter a" & fr(j) & " has no usable effect on the function; hold it or revise it" : Return False
		Next j
		Return True
	End Function

	' c = inverse of al scaled to unit diagonal, with the diagonal raised by lam; False (LastErr set before) when singular.
	Private Function Scaled(ByVal al(,) As Double, ByVal sc() As Double, ByVal m As Integer, ByVal lam As Double, ByVal c(,) As Double) As Boolean
		Dim g(m, 2 * m) As Double, i, j, k, p As Integer, t As Double
		For i = 1 To m
			For j = 1 To m
				g(i, j) = al(i, j) / (sc(i) * sc(j))
			Next j
			g(i, i) = 1 + lam : g(i, m + i) = 1
		Next i
		For k = 1 To m
			p = k
			For i = k + 1 To m
				If Math.Abs(g(i, k)) > Math.Abs(g(p, k)) Then p = i
			Next i
			If Math.Abs(g(p, k)) < 0.0000000000001 Then Return False
			For j = 1 To 2 * m
				t = g(k, j) : g(k, j) = g(p, j) : g(p, j) = t
			Next j
			t = g(k, k)
			For j = 1 To 2 * m
				g(k, j) = g(k, j) / t
			Next j
			For i = 1 To m
				t = g(i, k)
				If i <> k Then
					For j = 1 To 2 * m
						g(i, j) = g(i, j) - t * g(k, j)
					Next j
				End If
			Next i
		Next k
		For i = 1 To m
			For j = 1 To m
				c(i, j) = g(i, m + j)
			Next j
		Next i
		Return True
	End Function

	' Weighted sum of squared residuals; NaN (reason in msg) when the function can't be evaluated.
	Private Function ChiSum(ByVal a() As Double, ByRef msg As String) As Double
		Dim i As Integer, f, s As Double
		For i = 1 To mN
			If Not Fv(mX(i), a, f, msg) Then msg = msg & " at x =" & Str(CSng(mX(i))) : Return Double.NaN
			s = s + mW(i) * (mY(i) - f) ^ 2
		Next i
		Return s
	End Function

	' Value of the fitting function at x (Nonlin's numbering, as frmFit.Functm lists them).
	Private Function Fv(ByVal x As Double, ByVal a() As Double, ByRef r As Double, ByRef msg As String) As Boolean
		Dim w As Double
		Select Case mJf
			Case 1 : r = a(1) + a(2) * x
			Case 2 : r = a(1) * x ^ a(2)
			Case 3 : r = a(1) * Math.Exp(a(2) * x)
			Case 4 : r = a(1) * (Math.Exp(a(2) * x) - 1)
			Case 5 : r = a(1) - (a(1) - a(2)) * Math.Exp(a(3) * x)
			Case 6 : r = a(1) * Math.Exp(a(2) * x) + a(3)
			Case 7 : r = 1 / (a(1) + a(2) / x)
			Case 8 : r = a(1) * Math.Sqrt((a(2) * x - a(3)) ^ 2 + a(4) ^ 2)
			Case 9, 10
				w = a(3) * x - 1 / (a(4) * x)
				If mJf = 9 Then r = a(1) + a(2) / (1 + a(2) ^ 2 * w ^ 2) Else r = a(1) * x - w / (1 / a(2) ^ 2 + w ^ 2)
			Case Else : Return Eval(UF(0), x, a, r, msg)
		End Select
		msg = "Overflow or undefined value"
		Return Not (Double.IsNaN(r) Or Double.IsInfinity(r))
	End Function

	' Derivative by a(j) at x: the user's typed derivative for function 11, else a central difference.
	Private Function Dv(ByVal x As Double, ByVal a() As Double, ByVal j As Integer, ByRef r As Double, ByRef msg As String) As Boolean
		Dim s As Double = a(j), h As Double = Math.Abs(a(j)) * 0.00001, f1, f2 As Double, ok As Boolean
		If mJf = 11 Then Return Eval(UF(j), x, a, r, msg)
		If h = 0 Then h = 0.0000001
		a(j) = s + h : ok = Fv(x, a, f1, msg)
		a(j) = s - h : ok = ok AndAlso Fv(x, a, f2, msg)
		a(j) = s
		r = (f1 - f2) / (2 * h)
		Return ok
	End Function

	' Probability that chi-square with nu degrees of freedom exceeds chi: the regularized upper incomplete gamma Q(nu/2, chi/2).
	Private Function ChiProb(ByVal nu As Double, ByVal chi As Double) As Double
		Dim a As Double = nu / 2, x As Double = chi / 2, t, s, b, c, d, h, an As Double, i As Integer
		If x <= 0 Then Return 1
		s = a + 1 : t = 1
		Do While s < 8
			t = t * s : s = s + 1
		Loop
		' Log of x^a e^-x / Gamma(a), Gamma from Stirling's series after shifting the argument above 8.
		Dim lg As Double = a * Math.Log(x) - x + Math.Log(a * t) - ((s - 0.5) * Math.Log(s) - s + 0.918938533204673 + 1 / (12 * s) - 1 / (360 * s ^ 3) + 1 / (1260 * s ^ 5))
		If x < a + 1 Then
			t = 1 / a : s = t
			For i = 1 To 1000
				t = t * x / (a + i) : s = s + t
				If Math.Abs(t) < Math.Abs(s) * 0.000000000000001 Then Exit For
			Next i
			Return Math.Max(0, 1 - s * Math.Exp(lg))
		End If
		b = x + 1 - a : c = 1.0E+300 : d = 1 / b : h = d
		For i = 1 To 1000
			an = -i * (i - a) : b = b + 2
			d = an * d + b : c = b + an / c
			If Math.Abs(d) < 1.0E-300 Then d = 1.0E-300
			If Math.Abs(c) < 1.0E-300 Then c = 1.0E-300
			d = 1 / d : h = h * d * c
			If Math.Abs(d * c - 1) < 0.000000000000001 Then Exit For
		Next i
		Return Math.Exp(lg) * h
	End Function

	Private Sub Fill(ByRef s As String, ByVal msg As String)
		s = msg & Space(Math.Max(0, Len(s) - Len(msg)))
	End Sub

	' ---- The expression parser: expr = term {+|- term}, term = factor {*|/ factor}, factor = [-|+] factor | primary [^ or ** factor]
	Private Function Compile(ByVal s As String) As Prog
		src = LCase(Trim(Replace(Replace(s & "", Chr(0), " "), vbTab, " ")))
		If src = "" Then Throw New FormatException("No equation entered")
		pos = 1 : cur = New Prog
		PExpr()
		If Peek() <> "" Then Throw New FormatException("Unexpected '" & Peek() & "' at position" & Str(pos))
		Return cur
	End Function

	Private Function Peek() As String
		Do While Mid(src, pos, 1) = " "
			pos = pos + 1
		Loop
		Return Mid(src, pos, 1)
	End Function

	Private Sub Emit(ByVal op As Integer, Optional ByVal v As Double = 0)
		cur.Op.Add(op) : cur.V.Add(v)
	End Sub

	Private Sub PExpr()
		Dim c As String
		PTerm()
		Do While Peek() = "+" Or Peek() = "-"
			c = Peek() : pos = pos + 1
			PTerm()
			Emit(If(c = "+", 3, 4))
		Loop
	End Sub

	Private Sub PTerm()
		Dim c As String
		PFactor()
		Do While (Peek() = "*" And Mid(src, pos, 2) <> "**") Or Peek() = "/"
			c = Peek() : pos = pos + 1
			PFactor()
			Emit(If(c = "*", 5, 6))
		Loop
	End Sub

	Private Sub PFactor()
		Dim c As String = Peek()
		If c = "-" Or c = "+" Then
			pos = pos + 1
			PFactor()
			If c = "-" Then Emit(8)
			Return
		End If
		PPrimary()
		If Peek() = "^" Or Mid(src, pos, 2) = "**" Then
			pos = pos + If(Peek() = "^", 1, 2)
			PFactor()
			Emit(7)
		End If
	End Sub

	Private Sub PPrimary()
		Dim c As String = Peek(), st As Integer = pos, w As String, k As Integer, d As Double
		If c = "(" Then
			pos = pos + 1
			PExpr()
			If Peek() <> ")" Then Throw New FormatException("Missing ')'")
			pos = pos + 1
		ElseIf c Like "[0-9.]" Then
			Do While Mid(src, pos, 1) Like "[0-9.]"
				pos = pos + 1
			Loop
			If Mid(src, pos, 2) Like "[ed]#" Or Mid(src, pos, 3) Like "[ed][+-]#" Then
				pos = pos + 2
				Do While Mid(src, pos, 1) Like "#"
					pos = pos + 1
				Loop
			End If
			w = Mid(src, st, pos - st)
			If Not Double.TryParse(Replace(w, "d", "e"), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Throw New FormatException("Bad number '" & w & "'")
			Emit(0, d)
		ElseIf c Like "[a-z]" Then
			Do While Mid(src, pos, 1) Like "[a-z0-9_]"
				pos = pos + 1
			Loop
			w = Mid(src, st, pos - st)
			k = Array.IndexOf(Fns, w)
			If w = "z" Then
				Emit(1)
			ElseIf w Like "a#" Or w Like "a##" Then
				k = CInt(Mid(w, 2))
				If k < 1 Then Throw New FormatException("Parameter " & w & " not allowed; they start at a1")
				cur.MaxA = Math.Max(cur.MaxA, k)
				Emit(2, k)
			ElseIf k >= 0 Then
				If Peek() <> "(" Then Throw New FormatException("'(' expected after " & w)
				pos = pos + 1
				PExpr()
				If Peek() <> ")" Then Throw New FormatException("Missing ')'")
				pos = pos + 1
				Emit(10 + k)
			Else
				Throw New FormatException("Unknown name '" & w & "': use Z, a1..a10 and functions")
			End If
		ElseIf c = "" Then
			Throw New FormatException("Equation ends too soon")
		Else
			Throw New FormatException("Unexpected '" & c & "' at position" & Str(pos))
		End If
	End Sub

	' Evaluates p at Z = z with parameters a(1..); False with the reason in msg when it can't.
	Private Function Eval(ByVal p As Prog, ByVal z As Double, ByVal a() As Double, ByRef r As Double, ByRef msg As String) As Boolean
		Dim st(p.Op.Count) As Double, n, i, o As Integer, x, y As Double
		For i = 0 To p.Op.Count - 1
			o = p.Op(i)
			If o <= 2 Then
				If o = 2 AndAlso p.V(i) > UBound(a) Then msg = "Parameter a" & p.V(i) & " is beyond the number of parameters" : Return False
				st(n) = If(o = 0, p.V(i), If(o = 1, z, a(CInt(p.V(i)))))
				n = n + 1
			ElseIf o = 8 Then
				st(n - 1) = -st(n - 1)
			ElseIf o < 8 Then
				n = n - 1 : x = st(n - 1) : y = st(n)
				If o = 6 And y = 0 Then msg = "Division by zero" : Return False
				If o = 7 And x = 0 And y < 0 Then msg = "Division by zero" : Return False
				If o = 7 And x < 0 And y <> Math.Floor(y) Then msg = "Negative number to a non-integer power" : Return False
				Select Case o
					Case 3 : x = x + y
					Case 4 : x = x - y
					Case 5 : x = x * y
					Case 6 : x = x / y
					Case 7 : x = Math.Pow(x, y)
				End Select
				st(n - 1) = x
			Else
				x = st(n - 1)
				Select Case Fns(o - 10)
					Case "ln", "log", "log10"
						If x <= 0 Then msg = "Logarithm of a number <= 0" : Return False
						x = If(o = 13, Math.Log10(x), Math.Log(x))
					Case "sqrt"
						If x < 0 And Not MapRoot Then msg = "SQRT of a negative number" : Return False
						x = If(x < 0, 0, Math.Sqrt(x))
					Case "asin", "acos"
						If Math.Abs(x) > 1 Then msg = UCase(Fns(o - 10)) & " of a number beyond 1" : Return False
						x = If(o = 18, Math.Asin(x), Math.Acos(x))
					Case "exp" : x = Math.Exp(x)
					Case "sin" : x = Math.Sin(x)
					Case "cos" : x = Math.Cos(x)
					Case "tan" : x = Math.Tan(x)
					Case "atan" : x = Math.Atan(x)
					Case "sinh" : x = Math.Sinh(x)
					Case "cosh" : x = Math.Cosh(x)
					Case "tanh" : x = Math.Tanh(x)
					Case "abs" : x = Math.Abs(x)
				End Select
				st(n - 1) = x
			End If
			If Double.IsNaN(st(n - 1)) Or Double.IsInfinity(st(n - 1)) Then msg = "Overflow" : Return False
		Next i
		r = st(0)
		Return True
	End Function
End Module
