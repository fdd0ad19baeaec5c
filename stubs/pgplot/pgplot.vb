' Stand-in for pgplot.exe, the plot renderer host program the PGPlot screen launches:
'   pgplot ps <cfg>   writes the plot as a PostScript page (to the cfg's psfile, else pgtemp.ps
'                     in the temp folder);
'   pgplot wv <cfg>   shows the same plot in a window (Enter or Esc closes it).
' The cfg holds key=value lines (written by frmPGPlot.SaveCfg); the data files hold one point a
' line "x y [yerr [xerr]]" and, after a line "curve", the fit curve as "x y" lines.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Windows.Forms

Public Module PGPlotHost
	Public Function Main(ByVal args() As String) As Integer
		If args.Length < 2 Then
			Console.Error.WriteLine("usage: pgplot wv|ps file.cfg")
			Return 1
		End If
		Dim p As New Plot(args(1))
		If args(0).ToLower() = "ps" Then
			Dim f As String = p.Item("psfile")
			If f = "" Then f = Path.Combine(Path.GetTempPath(), "pgtemp.ps")
			Dim ps As New PSCanvas
			p.Draw(ps)
			File.WriteAllText(f, ps.Page(p), System.Text.Encoding.GetEncoding(28591))
		Else
			Application.Run(New PlotWindow(p))
		End If
		Return 0
	End Function
End Module

Public Class DataSet
	Public X, Y, EY, EX, CX, CY As New List(Of Double)
	Public Sub New(ByVal fileName As String)
		Dim inCurve As Boolean
		For Each ln As String In File.ReadAllLines(fileName)
			Dim t() As String = ln.Split(New Char() {" "c, ControlChars.Tab, ","c}, StringSplitOptions.RemoveEmptyEntries)
			If t.Length = 0 Then Continue For
			If t(0).ToLower() = "curve" Then inCurve = True : Continue For
			Dim v(3) As Double
			For i As Integer = 0 To Math.Min(3, t.Length - 1)
				Double.TryParse(t(i), NumberStyles.Float, CultureInfo.InvariantCulture, v(i))
			Next
			If t.Length < 2 Then Continue For
			If inCurve Then
				CX.Add(v(0)) : CY.Add(v(1))
			Else
				X.Add(v(0)) : Y.Add(v(1)) : EY.Add(Math.Abs(v(2))) : EX.Add(Math.Abs(v(3)))
			End If
		Next
	End Sub
End Class

