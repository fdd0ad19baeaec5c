' Lets the user assign each selected spreadsheet column (one to four) to a data role: X, Y, Y
' error and, when LSLIN.XYErr is set, X error. Load reads the column labels, column count and
' point count through STOREDAT.store_spreadcols with iget, then enables frames and presets
' buttons. The four CheckedChanged handlers clear the same role in the other groups, so a role is
' normally held by one column. OK turns the checked buttons into a column number per role and
' stores them with iput; Cancel stores with the count set to -2.
Option Strict Off
Option Explicit On
Friend Class frmSpreadOpt
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Filled on load by store_spreadcols; entries 1 to 4 label the frames and the error messages.
	''' </summary>
	Dim ColStr(4) As String 'Strings identifying the column numbers
	''' <summary>
	''' NoCols is the number of selected columns and decides which frames are enabled; the IColX
	''' family holds the column position (1 to 4) for each role, or -2 when no column was given that
	''' role.
	''' </summary>
	Dim NoCols, IColYerr, IColX, IColY, IColXerr, NumPoints As Short
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Sends -2 as the column count in place of the loaded count; the role indices go back as
		' they were loaded.
		NoCols = - 2
		STOREDAT.store_spreadcols(ColStr, IColX, IColY, IColYerr, IColXerr, NoCols, NumPoints, iput)
		Me.Close()
		Me.Dispose()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim Jcol As Short
		Dim Coltype(4) As Short
		Dim ILast, Ncount, I As Short
		
		' ILast is the number of roles offered, 4 with X errors and 3 without, so the loops below
		' never read button index 3 when there are no X errors.
		If LSLIN.XYErr Then
			ILast = 4
		Else
			ILast = 3
		End If
		
		' -2 means unassigned; a role that no column picks keeps -2 after the mapping loop below.
		Coltype(1) = - 2
		Coltype(2) = - 2
		Coltype(3) = - 2
		Coltype(4) = - 2
		IColX = - 2
		IColY = - 2
		IColYerr = - 2
		IColXerr = - 2
		Ncount = 0
		' Button index Jcol stands for role Jcol+1 (0 X, 1 Y, 2 Y error, 3 X error), matching the
		' Select Case below; if several were checked, the last one wins.
		For Jcol = 0 To ILast - 1
			If optCol1(Jcol).Checked = True Then
				Coltype(1) = Jcol + 1
				Ncount = Ncount + 1
			End If
		Next Jcol
		
		If Ncount = 0 Then
			MsgBox("Nothing selected for Column " & ColStr(1) & "; Please make a choice by selecting a button.")
			optCol1(0).Focus()
			optCol1(0).Checked = False
			Exit Sub
		End If
		
		' Frames for columns beyond NoCols are disabled on load and skipped here, so their Coltype
		' stays -2.
		If fraCol2.Enabled = True Then
			Ncount = 0
			For Jcol = 0 To ILast - 1
				If optCol2(Jcol).Checked = True Then
					Coltype(2) = Jcol + 1
					Ncount = Ncount + 1
				End If
			Next Jcol
			
			If Ncount = 0 Then
				MsgBox("Nothing selected for Column " & ColStr(2) & "; Please make a choice by selecting a button.")
				optCol2(0).Focus()
				optCol2(0).Checked = False
				Exit Sub
			End If
		End If
		
		If fraCol3.Enabled = True Then
			Ncount = 0
			For Jcol = 0 To ILast - 1
				If optCol3(Jcol).Checked = True Then
					Coltype(3) = Jcol + 1
					Ncount = Ncount + 1
				End If
			Next Jcol
			If Ncount = 0 Then
				MsgBox("Nothing selected for Column " & ColStr(3) & "; Please make a choice by selecting a button.")
				optCol3(0).Focus()
				optCol3(0).Checked = False
				Exit Sub
			End If
		End If
		
		If fraCol4.Enabled = True Then
			Ncount = 0
			For Jcol = 0 To ILast - 1
				If optCol4(Jcol).Checked = True Then
					Coltype(4) = Jcol + 1
					Ncount = Ncount + 1
				End If
			Next Jcol
			If Ncount = 0 Then
				MsgBox("Nothing selected for Column " & ColStr(4) & "; Please make a choice by selecting a button.")
				optCol4(0).Focus()
				optCol4(0).Checked = False
				Exit Sub
			End If
		End If
		
		' Inverts column-to-role into role-to-column; e.g. Coltype(1)=2 and Coltype(2)=1 give
		' IColY=1 and IColX=2.
		For Jcol = 1 To 4
			Select Case Coltype(Jcol)
				Case 1
					IColX = Jcol
				Case 2
					IColY = Jcol
				Case 3
					IColYerr = Jcol
				Case 4
					IColXerr = Jcol
			End Select
		Next Jcol
		
		STOREDAT.store_spreadcols(ColStr, IColX, IColY, IColYerr, IColXerr, NoCols, NumPoints, iput)
		
		Me.Close()
		Me.Dispose()
	End Sub
	
	Private Sub frmSpreadOpt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Ict, Jct As Short
		Dim SprdString As String
		
		' Called with iget before ColStr, NoCols and NumPoints are used below, so this fills them; OK
		' and Cancel pass iput.
		STOREDAT.store_spreadcols(ColStr, IColX, IColY, IColYerr, IColXerr, NoCols, NumPoints, iget)
		
		' Without error data the X-error button is hidden (or disabled for column 4) and no
		' defaults are preset.
		If LSLIN.XYErr = False Then 'No X or Y errors are present
			optCol1(3).Visible = False
			optCol2(3).Visible = False
			optCol3(3).Visible = False
			optCol4(3).Enabled = False 'disable buttons if no X or Y errors present
		Else
			' Defaults: column 1 is X; with two columns column 2 is Y, otherwise column 2 is X
			' error, column 3 Y and column 4 Y error.
			optCol1(0).Checked = True
			If NoCols = 2 Then
				optCol2(1).Checked = True
			Else
				optCol2(3).Checked = True
				optCol3(1).Checked = True
				optCol4(2).Checked = True
			End If
		End If
		
		' Frames past NoCols are disabled and their buttons unchecked, so presets made above for
		' absent columns do not survive.
		If NoCols = 1 Then
			fraCol1.Text = "Column " & ColStr(1)
			fraCol2.Enabled = False
			fraCol3.Enabled = False
			fraCol4.Enabled = False
			optCol2(1).Checked = False
			optCol3(2).Checked = False
		ElseIf NoCols = 2 Then 
			fraCol1.Text = "Column " & ColStr(1)
			fraCol2.Text = "Column " & ColStr(2)
			fraCol3.Enabled = False
			fraCol4.Enabled = False
			For Ict = 0 To 3
				optCol3(Ict).Checked = False
				optCol4(Ict).Checked = False
			Next Ict
		ElseIf NoCols = 3 Then 
			fraCol4.Enabled = False
			fraCol1.Text = "Column " & ColStr(1)
			fraCol2.Text = "Column " & ColStr(2)
			fraCol3.Text = "Column " & ColStr(3)
			For Ict = 0 To 3
				optCol4(Ict).Checked = False
			Next Ict
		ElseIf NoCols = 4 Then 
			fraCol1.Text = "Column " & ColStr(1)
			fraCol2.Text = "Column " & ColStr(2)
			fraCol3.Text = "Column " & ColStr(3)
			fraCol4.Text = "Column " & ColStr(4)
		End If
		
		' For NoCols=2 with labels B and C this gives "Spreadsheet columns B and C are  selected.
		' Please use the buttons to associate each column with the appropriate data."
		SprdString = "Spreadsheet "
		If NoCols = 1 Then
			SprdString = SprdString & "column " & ColStr(1) & " is"
		ElseIf NoCols = 2 Then 
			SprdString = SprdString & "columns " & ColStr(1) & " and " & ColStr(2) & " are "
		ElseIf NoCols = 3 Then 
			SprdString = SprdString & "columns " & ColStr(1) & " , " & ColStr(2) & ", and " & ColStr(3) & " are "
		ElseIf NoCols = 4 Then 
			SprdString = SprdString & "columns " & ColStr(1) & " , " & ColStr(2) & " , " & ColStr(3) & ", and " & ColStr(4) & " are "
		End If
		SprdString = SprdString & " selected.  Please use the buttons to associate"
		If NoCols = 1 Then
			SprdString = SprdString & " that "
		Else
			SprdString = SprdString & " each "
		End If
		SprdString = SprdString & "column with the appropriate data."
		' Str puts a leading space before a non-negative number, which gives the gap after "There
		' are".
		SprdString = SprdString & vbCrLf & vbCrLf & "There are " & Str(NumPoints) & " data points in each column."
		
		txtCols.Text = SprdString
		
	End Sub
	
	''' <summary>
	''' When a button in column 1's group turns on, the button with the same role index in every
	''' other group is cleared, so that role moves to column 1.
	''' </summary>
	Private Sub optCol1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCol1.CheckedChanged
		Dim Ict, Index As Short
		
		If eventSender.Checked Then
			Index = optCol1.GetIndex(eventSender)
			For Ict = 0 To 3
				If optCol1(Ict).Checked = True Then
					optCol2(Ict).Checked = False
					optCol3(Ict).Checked = False
					optCol4(Ict).Checked = False
				End If
			Next Ict
		End If
	End Sub
	
	''' <summary>
	''' Same rule as for column 1: a role chosen for column 2 is cleared from columns 1, 3 and 4.
	''' </summary>
	Private Sub optCol2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCol2.CheckedChanged
		Dim Ict, Index As Short
		
		If eventSender.Checked Then
			Index = optCol2.GetIndex(eventSender)
			For Ict = 0 To 3
				If optCol2(Ict).Checked = True Then
					optCol1(Ict).Checked = False
					optCol3(Ict).Checked = False
					optCol4(Ict).Checked = False
				End If
			Next Ict
		End If
	End Sub
	
	''' <summary>
	''' Same rule for column 3: its checked role is cleared from columns 1, 2 and 4.
	''' </summary>
	Private Sub optCol3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCol3.CheckedChanged
		Dim Ict, Index As Short
		
		If eventSender.Checked Then
			Index = optCol3.GetIndex(eventSender)
			For Ict = 0 To 3
				If optCol3(Ict).Checked = True Then
					optCol1(Ict).Checked = False
					optCol2(Ict).Checked = False
					optCol4(Ict).Checked = False
				End If
			Next Ict
		End If
	End Sub
	
	''' <summary>
	''' Same rule for column 4: its checked role is cleared from columns 1, 2 and 3.
	''' </summary>
	Private Sub optCol4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCol4.CheckedChanged
		Dim Ict, Index As Short
		
		If eventSender.Checked Then
			Index = optCol4.GetIndex(eventSender)
			For Ict = 0 To 3
				If optCol4(Ict).Checked = True Then
					optCol1(Ict).Checked = False
					optCol2(Ict).Checked = False
					optCol3(Ict).Checked = False
				End If
			Next Ict
		End If
	End Sub
End Class
