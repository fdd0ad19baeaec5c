' Stand-in for the VSPDF8 ActiveX control (AxVSPDF8Lib): ConvertFile turns a report document saved by
' the VSPrinter stand-in into a PDF with the same pages and text positions, written with PDFsharp.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace AxVSPDF8Lib
	Public Class AxVSPDF8
		Inherits Control
		Implements ISupportInitialize
		Public Property OcxState As AxHost.State
		' The converter has no face at run time.
		Public Sub New()
			Visible = False
		End Sub
		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub
		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub

		Public Sub ConvertFile(ByVal RptFile As String, ByVal PdfFile As String)
			Dim src As New AxVSPrinter8Lib.AxVSPrinter, doc As New PdfDocument, pg As PdfPage
			If GlobalFontSettings.FontResolver Is Nothing And Environment.OSVersion.Platform = PlatformID.Unix Then GlobalFontSettings.FontResolver = New FcFontResolver
			src.LoadDoc(RptFile)
			For p As Integer = 1 To src.PageCount
				pg = doc.AddPage()
				pg.Width = XUnit.FromPoint(src.PageWidth / 20) : pg.Height = XUnit.FromPoint(src.PageHeight / 20)
				Using g As XGraphics = XGraphics.FromPdfPage(pg)
					For Each it As AxVSPrinter8Lib.DocItem In src.Items
						If it.Page = p Then g.DrawString(it.Text, New XFont(it.FontName, it.Size, If(it.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular)), XBrushes.Black, it.X / 20, it.Y / 20, XStringFormats.TopLeft)
					Next
				End Using
			Next
			doc.Save(PdfFile)
			src.Dispose()
		End Sub
	End Class

	' Off Windows, PDFsharp needs to be told where font files are: fontconfig's best TrueType match.
	Friend Class FcFontResolver
		Implements IFontResolver
		Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
			Dim pi As New ProcessStartInfo("fc-match", "-f %{file} """ & familyName & If(bold, ":bold", "") & ":fontformat=TrueType""")
			pi.UseShellExecute = False : pi.RedirectStandardOutput = True
			Using pr As Process = Process.Start(pi)
				Return New FontResolverInfo(pr.StandardOutput.ReadToEnd().Trim())
			End Using
		End Function
		Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
			Return System.IO.File.ReadAllBytes(faceName)
		End Function
	End Class
End Namespace
