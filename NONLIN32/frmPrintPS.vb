' Sends a PostScript graph file from the user's temp folder straight to a chosen printer as raw
' spooler data, so only PostScript printers draw the graph. The OK handler calls GetFile and then
' PrintFile. GetFile loads the file into the form-level buffer, and PrintFile writes that buffer
' to the spooler. Each routine sets a ByRef error flag that stops the sequence after it. The load
' handler fills the printer list from the spooler and restores PrinterName, which the list's Leave
' handler records.
Option Strict Off
Option Explicit On
Friend Class frmPrintPS
	Inherits System.Windows.Forms.Form



	''' <summary>
	''' buffer holds the whole file between GetFile and PrintFile, so GetFile must run first.
	''' </summary>
	Private buffer As String, PrinterName As String
	Private Sub GetFile(ByRef FileErr As Boolean)
		Dim length, FileNum As Integer, TempName, TempPath As String
		On Error GoTo GetFileErr
		' The 500-space string is the receiving area the API call fills; its returned length marks
		' how much is real path.
		TempPath = Space(500)
		length = GetTempPath(Len(TempPath), TempPath)
		TempPath = Strings.Left(TempPath, length)
		' GetTempPath's result ends in a backslash, so the name is appended directly.
		TempName = Trim(TempPath) & "pgtemp.ps"
		' A missing file raises an error here; FileOpen in Binary mode would create an empty one.
		length = FileLen(TempName)
		FileNum = FreeFile()
		FileOpen(FileNum, TempName, OpenMode.Binary, OpenAccess.Read)
		length = LOF(FileNum)
		' Sizing the string to LOF makes FileGet read exactly the file's length in characters; an
		' empty file yields an empty buffer.
		buffer = Space(length)
		FileGet(FileNum, buffer)
		FileClose(FileNum)
		Exit Sub
GetFileErr:
		' The caller prints nothing when FileErr is set.
		FileErr = True
		MsgBox("The graph's PostScript file " & TempName & " could not be read." & vbCrLf & Err.Description)
	End Sub
	Private Sub PrintFile(ByRef PrintErr As Boolean)
		Dim ans As String, hPrinter, h, r As Integer, DocInfo As DOC_INFO_1, ErrMsg As String
		' OpenPrinter returns zero on failure and otherwise fills hPrinter, which every later
		' spooler call uses.
		h = OpenPrinter(cboPr.Text, hPrinter, 0)
		Select Case h
			Case 0
				If Program = "LIN" Then
					ErrMsg = "Linfit "
				ElseIf Program = "NON" Then
					ErrMsg = "Nonlin "
				End If
				ErrMsg = ErrMsg & "was unable to open the printer " & _
						cboPr.Text
				ErrMsg = ErrMsg & "Please inform the Physics Dept. if this problem persists."
				MsgBox(ErrMsg)
				PrintErr = True
				Exit Sub
		End Select
		DocInfo.pDocName = "MyDoc"
		DocInfo.pOutputFile = vbNullString
		DocInfo.pDatatype = vbNullString
		' Level 1 document info; a zero result is deliberately not treated as a failure.
		h = StartDocPrinter(hPrinter, 1, DocInfo)
		Select Case h
			Case 0
				' Ignore errors in this call, at least for now.
		End Select
		ans = StartPagePrinter(hPrinter)
		Select Case ans
			Case 0
				GoTo ErrorInPrinting
		End Select
		' The buffer goes to the printer unchanged, so a non-PostScript printer prints the
		' commands as text; r receives the count written.
		ans = WritePrinter(hPrinter, buffer, Len(buffer), r)
		Select Case ans
			Case 0
				GoTo ErrorInPrinting
		End Select
		ans = EndPagePrinter(hPrinter)
		Select Case ans
			Case 0
				GoTo ErrorInPrinting
		End Select
		ans = EndDocPrinter(hPrinter)
		Select Case ans
			Case 0
				GoTo ErrorInPrinting
		End Select
		ans = ClosePrinter(hPrinter)
		Select Case ans
			Case 0
				MsgBox("ClosePrinter failed")
				Exit Sub
		End Select
		Exit Sub
ErrorInPrinting:
		If Program = "LIN" Then
			ErrMsg = "Linfit "
		ElseIf Program = "NON" Then
			ErrMsg = "Nonlin "
		End If
		ErrMsg = ErrMsg & "was unable to send the PostScript file "
		ErrMsg = ErrMsg & "to the printer " & cboPr.Text & vbCrLf
		ErrMsg = ErrMsg & "Be sure the printer is turned on and operating properly."

		MsgBox(ErrMsg)
		PrintErr = True

		' The failure path still releases the printer handle opened above.
		ans = ClosePrinter(hPrinter)
		Exit Sub
	End Sub

	Private Sub cboPr_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPr.Leave
		PrinterName = cboPr.Text
	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	Private Sub cmdChoosePr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChoosePr.Click
		' Any error raised while showing the print dialog is swallowed and the form stays as it
		' was.
		On Error GoTo ErrorHandler

		CDlgPrint.ShowDialog()
		Exit Sub

ErrorHandler:
		Exit Sub
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim ErrMsg As String, FileErr As Boolean
		FileErr = False
		GetFile(FileErr)
		If FileErr Then
			Exit Sub
		End If
		' FileErr is reused as the print-error flag, and a set flag skips the success message.
		PrintFile(FileErr)
		If FileErr Then
			Exit Sub
		End If

		If Program = "LIN" Then
			ErrMsg = "Linfit "
		ElseIf Program = "NON" Then
			ErrMsg = "Nonlin "
		End If
		ErrMsg = ErrMsg & "has sent your graph to the printer "
		ErrMsg = ErrMsg & cboPr.Text & ".  This printing routine is new--"
		ErrMsg = ErrMsg & "please report any problems to the Physics Department."
		MsgBox(ErrMsg)

		' The form closes only after success; on failure it stays open so another printer can be
		' chosen.
		Me.Close()
		Exit Sub
	End Sub

	Private Sub frmPrintPS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.lblInfo1.Text = " Please choose a "
		Me.lblInfo2.Text = "PostScript"
		Me.lblInfo3.Text = "printer from the drop-down box below."

		Me.lblInfo4.Text = "If the printer does not support PostScript, you will get "
		Me.lblInfo4.Text = Me.lblInfo4.Text & "several pages of PostScript commands instead of a graph.  "
		Me.lblInfo4.Text = Me.lblInfo4.Text & "Most networked laser printers at CYMEREL/BELTANO do support PostScript.  "
		Me.lblInfo4.Text = Me.lblInfo4.Text & "Most InkJet printers do not.  If you are in doubt, one can "
		Me.lblInfo4.Text = Me.lblInfo4.Text & "sometimes get printer information by clicking on the Browse Printers "
		Me.lblInfo4.Text = Me.lblInfo4.Text & "button and then choosing Properties." & vbCrLf & vbCrLf
		Me.lblInfo4.Text = Me.lblInfo4.Text & "You can also use GSView (if it is installed on your system) to print to both PostScript and "
		Me.lblInfo4.Text = Me.lblInfo4.Text & "non-PostScript printers--see the on-line help for details, or try "
		Me.lblInfo4.Text = Me.lblInfo4.Text & "the GSView button on the PGPlot screen."


		' The printer list (the VB6 Printers collection the upgrade dropped) comes from the spooler.
		cboPr.Items.Clear()
		cboPr.Items.AddRange(PrinterNames())
		' PrinterName is empty on first use, and Trim treats Nothing as empty, so the box starts
		' blank until a printer was chosen before.
		If Trim(PrinterName) = "" Then
			cboPr.Text = vbNullString
		Else
			cboPr.Text = PrinterName
		End If
	End Sub

End Class
