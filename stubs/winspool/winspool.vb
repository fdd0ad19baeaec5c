' Stand-in for the Windows print spooler routines (winspool.drv) that frmPrintPS declared. The printer
' is a folder device: each document's bytes go unchanged to one file in PrinterFolder
' (<temp>/NonlinPrinter), named after the printer and the time.
Imports System.IO
Public Module winspool
	Public Structure DOC_INFO_1
		Dim pDocName As String
		Dim pOutputFile As String
		Dim pDatatype As String
	End Structure

	Public ReadOnly PrinterFolder As String = Path.Combine(Path.GetTempPath(), "NonlinPrinter")
	Private ReadOnly Printers As New Dictionary(Of Integer, String)
	Private ReadOnly Docs As New Dictionary(Of Integer, FileStream)
	Private NextHandle As Integer = 100

	' The spooler's printers (EnumPrinters): the folder printer.
	Public Function PrinterNames() As String()
		Return New String() {"NonlinPrinter"}
	End Function

	' Any printer name opens; a blank name has no printer, as the spooler fails then.
	Public Function OpenPrinter(ByRef pPrinterName As String, ByRef phPrinter As Integer, ByVal pDefault As Integer) As Integer
		If Trim(pPrinterName) = "" Then Return 0
		NextHandle += 1
		Printers(NextHandle) = Trim(pPrinterName)
		phPrinter = NextHandle
		Return 1
	End Function

	Public Function StartDocPrinter(ByVal hPrinter As Integer, ByVal Level As Integer, ByRef pDocInfo As DOC_INFO_1) As Integer
		If Not Printers.ContainsKey(hPrinter) OrElse Docs.ContainsKey(hPrinter) Then Return 0
		Directory.CreateDirectory(PrinterFolder)
		Dim n As String = String.Join("_", Printers(hPrinter).Split(Path.GetInvalidFileNameChars()))
		Docs(hPrinter) = New FileStream(Path.Combine(PrinterFolder, n & "-" & Date.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".prn"), FileMode.CreateNew)
		Return hPrinter
	End Function

	Public Function StartPagePrinter(ByVal hPrinter As Integer) As Integer
		Return If(Docs.ContainsKey(hPrinter), 1, 0)
	End Function

	' The string's characters are sent as single bytes, as the ANSI call did.
	Public Function WritePrinter(ByVal hPrinter As Integer, ByVal pBuf As String, ByVal cdBuf As Integer, ByRef pcWritten As Integer) As Integer
		If Not Docs.ContainsKey(hPrinter) Then Return 0
		Dim b() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes(Left(pBuf, cdBuf))
		Docs(hPrinter).Write(b, 0, b.Length)
		pcWritten = b.Length
		Return 1
	End Function

	Public Function EndPagePrinter(ByVal hPrinter As Integer) As Integer
		Return If(Docs.ContainsKey(hPrinter), 1, 0)
	End Function

	Public Function EndDocPrinter(ByVal hPrinter As Integer) As Integer
		If Not Docs.ContainsKey(hPrinter) Then Return 0
		Docs(hPrinter).Close()
		Docs.Remove(hPrinter)
		Return 1
	End Function

	Public Function ClosePrinter(ByVal hPrinter As Integer) As Integer
		If Not Printers.ContainsKey(hPrinter) Then Return 0
		If Docs.ContainsKey(hPrinter) Then EndDocPrinter(hPrinter)
		Printers.Remove(hPrinter)
		Return 1
	End Function
End Module
