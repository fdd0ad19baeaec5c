' Stand-in for the VSPrinter8 ActiveX report control (AxVSPrinter8Lib wrapper and VSPrinter8Lib enums):
' lays paragraphs and tables out into Letter pages in twips, paints the preview page, keeps the document
' in a file (SaveDoc/LoadDoc), writes it as RTF at EndDoc and prints page text to a folder (the printer).
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace VSPrinter8Lib
	Public Enum ActionSettings
		paActionStartDoc = 3
		paActionNewPage = 4
		paActionEndDoc = 6
		paActionAbortDoc = 7
		paActionCopyToClipboard = 13
	End Enum
	Public Enum PrinterErrorSettings
		paErrNoPrinters = 4
		paErrNoData = 6
	End Enum
	Public Enum ZoomModeSettings
		paZoomModeWholePage = 2
		paZoomModeTwoPages = 4
	End Enum
	Public Enum NavigationSettings
		paNavPageScroll = 1
	End Enum
	Public Enum PageBorderSettings
		pbNone = 0
		pbTopMargin = 2
	End Enum
	Public Enum TableBorderSettings
		tbNone = 0
	End Enum
	Public Enum PaperSizeSettings
		pprLetter = 1
	End Enum
	Public Enum ExportFormatSettings
		paExportFormatRTF = 1
	End Enum
End Namespace

