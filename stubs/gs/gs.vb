' Stand-in for the Ghostscript host programs the PGPlot screen starts. Installed as gswin32c.exe it is
' the Ghostscript console: "-sDEVICE=mswinpr2 ... file.ps" prints the file, here by delivering its
' bytes to the folder printer (<temp>/NonlinPrinter, as the winspool stand-in). Installed as
' gsview32.exe it is the GSView viewer: it shows the PostScript file's text in a window.
Imports System.IO
Imports System.Windows.Forms

Module GhostScript
	Function Main(ByVal args() As String) As Integer
		Dim ps As String = args.LastOrDefault(Function(a) Not a.StartsWith("-"))
		If ps Is Nothing OrElse Not File.Exists(ps) Then
			Console.Error.WriteLine("Error: /undefinedfilename in " & ps)
			Return 1
		End If
		If Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location).ToLower().StartsWith("gsview") Then
			Dim f As New Form With {.Text = "GSView - " & ps, .Width = 640, .Height = 700}
			f.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = File.ReadAllText(ps).Replace(vbLf, vbCrLf)})
			Application.Run(f)
		Else
			Dim dir As String = Path.Combine(Path.GetTempPath(), "NonlinPrinter")
			Directory.CreateDirectory(dir)
			File.Copy(ps, Path.Combine(dir, "gswin32c-" & Date.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".ps"))
		End If
		Return 0
	End Function
End Module
