' Stand-in for SpreadsheetGear's calculation engine: works out the values of "=..." cells
' (numbers, cell and range references, + - * / ^ &, parentheses and a few functions).
Imports System.Globalization
Imports System.Linq

Namespace SpreadsheetGear

    Friend Class Formulas
        Private ReadOnly s As String, ws As IWorksheet
        Private p As Integer

        ''' <summary>Recomputes every formula of the book; repeated passes settle chained formulas.</summary>
        Public Shared Sub Recalc(ByVal book As IWorkbook)
            ' At most eight passes run, each visiting cells in storage order, so a chain of
            ' dependent formulas longer than the passes can settle is left with stale values,
            ' whereas SpreadsheetGear calculates cells in dependency order.
            For pass As Integer = 1 To 8
                Dim changed As Boolean = False
                For Each ws As IWorksheet In book.Worksheets
                    For Each c As Cell In ws.Cells_.Values
                        If c.Formula Is Nothing Then Continue For
                        Dim v As Object
                        Try
                            v = New Formulas(c.Formula.Substring(1), ws).Expr()
                            If TypeOf v Is IRange Then v = If(DirectCast(v, IRange).Value, 0.0)
                        Catch ex As DivideByZeroException
                            v = New ErrorValue("#DIV/0!")
                        Catch ex As Exception
                            ' Any other failure, including a function name the parser does not
                            ' know or malformed text, is shown as #VALUE!; for an unknown function
                            ' name SpreadsheetGear gives #NAME? instead.
                            v = New ErrorValue("#VALUE!")
                        End Try
                        If Not Equals(v, c.Value) AndAlso Not (TypeOf v Is ErrorValue AndAlso TypeOf c.Value Is ErrorValue) Then changed = True
                        c.Value = v
                    Next
                Next
                If Not changed Then Exit For
            Next
        End Sub

        Private Sub New(ByVal text As String, ByVal sheet As IWorksheet)
            s = text.ToUpperInvariant()
            ws = sheet
        End Sub
        Private Function Peek() As Char
            Do While p < s.Length AndAlso s(p) = " "c
                p += 1
            Loop
            Return If(p < s.Length, s(p), ChrW(0))
        End Function
        Private Shared Function Num(ByVal v As Object) As Double
            ' An error value met in arithmetic throws here and so ends as #VALUE! in Recalc, where
            ' SpreadsheetGear passes the original error on, e.g. #DIV/0! from a referenced cell in
            ' =A1+1.
            If TypeOf v Is ErrorValue Then Throw New ArgumentException(v.ToString())
            If TypeOf v Is IRange Then v = DirectCast(v, IRange).Value
            If v Is Nothing Then Return 0
            Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
        End Function
        Private Function Expr() As Object
            Dim v As Object = Term()
            Do
                Dim op As Char = Peek()
                If op <> "+"c And op <> "-"c And op <> "&"c Then Return v
                p += 1
                Dim w As Object = Term()
                If op = "&"c Then
                    v = Str(v) & Str(w)
                Else
                    v = Num(v) + If(op = "+"c, 1, -1) * Num(w)
                End If
            Loop
        End Function
        Private Shared Function Str(ByVal v As Object) As String
            If TypeOf v Is IRange Then v = DirectCast(v, IRange).Value
            Return If(TypeOf v Is Double, CDbl(v).ToString(CultureInfo.CurrentCulture), CStr(If(v, "")))
        End Function
        Private Function Term() As Object
            Dim v As Object = Power()
            Do
                Dim op As Char = Peek()
                If op <> "*"c And op <> "/"c Then Return v
                p += 1
                Dim w As Double = Num(Power())
                If op = "/"c AndAlso w = 0 Then Throw New DivideByZeroException()
                v = If(op = "*"c, Num(v) * w, Num(v) / w)
            Loop
        End Function
        Private Function Power() As Object
            Dim v As Object = Unary()
            Do While Peek() = "^"c
                p += 1
                v = Math.Pow(Num(v), Num(Unary()))
            Loop
            Return v
        End Function
        Private Function Unary() As Object
            Select Case Peek()
                Case "-"c
                    p += 1
                    Return -Num(Unary())
                Case "+"c
                    p += 1
                    Return Unary()
                Case "("c
                    p += 1
                    Dim v As Object = Expr()
                    Peek()
                    p += 1
                    Return v
                Case """"c
                    Dim e As Integer = s.IndexOf(""""c, p + 1)
                    Dim t As String = s.Substring(p + 1, e - p - 1)
                    p = e + 1
                    Return t
            End Select
            Dim st As Integer = p
            If Char.IsDigit(Peek()) Or Peek() = "."c Then
                Do While p < s.Length AndAlso (Char.IsDigit(s(p)) Or s(p) = "."c Or s(p) = "E"c Or ((s(p) = "-"c Or s(p) = "+"c) And s(p - 1) = "E"c))
                    p += 1
                Loop
                Return Double.Parse(s.Substring(st, p - st), CultureInfo.InvariantCulture)
            End If
            Do While p < s.Length AndAlso (Char.IsLetterOrDigit(s(p)) Or s(p) = "$"c Or s(p) = ":"c Or s(p) = "."c)
                p += 1
            Loop
            Dim name As String = s.Substring(st, p - st)
            If name = "" Then Throw New FormatException()
            If Peek() = "("c Then Return Func(name)
            Return ws.Cells(name)
        End Function
        Private Function Func(ByVal name As String) As Object
            p += 1
            Dim args As New List(Of Double)
            Do Until Peek() = ")"c
                Dim v As Object = Expr()
                If TypeOf v Is IRange AndAlso DirectCast(v, IRange).Areas(0).Width * CLng(DirectCast(v, IRange).Areas(0).Height) > 1 Then
                    DirectCast(v, IRange).ForCells(Sub(c) If TypeOf c.Value Is Double Then args.Add(CDbl(c.Value)), False)
                Else
                    Dim o As Object = If(TypeOf v Is IRange, DirectCast(v, IRange).Value, v)
                    If o IsNot Nothing Then args.Add(Num(o))
                End If
                If Peek() = ","c Then p += 1
            Loop
            p += 1
            Select Case name
                Case "SUM" : Return args.Sum()
                Case "AVERAGE" : Return args.Average()
                Case "MIN" : Return args.Min()
                Case "MAX" : Return args.Max()
                Case "COUNT" : Return CDbl(args.Count)
                Case "SQRT" : Return Math.Sqrt(args(0))
                Case "EXP" : Return Math.Exp(args(0))
                Case "LN" : Return Math.Log(args(0))
                Case "LOG10" : Return Math.Log10(args(0))
                Case "LOG" : Return Math.Log(args(0), If(args.Count > 1, args(1), 10))
                Case "ABS" : Return Math.Abs(args(0))
                Case "SIN" : Return Math.Sin(args(0))
                Case "COS" : Return Math.Cos(args(0))
                Case "TAN" : Return Math.Tan(args(0))
                Case "ATAN" : Return Math.Atan(args(0))
                Case "PI" : Return Math.PI
                Case "INT" : Return Math.Floor(args(0))
                Case "ROUND" : Return Math.Round(args(0), CInt(If(args.Count > 1, args(1), 0)), MidpointRounding.AwayFromZero)
                Case "POWER" : Return Math.Pow(args(0), args(1))
            End Select
            Throw New NotSupportedException(name)
        End Function
    End Class

End Namespace