Namespace AxVSPrinter8Lib
	Public Class _IVSPrinterEvents_MouseDownEvent
		Public button, shift As Short
		Public x, y As Single
		Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
			Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
		End Sub
	End Class
	Public Delegate Sub _IVSPrinterEvents_MouseDownEventHandler(ByVal sender As Object, ByVal e As _IVSPrinterEvents_MouseDownEvent)

	' One piece of text placed on a page; X and Y (top) are twips from the page corner.
	Public Class DocItem
		Public Page As Integer, X, Y As Single, FontName As String, Size As Single, Bold As Boolean, Text As String
	End Class

	Public Class AxVSPrinter
		Inherits Control
		Implements ISupportInitialize
		Const Marg As Integer = 1440
		Public Event MouseDownEvent As _IVSPrinterEvents_MouseDownEventHandler
		Public ReadOnly Items As New List(Of DocItem)
		Private mPages, mPage, mPreview As Integer, mY As Single, mOpen As Boolean
		Private mRtf As New StringBuilder, mFonts As New List(Of String)
		Private Shared mG As Graphics = Graphics.FromImage(New Bitmap(1, 1))
		Public Property OcxState As AxHost.State
		Public Property Preview As Boolean = True
		''' <summary>
		''' ZoomMode, Navigation, PageBorder and TableBorder are only stored in this stub. The
		''' preview always draws one whole page with no border, and tables get no rules, unlike
		''' VSPrinter, which applies these settings.
		''' </summary>
		Public Property ZoomMode As VSPrinter8Lib.ZoomModeSettings
		Public Property Navigation As VSPrinter8Lib.NavigationSettings
		Public Property PageBorder As VSPrinter8Lib.PageBorderSettings
		Public Property TableBorder As VSPrinter8Lib.TableBorderSettings
		''' <summary>
		''' PaperSize is only stored here. PageWidth and PageHeight stay at Letter portrait in
		''' twips, whereas VSPrinter sizes the page from the chosen paper and orientation.
		''' </summary>
		Public Property PaperSize As VSPrinter8Lib.PaperSizeSettings = VSPrinter8Lib.PaperSizeSettings.pprLetter
		Public Property ExportFormat As VSPrinter8Lib.ExportFormatSettings
		Public Property ExportFile As String = ""
		Public Property NavBarText As String = ""
		Public Property LargeChangeVert As Integer
		Public Property SpaceAfter As Single
		Public Property LineSpacing As Single = 100
		''' <summary>
		''' Error is only ever reset to 0, at StartDoc, so callers never see paErrNoPrinters or
		''' paErrNoData here, though VSPrinter can report them.
		''' </summary>
		Public ReadOnly Property [Error] As VSPrinter8Lib.PrinterErrorSettings
		Public ReadOnly Property PageWidth As Integer = 12240
		Public ReadOnly Property PageHeight As Integer = 15840
		' The printer is a folder device (<temp>/NonlinPrinter, the same as the winspool stand-in's): each PrintDoc
		' writes the pages' text there as one file report-<time>.txt.
		Public Shared ReadOnly PrinterFolder As String = Path.Combine(Path.GetTempPath(), "NonlinPrinter")

		Public Sub New()
			SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
			BackColor = Color.Gray
		End Sub
		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub
		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub

		''' <summary>
		''' Device is always this fixed folder name, where VSPrinter reports the Windows printer
		''' that is selected.
		''' </summary>
		Public ReadOnly Property Device As String
			Get
				Return "NonlinPrinter (" & PrinterFolder & ")"
			End Get
		End Property
		Public ReadOnly Property PageCount As Integer
			Get
				Return mPages
			End Get
		End Property
		Public ReadOnly Property CurrentPage As Integer
			Get
				Return mPage
			End Get
		End Property
		Public Property PreviewPage As Integer
			Get
				Return mPreview
			End Get
			Set(ByVal value As Integer)
				mPreview = Math.Max(1, Math.Min(value, mPages))
				Invalidate()
			End Set
		End Property

		Public WriteOnly Property Action As VSPrinter8Lib.ActionSettings
			Set(ByVal value As VSPrinter8Lib.ActionSettings)
				Select Case value
					Case VSPrinter8Lib.ActionSettings.paActionStartDoc
						Items.Clear() : mRtf.Length = 0 : mFonts.Clear()
						mPages = 1 : mPage = 1 : mPreview = 1 : mY = Marg : mOpen = True : _Error = 0
					Case VSPrinter8Lib.ActionSettings.paActionNewPage
						NewPage()
					Case VSPrinter8Lib.ActionSettings.paActionEndDoc
						mOpen = False
						If ExportFile <> "" And ExportFormat = VSPrinter8Lib.ExportFormatSettings.paExportFormatRTF Then WriteRtf(ExportFile)
						If Not Preview Then PrintDoc(False, 1, mPages)
					Case VSPrinter8Lib.ActionSettings.paActionAbortDoc
						Items.Clear() : mPages = 0 : mPage = 0 : mPreview = 0 : mOpen = False
					Case VSPrinter8Lib.ActionSettings.paActionCopyToClipboard
						Clipboard.SetText(PageText(mPreview))
				End Select
				Invalidate()
			End Set
		End Property

		Private Sub NewPage()
			mPage += 1 : mPages = mPage : mY = Marg
			mRtf.Append("\page" & vbCrLf)
		End Sub

		' Moves down one line of height h, starting a new page when the line would cross the bottom margin.
		Private Sub NextLine(ByVal h As Single)
			If Not mOpen Then Action = VSPrinter8Lib.ActionSettings.paActionStartDoc
			If mY + h > PageHeight - Marg And mY > Marg Then NewPage()
		End Sub

		Private Function LineH() As Single
			Return Font.GetHeight(mG) * 1440 / mG.DpiY * LineSpacing / 100
		End Function
		Private Function TextW(ByVal s As String) As Single
			Return mG.MeasureString(s, Font, New PointF(0, 0), Fmt).Width * 1440 / mG.DpiX
		End Function
		Private Shared Function Fmt() As StringFormat
			Dim f As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
			f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
			Return f
		End Function

		Private Sub Place(ByVal x As Single, ByVal s As String)
			If s.Trim() = "" Then Return
			Items.Add(New DocItem With {.Page = mPage, .X = x, .Y = mY, .FontName = FontName(), .Size = Font.SizeInPoints, .Bold = Font.Bold, .Text = s})
		End Sub

		' Text is word-wrapped to the width between the margins; a tab moves to the next half-inch stop.
		Public WriteOnly Property Paragraph As String
			Set(ByVal value As String)
				Dim h As Single = LineH(), line As String, w As String, x As Single
				For Each hard As String In Split(Replace(value, vbCrLf, vbLf), vbLf)
					If InStr(hard, vbTab) > 0 Then
						NextLine(h) : x = Marg
						For Each seg As String In Split(hard, vbTab)
							Place(x, seg)
							x = (Int((x + TextW(seg) - Marg) / 720) + 1) * 720 + Marg
						Next
						mY += h
						Continue For
					End If
					line = ""
					For Each w In Split(hard, " ")
						If line <> "" And TextW(line & " " & w) > PageWidth - 2 * Marg Then
							NextLine(h) : Place(Marg, line) : mY += h
							line = w
						Else
							line = If(line = "", w, line & " " & w)
						End If
					Next
					NextLine(h) : Place(Marg, line) : mY += h
				Next
				mY += SpaceAfter
				mRtf.Append("\pard\sa" & CInt(SpaceAfter) & RtfFont() & " " & RtfText(value) & "\par" & vbCrLf)
			End Set
		End Property

		' Column formats ("<" left, "^" centre, ">" right, then width in twips) come before the first
		' ";"; rows follow, separated by ";", with cells separated by "|".
		Public WriteOnly Property Table As String
			Set(ByVal value As String)
				Dim parts() As String = Split(value, ";"), specs() As String = Split(parts(0), "|")
				Dim al(specs.Length - 1) As Char, wd(specs.Length - 1) As Single, i, j As Integer
				Dim h As Single = LineH(), x, tw As Single, cells() As String, s As String
				For j = 0 To specs.Length - 1
					s = specs(j).Trim()
					al(j) = "<"c
					If s <> "" AndAlso "<^>".Contains(s(0)) Then al(j) = s(0) : s = s.Substring(1)
					wd(j) = Val(s)
				Next
				For i = 1 To parts.Length - 1
					If i = parts.Length - 1 And parts(i) = "" Then Exit For
					cells = Split(parts(i), "|")
					NextLine(h) : x = Marg
					mRtf.Append("\trowd")
					For j = 0 To specs.Length - 1
						mRtf.Append("\cellx" & CInt(x + Math.Max(wd(j), 1) - Marg))
						x += wd(j)
					Next
					x = Marg
					For j = 0 To specs.Length - 1
						s = If(j < cells.Length, cells(j), "")
						tw = TextW(s)
						Select Case al(j)
							Case "^"c : Place(x + (wd(j) - tw) / 2, s)
							Case ">"c : Place(x + wd(j) - tw - 60, s)
							Case Else : Place(x + 60, s)
						End Select
						x += wd(j)
						mRtf.Append("\pard\intbl\q" & If(al(j) = "^"c, "c", If(al(j) = ">"c, "r", "l")) & RtfFont() & " " & RtfText(s) & "\cell")
					Next
					mRtf.Append("\row" & vbCrLf)
					mY += h
				Next
				mY += SpaceAfter
				mRtf.Append("\pard" & vbCrLf)
			End Set
		End Property

		' The name the caller asked for: Mono's Font.Name gives the substitute family, and a font made
		' from another font's family keeps no OriginalFontName.
		Private mAsked As String = "Arial", mGot As String
		Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
			MyBase.OnFontChanged(e)
			If Font.OriginalFontName <> "" Then mAsked = Font.OriginalFontName Else If Font.Name <> mGot Then mAsked = Font.Name
			mGot = Font.Name
		End Sub
		Private Function FontName() As String
			Return mAsked
		End Function
		Private Function RtfFont() As String
			If Not mFonts.Contains(FontName()) Then mFonts.Add(FontName())
			Return "\f" & mFonts.IndexOf(FontName()) & "\fs" & CInt(Font.SizeInPoints * 2) & If(Font.Bold, "\b", "\b0")
		End Function
		Private Shared Function RtfText(ByVal s As String) As String
			Dim sb As New StringBuilder
			For Each c As Char In s
				Select Case c
					Case "\"c, "{"c, "}"c : sb.Append("\" & c)
					Case vbTab : sb.Append("\tab ")
					Case vbLf : sb.Append("\line ")
					Case vbCr
					Case Else
						If AscW(c) > 127 Then sb.Append("\u" & AscW(c) & "?") Else sb.Append(c)
				End Select
			Next
			Return sb.ToString()
		End Function
		Private Sub WriteRtf(ByVal file As String)
			Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl")
			For i As Integer = 0 To mFonts.Count - 1
				sb.Append("{\f" & i & " " & mFonts(i) & ";}")
			Next
			sb.Append("}" & vbCrLf & mRtf.ToString() & "}" & vbCrLf)
			System.IO.File.WriteAllText(file, sb.ToString(), Encoding.ASCII)
		End Sub

		' The document file: a header line with page count and size, then one line per placed text.
		Public Sub SaveDoc(ByVal FileName As String)
			Dim sb As New StringBuilder("VSDOC" & vbTab & mPages & vbTab & PageWidth & vbTab & PageHeight & vbLf)
			For Each it As DocItem In Items
				sb.Append(it.Page & vbTab & it.X & vbTab & it.Y & vbTab & it.FontName & vbTab & it.Size & vbTab & If(it.Bold, 1, 0) & vbTab & it.Text & vbLf)
			Next
			File.WriteAllText(FileName, sb.ToString(), New UTF8Encoding(False))
		End Sub
		Public Sub LoadDoc(ByVal FileName As String)
			Dim lines() As String = File.ReadAllText(FileName, Encoding.UTF8).TrimEnd(vbLf).Split(vbLf)
			Dim f() As String = lines(0).Split(vbTab)
			If f(0) <> "VSDOC" Then Throw New IOException(FileName & " is not a report document")
			Items.Clear() : mPages = CInt(f(1)) : mPage = mPages : mPreview = 1 : mOpen = False
			For i As Integer = 1 To lines.Length - 1
				f = lines(i).Split(New Char() {vbTab}, 7)
				Items.Add(New DocItem With {.Page = CInt(f(0)), .X = CSng(f(1)), .Y = CSng(f(2)), .FontName = f(3), .Size = CSng(f(4)), .Bold = f(5) = "1", .Text = f(6)})
			Next
			Invalidate()
		End Sub

		' Text of one page as a line printer gives it: one line per text row, columns at 1/12 inch.
		Public Function PageText(ByVal p As Integer) As String
			Dim sb As New StringBuilder, line As String = "", y As Single = -1
			Dim its As List(Of DocItem) = Items.FindAll(Function(it) it.Page = p)
			its.Sort(Function(a, b) If(a.Y = b.Y, a.X.CompareTo(b.X), a.Y.CompareTo(b.Y)))
			For Each it As DocItem In its
				If it.Y <> y Then
					If y >= 0 Then sb.Append(line.TrimEnd() & vbCrLf & If(it.Y - y > 400, vbCrLf, ""))
					line = "" : y = it.Y
				End If
				line = line.PadRight(CInt((it.X - Marg) / 120)) & If(line.EndsWith(" ") Or line = "", "", " ") & it.Text
			Next
			If y >= 0 Then sb.Append(line.TrimEnd() & vbCrLf)
			Return sb.ToString()
		End Function

		' Sends pages FromPage..ToPage to the printer folder as one job file, pages split by form feeds.
		Public Sub PrintDoc(Optional ByVal ShowDialog As Object = False, Optional ByVal FromPage As Object = 1, Optional ByVal ToPage As Object = 0)
			' ShowDialog is ignored and no print dialog appears, while VSPrinter shows one when it
			' is True.
			Dim sb As New StringBuilder
			If CInt(ToPage) < 1 Then ToPage = mPages
			For p As Integer = CInt(FromPage) To CInt(ToPage)
				If p > CInt(FromPage) Then sb.Append(vbFormFeed)
				sb.Append(PageText(p))
			Next
			Directory.CreateDirectory(PrinterFolder)
			File.WriteAllText(Path.Combine(PrinterFolder, "report-" & Date.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".txt"), sb.ToString(), New UTF8Encoding(False))
		End Sub
		' Printer setup has nothing to set on the folder printer.
		Public Sub PrintDialog(Optional ByVal DialogType As Object = 0)
		End Sub

		' Whole-page preview of PreviewPage, scaled to the control.
		Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
			Dim g As Graphics = e.Graphics, s As Single, ox, oy As Single
			g.Clear(BackColor)
			If mPages < 1 Then Return
			s = Math.Min((Width - 24) / PageWidth, (Height - 30) / PageHeight)
			ox = (Width - PageWidth * s) / 2 : oy = 20
			g.FillRectangle(Brushes.DimGray, ox + 4, oy + 4, PageWidth * s, PageHeight * s)
			g.FillRectangle(Brushes.White, ox, oy, PageWidth * s, PageHeight * s)
			g.DrawString("Page " & mPreview & " of " & mPages, SystemFonts.DefaultFont, Brushes.White, 4, 4)
			g.TranslateTransform(ox, oy) : g.ScaleTransform(s, s)
			For Each it As DocItem In Items
				If it.Page = mPreview Then
					Using f As New Font(it.FontName, it.Size * 20, If(it.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel)
						g.DrawString(it.Text, f, Brushes.Black, it.X, it.Y, Fmt)
					End Using
				End If
			Next
			g.ResetTransform()
		End Sub

		Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
			MyBase.OnMouseDown(e)
			Dim b As Short = If(e.Button = MouseButtons.Left, 1, If(e.Button = MouseButtons.Right, 2, 4))
			Dim sh As Short = If((ModifierKeys And Keys.Shift) <> 0, 1, 0) Or If((ModifierKeys And Keys.Control) <> 0, 2, 0) Or If((ModifierKeys And Keys.Alt) <> 0, 4, 0)
			RaiseEvent MouseDownEvent(Me, New _IVSPrinterEvents_MouseDownEvent(b, sh, e.X * 15, e.Y * 15))
		End Sub
	End Class
End Namespace
