' Lets the user pick one of eleven fit functions from an option-button array, enter starting
' estimates for up to five parameters and mark which ones are held constant. It writes those
' choices back through store_FitFunc and store_AAUser with iput. Each showing reads the same
' stores with iget and rebuilds the controls from them. Picking a button sets JFitFunc to its
' index plus one, and setNterms enables as many parameter rows as that function has terms. Numbers
' above 10 go through frmParser instead of the parameter checks.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

#Const DEMO = True

Friend Class frmFitFn
	Inherits System.Windows.Forms.Form

	Dim JFitFunc As Short
	''' <summary>
	''' Selection before the latest option change, used to detect a changed function and to roll
	''' back a cancelled one.
	''' </summary>
	Dim OldJFitFunc As Short
	Dim NCON As Short
	Dim NTOT As Short
	Dim nterms As Short
	Dim StrA As New VB6.FixedLengthString(50)
	Dim StrB As New VB6.FixedLengthString(50)
	Dim StrC As New VB6.FixedLengthString(50)
	Dim StrD As New VB6.FixedLengthString(50)
	Dim StrE As New VB6.FixedLengthString(50)
	''' <summary>
	''' Parameter estimates by 1-based row number; only entries 1 to 5 are used here.
	''' </summary>
	Dim AAUser(10) As Single
	''' <summary>
	''' Per-row flags for rows 1 to NTOT: 0 held constant, 1 allowed to vary.
	''' </summary>
	Dim IA(10) As Short


	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		''  Unload the form (and, consequently, hide it)

		If FitFuncInProgram Then

			' Only the form's field is rolled back; cancelling passes nothing through
			' store_FitFunc or store_AAUser.
			JFitFunc = OldJFitFunc

		End If

		Me.Close()

	End Sub


	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		'  Commandbutton - Clicked
		Dim K As Short
		Dim ErrCode As Short
		Dim IA2 As Short
		' A different function invalidates any earlier fit, so FitDone is cleared.
		If OldJFitFunc <> JFitFunc Then
			FitDone = 0
		End If


		If JFitFunc <= 10 Then

			UserFuncInProg = 0

		ElseIf JFitFunc > 10 Then 

			CancelSpecFunc = 0
			' Modal, so CancelSpecFunc is only tested after frmParser closes.
			frmParser.ShowDialog()

			If CancelSpecFunc Then

				' On cancel the previous selection is restored: stored number 12 maps to button
				' 10, any other to button JFitFunc - 1. With no stored function every button is
				' cleared and all five rows are disabled.
				JFitFunc = OldJFitFunc

				If FitFuncInProgram Then

					If JFitFunc = 12 Then

						optFitFunc(10).Checked = True

					Else

						optFitFunc(JFitFunc - 1).Checked = True
						OldJFitFunc = JFitFunc

					End If

				Else

					For K = 0 To 10

						optFitFunc(K).Checked = False

					Next K

					OldJFitFunc = 0

					For K = 1 To 5

						fraPrm(K - 1).Enabled = False
						txtPrm(K - 1).Enabled = False
						chkPrm(K - 1).Enabled = False
						lblPrm(K - 1).Enabled = False

					Next K

				End If

			End If

			' Reads the stored state back into the fields with iget and closes, skipping the
			' parameter checks below.
			store_FitFunc(JFitFunc, NTOT, NCON, IA, iget)

			'  Unload the form (and, consequently, hide it)

			Me.Close()

			Exit Sub

		End If


		' Unless ADV is set, every active row must have an estimate.
		If Not ADV Then

			For K = 1 To NTOT

				If txtPrm(K - 1).Text = "" Then

					MsgBox("Please enter parameter estimate")
					txtPrm(K - 1).Focus()
					Exit Sub

				End If

			Next K

		End If


		NCON = 0
		'  IA equals 0 if parameter held constant
		'             1 if parameter allowed to vary

		For K = 1 To NTOT

			If chkPrm(K - 1).CheckState = CheckState.Checked Then

				IA(K) = 0
				NCON = NCON + 1

				' Example: with NTOT = 2 and both boxes checked, NCON reaches 2 at K = 2, so the
				' message shows and the dialog stays open.
				If NCON >= NTOT Then

					MsgBox("At least one parameter must be allowed to vary")
					chkPrm(K - 1).Focus()
					Exit Sub

				End If

			Else

				IA(K) = 1

			End If

		Next K

		' AAUser already holds the values parsed in txtPrm_Leave; they are saved once if any
		' active row has text.
		For K = 1 To NTOT

			If txtPrm(K - 1).Text <> "" Then

				AAUserInProgram = True
				store_AAUser(AAUser, iput)

				Exit For

			End If

		Next K


		If JFitFunc > 0 Then

			store_FitFunc(JFitFunc, NTOT, NCON, IA, iput)

			FitFuncInProgram = True

		End If


		'  Unload the form (and, consequently, hide it)

		Me.Close()

	End Sub


	' Mono stops raising Activated for this dialog once frmParser has been shown from it; Shown comes at every showing.
	Private Sub frmFitFn_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated, Me.Shown
		Dim K As Short
		Dim ErrCode As Short
		Dim tempstr As String
		' Reload the stored function state first so the rest of this handler rebuilds the controls
		' from it.
		store_FitFunc(JFitFunc, NTOT, NCON, IA, iget)

		If AAUserInProgram Then

			store_AAUser(AAUser, iget)

			For K = 1 To 5

				' Only rows left enabled by the last setNterms call are filled.
				If txtPrm(K - 1).Enabled Then

					' Zero and magnitudes strictly between 0.01 and 100 show with two decimals,
					' e.g. 12.5 gives 12.50; others use scientific form, e.g. 0.005 gives
					' 5.00E-03.
					If AAUser(K) = 0.0# Then

						tempstr = VB6.Format(AAUser(K), "#0.00")

					ElseIf Math.Abs(AAUser(K)) > 0.01 And Math.Abs(AAUser(K)) < 100.0# Then

						tempstr = VB6.Format(AAUser(K), "#0.00")

					Else

						tempstr = VB6.Format(AAUser(K), "0.00E+00")

					End If

					txtPrm(K - 1).Text = tempstr

				End If

			Next K

		End If


		' Clearing every button first makes the later Checked = True a real change, so
		' optFitFunc_CheckedChanged runs and setNterms sets NTOT and the enabled rows.
		For K = 0 To 10

			optFitFunc(K).Checked = False

		Next K


		If FitFuncInProgram Then

			If JFitFunc = 12 Then   ''User specified function

				optFitFunc(10).Checked = True
				' Set after the handler has run, so old and current match until the user picks
				' another button.
				OldJFitFunc = JFitFunc

			Else

				optFitFunc(JFitFunc - 1).Checked = True
				OldJFitFunc = JFitFunc

			End If

		Else

			For K = 0 To 10

				optFitFunc(K).Checked = False

			Next K

			OldJFitFunc = 0

			For K = 1 To 5

				fraPrm(K - 1).Enabled = False
				txtPrm(K - 1).Enabled = False
				chkPrm(K - 1).Enabled = False
				lblPrm(K - 1).Enabled = False

			Next K

		End If


		' Only boxes for held parameters are set; the others are left as they were.
		For K = 1 To NTOT

			If IA(K) = 0 Then

				chkPrm(K - 1).CheckState = CheckState.Checked

			End If

		Next K

	End Sub


	Private Sub frmFitFn_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim ErrCode As Short

		' HELP_QUIT tells Windows Help it is no longer needed for this window.
		ErrCode = WinHelp(Me.Handle.ToInt32, "dummy", HELP_QUIT, 0)

	End Sub
 
	Private Sub optFitFunc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFitFunc.CheckedChanged
		''  Change fit function

		If eventSender.Checked Then

			' The button being unchecked also raises this event, but only the newly checked one
			' reaches here.
			Dim Index As Short = optFitFunc.GetIndex(eventSender)

			OldJFitFunc = JFitFunc
			JFitFunc = Index + 1


			If JFitFunc > 10 Then

				lblSpecFunc.Visible = True

			Else

				lblSpecFunc.Visible = False

			End If

			setNterms(JFitFunc)

		End If

	End Sub
	''' <summary>
	''' Maps function numbers 1 to 10 to their parameter counts; for any other number NTOT keeps its
	''' previous value. The parameter shadows the field of the same name.
	''' </summary>
	Private Sub setNterms(ByRef JFitFunc As Short)

		Dim K As Short

		If JFitFunc = 1 Then

			NTOT = 2

		ElseIf JFitFunc = 2 Then 

			NTOT = 2

		ElseIf JFitFunc = 3 Then 

			NTOT = 2

		ElseIf JFitFunc = 4 Then 

			NTOT = 2

		ElseIf JFitFunc = 5 Then 

			NTOT = 3

		ElseIf JFitFunc = 6 Then 

			NTOT = 3

		ElseIf JFitFunc = 7 Then 

			NTOT = 2

		ElseIf JFitFunc = 8 Then 

			NTOT = 4

		ElseIf JFitFunc = 9 Then 

			NTOT = 4

		ElseIf JFitFunc = 10 Then 

			NTOT = 4

		End If


		For K = 1 To NTOT

			fraPrm(K - 1).Enabled = True
			txtPrm(K - 1).Enabled = True
			chkPrm(K - 1).Enabled = True
			lblPrm(K - 1).Enabled = True

		Next K

		For K = NTOT + 1 To 5

			fraPrm(K - 1).Enabled = False
			txtPrm(K - 1).Enabled = False
			chkPrm(K - 1).Enabled = False
			lblPrm(K - 1).Enabled = False

		Next K

		If NTOT > 0 Then

			txtPrm(0).Focus()

		End If

	End Sub


	Private Sub txtPrm_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrm.TextChanged
		Dim Index As Short = txtPrm.GetIndex(eventSender)

	End Sub


	Private Sub txtPrm_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrm.Leave
		''  User exited text label

		Dim Index As Short = txtPrm.GetIndex(eventSender)
		Dim StrX As New VB6.FixedLengthString(50)
		Dim ErrCode As Short
		Dim SingX As Single

		ErrCode = 0
		' The fixed 50-character buffer pads or cuts the text, so Trim removes the padding before
		' trapreal parses it.
		StrX.Value = txtPrm(Index).Text
		StrX.Value = Trim(StrX.Value)
		Call trapreal(StrX.Value, SingX, ErrCode)

		If ErrCode = 1 Then

			MsgBox("Data Entry Error, please correct estimate.")
			txtPrm(Index).Focus()

		Else

			' Index is 0-based while AAUser is used from 1.
			AAUser(Index + 1) = SingX
			Exit Sub

		End If

	End Sub
 

	Private Sub frmFitFn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Image.FromFile throws if a file is missing under VBFitPath.
		imgLinear.Image = System.Drawing.Image.FromFile(VBFitPath & "linear_bold.wmf")
		imgPower.Image = System.Drawing.Image.FromFile(VBFitPath & "power_bold.wmf")
		imgExp.Image = System.Drawing.Image.FromFile(VBFitPath & "exp_bold.wmf")
		imgExp1.Image = System.Drawing.Image.FromFile(VBFitPath & "exp1_bold.wmf")
		imgExp2.Image = System.Drawing.Image.FromFile(VBFitPath & "exp2_bold.wmf")
		imgExp3.Image = System.Drawing.Image.FromFile(VBFitPath & "exp3_bold.wmf")
		imgInvXY.Image = System.Drawing.Image.FromFile(VBFitPath & "invxy_bold.wmf")
		imgESR.Image = System.Drawing.Image.FromFile(VBFitPath & "esr_bold.wmf")
		imgESR.Image = System.Drawing.Image.FromFile(VBFitPath & "esr_bold.wmf")
		imgRealZ.Image = System.Drawing.Image.FromFile(VBFitPath & "realz_bold.wmf")
		imgImag.Image = System.Drawing.Image.FromFile(VBFitPath & "imag_bold.wmf")

	End Sub
End Class