' Drawing surface in page points (1/72 inch), origin at the bottom left.
Public MustInherit Class Canvas
	Public DashStyleNo As Integer = 1
	Public FontNo As Integer = 1
	Public MustOverride Sub Lines(ByVal pts As List(Of PointF))
	Public MustOverride Sub Fill(ByVal pts As List(Of PointF))
	' align: 0 left, 0.5 centre, 1 right; angle in degrees.
	Public MustOverride Sub Text(ByVal x As Single, ByVal y As Single, ByVal s As String, ByVal size As Single, ByVal align As Single, ByVal angle As Single)
	Public Sub Line(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
		Lines(New List(Of PointF) From {New PointF(x1, y1), New PointF(x2, y2)})
	End Sub
End Class

Public Class Plot
	Private ReadOnly Cfg As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
	Public Sets As New List(Of DataSet)
	Public W, H As Single ' page size in points
	Private X0, Y0, BW, BH As Single ' plot box
	Private XMin, XMax, YMin, YMax As Double
	Private LogX, LogY As Boolean

	Public Sub New(ByVal cfgFile As String)
		For Each ln As String In File.ReadAllLines(cfgFile)
			Dim k As Integer = ln.IndexOf("="c)
			If k > 0 Then Cfg(ln.Substring(0, k).Trim()) = ln.Substring(k + 1).Trim()
		Next
		Sets.Add(New DataSet(Item("data")))
		If Item("data2") <> "" AndAlso File.Exists(Item("data2")) Then Sets.Add(New DataSet(Item("data2")))
		' orient 0 landscape, 1 portrait; size 0 small (half page), 1 large
		W = If(Num("orient") = 1, 612, 792) : H = If(Num("orient") = 1, 792, 612)
		If Num("size", 1) = 0 Then W /= 2 : H /= 2
	End Sub

	Public Function Item(ByVal key As String) As String
		Return If(Cfg.ContainsKey(key), Cfg(key), "")
	End Function
	Public Function Num(ByVal key As String, Optional ByVal dflt As Double = 0) As Double
		Dim v As Double
		If Double.TryParse(Item(key), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Return v
		Return dflt
	End Function

	Private Function T(ByVal v As Double, ByVal lg As Boolean) As Double
		Return If(lg, Math.Log10(Math.Max(v, 1.0E-30)), v)
	End Function
	Private Function PX(ByVal v As Double) As Single
		Return CSng(X0 + (T(v, LogX) - T(XMin, LogX)) / (T(XMax, LogX) - T(XMin, LogX)) * BW)
	End Function
	Private Function PY(ByVal v As Double) As Single
		Return CSng(Y0 + (T(v, LogY) - T(YMin, LogY)) / (T(YMax, LogY) - T(YMin, LogY)) * BH)
	End Function
	Private Function Inside(ByVal x As Double, ByVal y As Double) As Boolean
		Return x >= Math.Min(XMin, XMax) AndAlso x <= Math.Max(XMin, XMax) AndAlso y >= Math.Min(YMin, YMax) AndAlso y <= Math.Max(YMin, YMax) AndAlso Not (LogX AndAlso x <= 0) AndAlso Not (LogY AndAlso y <= 0)
	End Function

	Public Sub Draw(ByVal cv As Canvas)
		Dim ll As Integer = CInt(Num("linlog", 1))
		LogY = ll >= 2 : LogX = ll = 3
		XMin = Num("xmin") : XMax = Num("xmax", 1) : YMin = Num("ymin") : YMax = Num("ymax", 1)
		If XMax = XMin Then XMax = XMin + 1
		If YMax = YMin Then YMax = YMin + 1
		' a log axis cannot start at or below 0: it then spans two decades below its top
		If LogX And XMax <= 0 Then XMax = 10
		If LogX And XMin <= 0 Then XMin = XMax / 100
		If LogY And YMax <= 0 Then YMax = 10
		If LogY And YMin <= 0 Then YMin = YMax / 100
		Dim fs As Single = H / 45 ' character size
		X0 = W * 0.14F : Y0 = H * 0.13F : BW = W * 0.8F : BH = H * 0.77F
		cv.FontNo = CInt(Num("font", 1)) : cv.DashStyleNo = 1
		cv.Lines(New List(Of PointF) From {New PointF(X0, Y0), New PointF(X0 + BW, Y0), New PointF(X0 + BW, Y0 + BH), New PointF(X0, Y0 + BH), New PointF(X0, Y0)})
		Axis(cv, True, fs) : Axis(cv, False, fs)
		cv.Text(X0 + BW / 2, Y0 + BH + fs, Item("title"), fs * 1.3F, 0.5F, 0)
		cv.Text(X0 + BW / 2, Y0 - 3 * fs, Item("xlabel"), fs, 0.5F, 0)
		cv.Text(X0 - 3.8F * fs, Y0 + BH / 2, Item("ylabel"), fs, 0.5F, 90)
		' first set, then the second: its keys start with "sec"
		For k As Integer = 0 To Sets.Count - 1
			Dim pre As String = If(k = 0, "", "sec")
			Dim s As DataSet = Sets(k)
			Dim pt As Integer = CInt(Num(pre & "point", 6))
			Dim yOn As Boolean = Num(pre & "yebar") <> 0, xOn As Boolean = Num(pre & "xebar") <> 0
			Dim skip As Integer = CInt(Num("ebarskip", 1))
			If skip < 0 Then skip = Math.Max(1, s.X.Count \ 10)
			If skip = 0 Then skip = 1
			cv.DashStyleNo = 1
			For i As Integer = 0 To s.X.Count - 1
				If Not Inside(s.X(i), s.Y(i)) Then Continue For
				Dim xp As Single = PX(s.X(i)), yp As Single = PY(s.Y(i))
				Mark(cv, xp, yp, pt, fs * 0.5F)
				If i Mod skip <> 0 Then Continue For
				If yOn AndAlso s.EY(i) > 0 Then
					Dim y1 As Single = PY(Clamp(s.Y(i) - s.EY(i), YMin, YMax, LogY)), y2 As Single = PY(Clamp(s.Y(i) + s.EY(i), YMin, YMax, LogY))
					If Num(pre & "yebarauto") = 0 OrElse Math.Abs(y2 - y1) > fs * 0.5F Then
						cv.Line(xp, y1, xp, y2) : cv.Line(xp - fs / 4, y1, xp + fs / 4, y1) : cv.Line(xp - fs / 4, y2, xp + fs / 4, y2)
					End If
				End If
				If xOn AndAlso s.EX(i) > 0 Then
					Dim x1 As Single = PX(Clamp(s.X(i) - s.EX(i), XMin, XMax, LogX)), x2 As Single = PX(Clamp(s.X(i) + s.EX(i), XMin, XMax, LogX))
					If Num(pre & "xebarauto") = 0 OrElse Math.Abs(x2 - x1) > fs * 0.5F Then
						cv.Line(x1, yp, x2, yp) : cv.Line(x1, yp - fs / 4, x1, yp + fs / 4) : cv.Line(x2, yp - fs / 4, x2, yp + fs / 4)
					End If
				End If
			Next
			If Num(pre & "fit") <> 0 Then
				cv.DashStyleNo = CInt(Num(pre & "line", 1))
				Dim seg As New List(Of PointF)
				For i As Integer = 0 To s.CX.Count - 1
					If Inside(s.CX(i), s.CY(i)) Then
						seg.Add(New PointF(PX(s.CX(i)), PY(s.CY(i))))
					Else
						If seg.Count > 1 Then cv.Lines(seg)
						seg = New List(Of PointF)
					End If
				Next
				If seg.Count > 1 Then cv.Lines(seg)
				cv.DashStyleNo = 1
			End If
		Next
		' the note: up to four lines from its top left corner, each with its legend symbol
		If Num("note") <> 0 Then
			Dim nx As Single = X0 + CSng(Num("notex", 0.1)) * BW, ny As Single = Y0 + CSng(Num("notey", 0.9)) * BH
			For i As Integer = 1 To 4
				Dim lg As Integer = CInt(Num("legend" & i))
				If Item("note" & i) = "" And lg = 0 Then Continue For
				ny -= fs * 1.5F
				If lg <> 0 Then Mark(cv, nx + fs / 2, ny + fs / 3, lg, fs * 0.5F)
				cv.Text(nx + If(lg <> 0, fs * 1.5F, 0), ny, Item("note" & i), fs, 0, 0)
			Next
		End If
	End Sub

	Private Function Clamp(ByVal v As Double, ByVal a As Double, ByVal b As Double, ByVal lg As Boolean) As Double
		If lg AndAlso v <= 0 Then v = Math.Min(a, b)
		Return Math.Max(Math.Min(a, b), Math.Min(Math.Max(a, b), v))
	End Function

	' Major ticks with labels and minor ticks (cfg xminor/yminor: 0 automatic, 1 on, 2 off).
	Private Sub Axis(ByVal cv As Canvas, ByVal isX As Boolean, ByVal fs As Single)
		Dim lg As Boolean = If(isX, LogX, LogY)
		Dim a As Double = T(If(isX, XMin, YMin), lg), b As Double = T(If(isX, XMax, YMax), lg)
		Dim lo As Double = Math.Min(a, b), hi As Double = Math.Max(a, b)
		Dim minor As Integer = CInt(Num(If(isX, "xminor", "yminor")))
		Dim stp As Double, nMinor As Integer
		If lg Then
			stp = Math.Max(1, Math.Ceiling((hi - lo) / 8)) : nMinor = If(minor = 2 Or stp > 1, 0, 9)
		Else
			Dim e As Double = Math.Pow(10, Math.Floor(Math.Log10((hi - lo) / 5)))
			Dim m As Double = (hi - lo) / 5 / e
			stp = If(m < 1.5, 1, If(m < 3.5, 2, If(m < 7.5, 5, 10))) * e
			nMinor = If(minor = 2, 0, If(minor = 0 And stp / e = 2, 4, 5))
		End If
		Dim tl As Single = fs * 0.6F
		Dim v As Double = Math.Ceiling(lo / stp - 0.000001) * stp
		Do While v <= hi + stp * 0.000001
			Dim val As Double = If(lg, Math.Pow(10, v), v)
			If Math.Abs(v) < stp * 0.000001 Then val = If(lg, 1, 0)
			Tick(cv, isX, val, tl)
			Dim lab As String = val.ToString("G4", CultureInfo.InvariantCulture)
			If isX Then cv.Text(PX(val), Y0 - 1.5F * fs, lab, fs, 0.5F, 0) Else cv.Text(X0 - fs * 0.5F, PY(val) - fs / 3, lab, fs, 1, 0)
			v += stp
		Loop
		If nMinor = 0 Then Exit Sub
		v = Math.Floor(lo / stp) * stp
		Do While v <= hi
			For j As Integer = 1 To nMinor - 1
				Dim w As Double = If(lg, Math.Log10(j + 1) + v, v + j * stp / nMinor)
				If w > lo And w < hi Then Tick(cv, isX, If(lg, Math.Pow(10, w), w), tl / 2)
			Next
			v += stp
		Loop
	End Sub
	Private Sub Tick(ByVal cv As Canvas, ByVal isX As Boolean, ByVal val As Double, ByVal tl As Single)
		If isX Then
			cv.Line(PX(val), Y0, PX(val), Y0 + tl) : cv.Line(PX(val), Y0 + BH, PX(val), Y0 + BH - tl)
		Else
			cv.Line(X0, PY(val), X0 + tl, PY(val)) : cv.Line(X0 + BW, PY(val), X0 + BW - tl, PY(val))
		End If
	End Sub

	' Point symbols by code: 6 hollow square, -1 small dot, 1 large dot, 16 solid square,
	' 13 solid triangle, 17 solid circle, 0 none.
	Public Shared Sub Mark(ByVal cv As Canvas, ByVal x As Single, ByVal y As Single, ByVal code As Integer, ByVal r As Single)
		Dim sq As New List(Of PointF) From {New PointF(x - r, y - r), New PointF(x + r, y - r), New PointF(x + r, y + r), New PointF(x - r, y + r), New PointF(x - r, y - r)}
		Select Case code
			Case 6 : cv.Lines(sq)
			Case 16 : cv.Fill(sq)
			Case 13 : cv.Fill(New List(Of PointF) From {New PointF(x - r, y - r), New PointF(x + r, y - r), New PointF(x, y + r)})
			Case -1, 1, 17
				Dim c As New List(Of PointF), rr As Single = If(code = -1, r / 4, If(code = 1, r / 2, r))
				For i As Integer = 0 To 16
					c.Add(New PointF(x + rr * CSng(Math.Cos(i * Math.PI / 8)), y + rr * CSng(Math.Sin(i * Math.PI / 8))))
				Next
				cv.Fill(c)
		End Select
	End Sub
End Class

Public Class PSCanvas
	Inherits Canvas
	Private ReadOnly Body As New System.Text.StringBuilder
	Private Function F(ByVal v As Single) As String
		Return v.ToString("0.##", CultureInfo.InvariantCulture)
	End Function
	Private Function Path(ByVal pts As List(Of PointF)) As String
		Dim s As New System.Text.StringBuilder("newpath " & F(pts(0).X) & " " & F(pts(0).Y) & " moveto")
		For i As Integer = 1 To pts.Count - 1
			s.Append(" " & F(pts(i).X) & " " & F(pts(i).Y) & " lineto")
		Next
		Return s.ToString()
	End Function
	Public Overrides Sub Lines(ByVal pts As List(Of PointF))
		Dim d() As String = {"[]", "[]", "[6 3]", "[1 2]", "[6 2 1 2]", "[6 2 1 2 1 2 1 2]"}
		Body.AppendLine(d(Math.Max(0, Math.Min(5, DashStyleNo))) & " 0 setdash " & Path(pts) & " stroke")
	End Sub
	Public Overrides Sub Fill(ByVal pts As List(Of PointF))
		Body.AppendLine(Path(pts) & " closepath fill")
	End Sub
	Public Overrides Sub Text(ByVal x As Single, ByVal y As Single, ByVal s As String, ByVal size As Single, ByVal align As Single, ByVal angle As Single)
		If s = "" Then Exit Sub
		Dim fonts() As String = {"Helvetica", "Helvetica", "Times-Roman", "Times-Italic", "ZapfChancery-MediumItalic"}
		s = s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
		Body.AppendLine("gsave /" & fonts(Math.Max(0, Math.Min(4, FontNo))) & " findfont " & F(size) & " scalefont setfont " & F(x) & " " & F(y) & " translate " & F(angle) & " rotate 0 0 moveto (" & s & ") dup stringwidth pop " & F(-align) & " mul 0 rmoveto show grestore")
	End Sub
	' The whole page: a landscape plot is turned onto the upright letter sheet.
	Public Function Page(ByVal p As Plot) As String
		Dim land As Boolean = p.W > p.H
		Dim s As New System.Text.StringBuilder
		s.AppendLine("%!PS-Adobe-3.0")
		s.AppendLine("%%Title: " & p.Item("title"))
		s.AppendLine("%%Creator: pgplot")
		s.AppendLine("%%BoundingBox: 0 0 612 792")
		s.AppendLine("%%Orientation: " & If(land, "Landscape", "Portrait"))
		s.AppendLine("%%Pages: 1")
		s.AppendLine("%%EndComments")
		s.AppendLine("%%Page: 1 1")
		s.AppendLine("gsave 0.8 setlinewidth 1 setlinejoin")
		If land Then s.AppendLine("612 0 translate 90 rotate") Else s.AppendLine("0 " & F(792 - p.H) & " translate")
		s.Append(Body.ToString())
		s.AppendLine("grestore showpage")
		s.AppendLine("%%EOF")
		Return s.ToString()
	End Function
End Class

Public Class GdiCanvas
	Inherits Canvas
	Private ReadOnly G As Graphics, K As Single, PH As Single
	Public Sub New(ByVal g As Graphics, ByVal k As Single, ByVal pageH As Single)
		Me.G = g : Me.K = k : PH = pageH
	End Sub
	Private Function P(ByVal pts As List(Of PointF)) As PointF()
		Return pts.Select(Function(q) New PointF(q.X * K, (PH - q.Y) * K)).ToArray()
	End Function
	Public Overrides Sub Lines(ByVal pts As List(Of PointF))
		Using pen As New Pen(Color.Black, Math.Max(1, 0.8F * K))
			Dim d() As DashStyle = {DashStyle.Solid, DashStyle.Solid, DashStyle.Dash, DashStyle.Dot, DashStyle.DashDot, DashStyle.DashDotDot}
			pen.DashStyle = d(Math.Max(0, Math.Min(5, DashStyleNo)))
			G.DrawLines(pen, P(pts))
		End Using
	End Sub
	Public Overrides Sub Fill(ByVal pts As List(Of PointF))
		G.FillPolygon(Brushes.Black, P(pts))
	End Sub
	Public Overrides Sub Text(ByVal x As Single, ByVal y As Single, ByVal s As String, ByVal size As Single, ByVal align As Single, ByVal angle As Single)
		If s = "" Then Exit Sub
		Dim fam As String = If(FontNo <= 1, "Sans Serif", "Serif")
		Using fnt As New Font(fam, Math.Max(1, size * K), If(FontNo >= 3, FontStyle.Italic, FontStyle.Regular), GraphicsUnit.Pixel)
			Dim sz As SizeF = G.MeasureString(s, fnt)
			Dim st As GraphicsState = G.Save()
			G.TranslateTransform(x * K, (PH - y) * K)
			G.RotateTransform(-angle)
			G.DrawString(s, fnt, Brushes.Black, -align * sz.Width, -sz.Height * 0.8F)
			G.Restore(st)
		End Using
	End Sub
End Class

Public Class PlotWindow
	Inherits Form
	Private ReadOnly P As Plot
	Public Sub New(ByVal p As Plot)
		Me.P = p
		Text = "PGPlot: " & p.Item("title")
		BackColor = Color.White
		ClientSize = New Size(CInt(p.W), CInt(p.H))
		DoubleBuffered = True
		KeyPreview = True
	End Sub
	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
		P.Draw(New GdiCanvas(e.Graphics, Math.Min(ClientSize.Width / P.W, ClientSize.Height / P.H), P.H))
	End Sub
	Protected Overrides Sub OnResize(ByVal e As EventArgs)
		MyBase.OnResize(e)
		Invalidate()
	End Sub
	Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
		If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then Close()
	End Sub
End Class
