Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmErrorMode
	Inherits System.Windows.Forms.Form
	
	Dim X() As Single
	Dim Y() As Single
	Dim SIGMAY() As Single
	Dim sigfile() As Single
	Dim OldIndex As Short
	Dim KM As Short
	Dim ModeSetHere As Boolean
	'=========================================================================
	'   FRMERR Form verifies selected error mode for data, return selection
	'   to data form.
	'=========================================================================
	Private Sub checkbutton(ByRef Index As Short, ByRef irw As Short)
		'UPGRADE_NOTE: b was upgraded to b_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Static b_Renamed As Short
		' Index is ByRef: irw = 0 stores Index in the static value, irw = 1 copies the stored
		' value back into Index.
		If irw = 0 Then
			b_Renamed = Index
		ElseIf irw = 1 Then
			Index = b_Renamed
		End If
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Dim irw As Short
		irw = 0
		' Puts back the selection recorded at load, undoing any radio clicks made before Cancel.
		checkbutton(OldIndex, irw)
		'Module level variable OldIndex set when form is first displayed, so
		'that if user chooses "Cancel" on this form, program will display that same
		'error mode choice & return all options to previously opened settings
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim errmode As Short
		Dim irw As Short
		Dim Index As Short
		Dim i As Short
		Dim CheckError As Short
		Dim InstructionString As String
		Dim NewString As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString
		NewString = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(50)
		Dim TValue As String
		Dim errtypesngl As Single
		Dim PercentString As String
		
		Dim NewErrorType As Short
		Dim NewErrorMode As Short
		Dim NewErrorFlag As Short
		PercentString = ""
		CheckError = 0
		'--STORE OPTION VALUE IN "mode" ------------------------------------------
		'
		irw = 1
		checkbutton(Index, irw)
		
		If Index = 0 Then
			NewErrorMode = 1
			NewErrorType = 1
			' Repeats until a positive number is entered; blank input (including the InputBox
			' Cancel) leaves the dialog with no mode saved.
			Do 
				NewString.Value = InputBox(" Please enter Y error in percent:", "% Error")
				NewString.Value = Trim(NewString.Value)
				PercentString = NewString.Value
				PercentString = Trim(PercentString)
				If PercentString = "" Then
					' Caught "Cancel" on input screen
					optErrorMode.Item(Index).Checked = False
					' Stores -2 so a later OK reports that no error type has been chosen.
					Index = -2
					irw = 0
					checkbutton(Index, irw)
					Return
				End If
				TValue = NewString.Value
				trapreal(TValue, errtypesngl, CheckError)
				NewString.Value = TValue
				If CheckError = 1 Then
					MsgBox("Data Entry Error, Please try again")
					CheckError = 0
				ElseIf errtypesngl <= 0 Then
					MsgBox("Data Entry Error, Y error cannot be zero or negative.  " & "Please try again.")
				Else
					Exit Do
				End If
			Loop 
			
			' Percent becomes a fraction, e.g. 5 entered gives 0.05.
			errtypesngl = errtypesngl / 100
			'ErrorMode = 1, ErrorType = 1
		ElseIf Index = 1 Then 
			NewErrorMode = 1
			NewErrorType = 2
			Do 
				NewString.Value = InputBox(" Please enter constant Y error:", "Constant Error")
				NewString.Value = Trim(NewString.Value)
				PercentString = NewString.Value
				PercentString = Trim(PercentString)
				If PercentString = "" Then
					' Caught "Cancel" on input screen
					optErrorMode.Item(Index).Checked = False
					Index = -2
					irw = 0
					checkbutton(Index, irw)
					Return
				End If
				TValue = NewString.Value
				trapreal(TValue, errtypesngl, CheckError)
				NewString.Value = TValue
				If CheckError = 1 Then
					MsgBox("Data Entry Error, Please try again")
					CheckError = 0
				ElseIf errtypesngl <= 0 Then
					MsgBox("Data Entry Error, Y error cannot be zero or negative.  " & "Please try again.")
				Else
					Exit Do
				End If
			Loop 
			'ErrorMode = 1, ErrorType = 2
		ElseIf Index = 2 Then 
			NewErrorMode = 1
			NewErrorType = 3
		ElseIf Index = 3 Then 
			' NewErrorType and errtypesngl stay 0 for the square-root and autoscaled modes.
			NewErrorMode = -1
		ElseIf Index = 4 Then 
			' Autoscaling is refused while X errors are in use; the dialog stays open for another
			' choice.
			If LSLIN.XYErr Then
				InstructionString = "This error mode (errors autoscaled to reduced chi-squared = 1) "
				InstructionString = InstructionString & "is not allowed when using X errors.  Please make "
				InstructionString = InstructionString & "another choice."
				MsgBox(InstructionString)
				Return
			End If
			NewErrorMode = 0
		Else
			MsgBox("Data Entry Error--You haven't chosen an error type yet.  " & "Please try again.")
			Return 
		End If
		
		ModeSetHere = True
		
		irw = iput
		store_mode(NewErrorMode, NewErrorType, errtypesngl, irw, ModeSetHere)
		LSLIN.ModeSet = True
		If LSLIN.DataInProgram <> 0 Then
			irw = iget
			' errmode is reused here to hold the point count read back, not an error mode.
			Call store_npts(errmode, irw)
			irw = iget
			Call store_KM(KM, irw)
			irw = iget
			Call store_xysig(X, Y, SIGMAY, KM, irw)
			If NewErrorMode = 1 And NewErrorType = 3 Then
				If LSLIN.UserYerrInProgram Then
					irw = iget
					Call store_sigfile(sigfile, KM, irw)
					' Arrays are 1-based; points 1 to the count are replaced by the stored
					' per-point errors.
					For i = 1 To errmode
						SIGMAY(i) = sigfile(i)
					Next i
					irw = iput
					Call store_xysig(X, Y, SIGMAY, KM, irw)
					MsgBox("Please check your Y Errors on the Data Screen")
				Else
					MsgBox("You will need to enter your Y Errors on the Data Screen")
				End If
			Else
				' All other modes have their Y errors recomputed from the new mode, type and
				' value, then written back.
				SIG(errmode, errtypesngl, NewErrorMode, NewErrorType, Y, SIGMAY, KM, NewErrorFlag)
				irw = iput
				Call store_xysig(X, Y, SIGMAY, KM, irw)
			End If
		End If
		' Cleared after any accepted mode change.
		LSLIN.FitDone = 0
		Me.Close()
	End Sub
	
	Private Sub frmErrorMode_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
	End Sub
	
	Private Sub optErrorMode_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optErrorMode.CheckedChanged
		If eventSender.Checked Then
			Dim Index As Short = optErrorMode.GetIndex(eventSender)
			Dim irw As Short
			irw = 0
			checkbutton(Index, irw)
		End If
	End Sub
	
	Private Sub frmErrorMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim check As Short
		Dim irw As Short
		Dim errmode As Short
		Dim errtype As Short
		If LSLIN.ModeSet Then
			irw = iget
			Call store_mode(errmode, errtype, 0.0!, irw, ModeSetHere)
			
			If ModeSetHere Then
				'If mode was last set here, it SHOULD be same as recorded, here,
				'in the global variables.  If different for any reason,
				'AND reset from the previous mode, user may not be aware of
				'this, resulting in confusion in later analysis without realizing
				'why.
				
				'So, if we've just been here before & has last set some valid mode,
				'set the mode choice in this form back to the type it really is.
				irw = 1
				checkbutton(check, irw)
				If check < 0 Then MsgBox("index <0")
				' Setting Checked raises CheckedChanged, which stores this index again.
				optErrorMode.Item(check).Checked = True
			Else
				' Reverses the mapping used in cmdOK_Click: mode 1 with types 1 to 3 gives options
				' 0 to 2, mode -1 gives 3, mode 0 gives 4.
				If errmode = 1 Then
					check = errtype - 1
				ElseIf errmode = 0 Then 
					check = 4
				ElseIf errmode = -1 Then 
					check = 3
				End If
				optErrorMode.Item(check).Checked = True
				irw = 0
				checkbutton(check, irw)
			End If
		Else
			'default to no mode found--no error type initialized.
			irw = 0
			check = -2
			checkbutton(check, irw)
		End If
		' Kept so that Cancel can restore this selection.
		OldIndex = check
		
		' The square-root and autoscaled options are shown only when ADV is set.
		If ADV Then
			optErrorMode.Item(3).Visible = True
			optErrorMode.Item(4).Visible = True
		Else
			optErrorMode.Item(3).Visible = False
			optErrorMode.Item(4).Visible = False
		End If
	End Sub

End Class
