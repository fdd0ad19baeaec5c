Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic

Friend Class frmParser
	Inherits System.Windows.Forms.Form
	'frmParser  sets up user function for parsing

	Dim AAUser(10) As Single
	''' <summary>
	''' Per-parameter flags set in Continue and restored in Load: 0 means the parameter is held
	''' fixed (its box is checked), 1 means it may vary.
	''' </summary>
	Dim IA(10) As Short
	''' <summary>
	''' Fit type: 11 is set by the analytic-derivative option and 12 by the numeric one.
	''' </summary>
	Dim JFitFunc As Short
	Dim s1 As New VB6.FixedLengthString(50)
	''' <summary>
	''' Fixed width of 200 characters, which matches the length limit that Parse checks before
	''' evaluating.
	''' </summary>
	Dim InString As New VB6.FixedLengthString(200)
	Dim ErrString As New VB6.FixedLengthString(80)
	''' <summary>
	''' FuncStr(1) holds the function. When JFitFunc is 11, Continue hands on FuncStr(2) to
	''' FuncStr(NTOT + 1) as one line per parameter.
	''' </summary>
	Dim FuncStr(11) As String

    Dim Z As Single
    Dim funcVal As Double
    Dim ErrFlag As Short
	''' <summary>
	''' Count of parameters held fixed. It must stay below NTOT.
	''' </summary>
	Dim NCON As Short
	Dim NTOT As Short
	Dim nterms As Short
	Dim bufstr As String


	
	Private Sub OpenEqFile(ByRef FName As String)
		Dim LastErr As String
		Dim K As Short
		Dim i As Integer
		Dim n As Short
		Dim Temp As New VB6.FixedLengthString(50)

        K = 0
		' The text file object is indexed from 1, and its error fields are checked right after
		' Load.
		LSLIN.objTextFile.Load((FName))

		If LSLIN.objTextFile.ErrorNum <> 0 Then
			LastErr = LSLIN.objTextFile.ErrorMsg
			MsgBox(LastErr, MsgBoxStyle.Information, "TextFile Object Demo")
		Else

            ' FuncStr holds at most 11 lines, as in SetEq, so any further lines are dropped. Lines
            ' left from a longer equation are cleared.
            ReDim FuncStr(11)
            For i = 1 To System.Math.Min(LSLIN.objTextFile.Lines, 11)
                n = i
                FuncStr(n) = LSLIN.objTextFile(i)
            Next i
            '--- Load text box with file's contents.
            txtEquation.Text = ""

            n = System.Math.Min(LSLIN.objTextFile.Lines, 11)

            For K = 1 To n
                ' Each line gets a CRLF back, so the box shows the file's lines one per row.
                txtEquation.Text = txtEquation.Text + FuncStr(K) + vbCrLf
            Next K
        End If
	End Sub
	
	''' <summary>
	''' Splits the text into FuncStr(1), FuncStr(2) and so on, accepting CR, CRLF or LF as line
	''' breaks. mLines returns the number of lines stored; the lines after them are cleared.
	''' </summary>
	Private Sub SetEq(ByRef bufstr As String, ByRef mLines As Short)
		Dim i As Short

		mLines = 0
		ReDim FuncStr(11)
        Do While True
            ' CR is searched for first. A CR followed by LF is dropped as one break, so "a*z" &
            ' vbCrLf & "z" gives FuncStr(1) = "a*z", FuncStr(2) = "z" and mLines = 2.
            i = InStr(bufstr, vbCr)
            If i <> 0 Then
                mLines = mLines + 1
                FuncStr(mLines) = VB.Left(bufstr, i - 1)
                If Asc(VB.Mid(bufstr, i + 1, 1)) = 10 Then
                    ' bufstr is ByRef and is cut down as lines are taken, so the caller's string
                    ' is consumed.
                    bufstr = VB.Mid(bufstr, i + 2)
                Else
                    bufstr = VB.Mid(bufstr, i + 1)
                End If
            Else
                i = InStr(bufstr, vbLf)
                If i <> 0 Then
                    mLines = mLines + 1
                    FuncStr(mLines) = VB.Left(bufstr, i - 1)
                    bufstr = VB.Mid(bufstr, i + 1)
                Else
                    ' Text after the last break becomes a final line. An empty remainder adds no
                    ' line.
                    If Len(bufstr) <> 0 Then
                        mLines = mLines + 1
                        FuncStr(mLines) = bufstr
                    End If
                    Exit Do
                End If
            End If

            ' Stops at 11 lines, the last index of FuncStr.
            If mLines >= 11 Then Exit Do
        Loop
    End Sub
	
	Private Sub chkMapRoot_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMapRoot.CheckStateChanged
		Dim MMapRoot As Short
		
		' An indeterminate check state matches neither branch and leaves MMapRoot at 0.
		If chkMapRoot.CheckState = System.Windows.Forms.CheckState.Checked Then
			MMapRoot = 1
		ElseIf chkMapRoot.CheckState = System.Windows.Forms.CheckState.Unchecked Then 
			MMapRoot = 0
		End If
		
		MapRootBuf(MMapRoot)
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' -1 tells the caller the dialog was cancelled. Nothing is stored.
		LSLIN.CancelSpecFunc = -1
		Me.Close()
	End Sub
	
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		lblParseVal.Text = ""
	End Sub
	
	Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
		Dim i As Short
		Dim n As Short
		
		If NTOT > 0 Then
			InString.Value = FuncStr(1)
            ' The function line is checked before anything is stored, and an error message ends
            ' Continue with nothing written.
            chkparm(InString.Value, nterms, KN, ErrString.Value, ErrFlag)
            If ErrFlag <> 0 Then
                MsgBox(ErrString.Value)
                Exit Sub
            End If

            NCON = 0
            For i = 1 To NTOT
                If chkPrm(i - 1).CheckState = System.Windows.Forms.CheckState.Checked Then
                    IA(i) = 0
                    NCON = NCON + 1
                    ' If every parameter were fixed nothing could be fitted. For example, with
                    ' NTOT = 3 and all three boxes checked, NCON reaches 3 on the third box and
                    ' Continue stops.
                    If NCON >= NTOT Then
                        MsgBox("At least one parameter must be allowed to vary")
                        chkPrm(i - 1).Focus()
                        Exit Sub
                    End If
                Else
                    IA(i) = 1
                End If
            Next i

            For i = 1 To NTOT
                ' AAUser is stored only if at least one parameter box has text. The values come
                ' from the parameter boxes' Leave handler.
                If txtParamVal(i - 1).Text <> "" Then
                    LSLIN.AAUserInProgram = True
                    STOREDAT.store_AAUser(AAUser, iput)
                    Exit For
                End If
            Next i

            If JFitFunc > 0 Then
                STOREDAT.store_FitFunc(JFitFunc, NTOT, NCON, IA, iput)
                LSLIN.FitFuncInProgram = True
            End If

            LSLIN.UserFuncInProg = True

            ' bufstr is reloaded from the box, because an earlier SetEq call on the field may have
            ' consumed it.
            bufstr = txtEquation.Text
            STOREDAT.store_UserFunc(bufstr, iput)

            ' The function line goes to holdstringbuf with index 0 in both derivative modes.
            If JFitFunc = 11 Or JFitFunc = 12 Then
                InString.Value = FuncStr(1)
                n = 0
                holdstringbuf(InString.Value, ErrString.Value, iput, n)
            End If

            If JFitFunc = 11 Then
                ' Analytic mode also passes each parameter's line, FuncStr(i + 1), with index i.
                For i = 1 To NTOT
                    InString.Value = FuncStr(i + 1)
                    n = i
                    holdstringbuf(InString.Value, ErrString.Value, iput, n)
                Next i
            End If

            ' Clears LSLIN.FitDone after new function settings are stored.
            LSLIN.FitDone = 0

            Close()
        Else
            MsgBox("Data Entry Error:  Number of parameters in fitting function not set.")
        End If
	End Sub

	Private Sub cmdEqFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEqFile.Click
		
        ' Any error, including one from the dialog or from loading, ends the handler without a
        ' message.
        On Error GoTo mError
        CMDialog1Open.Filter = "All Files (*.*)|*.*|Equation Files (*.eqf)|*.eqf"
        CMDialog1Save.Filter = "All Files (*.*)|*.*|Equation Files (*.eqf)|*.eqf"
        CMDialog1Open.FilterIndex = 1
        CMDialog1Save.FilterIndex = 1
        CMDialog1Open.ShowDialog()
        Me.OpenEqFile(CMDialog1Open.FileName)

        Exit Sub
mError:
	End Sub

	Private Sub cmdSaveEq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' Any error, including from the file dialog or save, ends the handler without a message.
        On Error GoTo mError
        CMDialog1Save.Filter = "All Files (*.*)|*.*|Equation Files (*.eqf)|*.eqf"
        CMDialog1Save.FilterIndex = 1
        If CMDialog1Save.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        Me.SaveEqFile(CMDialog1Save.FileName)

        Exit Sub
mError:
	End Sub

	' The counterpart of OpenEqFile: the equation box's lines go to the file through TextFile.
	Private Sub SaveEqFile(ByRef FName As String)
		' A local bufstr shadows the field, so SetEq consumes this copy and leaves the form's
		' bufstr untouched.
		Dim bufstr As String
		Dim mLines As Short
		Dim K As Short

		bufstr = txtEquation.Text
		SetEq(bufstr, mLines)
		' The file gets exactly the lines SetEq found, at most 11, filled from index 1.
		LSLIN.objTextFile.CreateNew(mLines)
		For K = 1 To mLines
			LSLIN.objTextFile(K) = FuncStr(K)
		Next K
		LSLIN.objTextFile.Save(FName)
		If LSLIN.objTextFile.ErrorNum <> 0 Then MsgBox(LSLIN.objTextFile.ErrorMsg, MsgBoxStyle.Information, "TextFile Object Demo")
	End Sub

	Private Sub cmdParseVal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdParseVal.Click

        ErrFlag = 0

        On Error GoTo mExit

        ' The limit matches InString's fixed width of 200 characters.
        If Len(FuncStr(1)) > 200 Then
            MsgBox("length of equation limited to 200 characters")
            Exit Sub
        End If

        ' With no selection, the whole function line is checked and then evaluated. Selected text
        ' is evaluated as it is, without chkparm, and the selection is cleared afterwards.
        If txtEquation.SelectionLength = 0 Then
            InString.Value = FuncStr(1)
            chkparm(InString.Value, nterms, KN, ErrString.Value, ErrFlag)
            If ErrFlag <> 0 Then
                MsgBox(ErrString.Value)
                Exit Sub
            End If
        Else
            InString.Value = txtEquation.SelectedText
            txtEquation.SelectionLength = 0
        End If

        ' The function is evaluated at the current AAUser values and the Z entered in txtZVar.
        tparsebuf(InString.Value, AAUser, Z, KN, nterms, funcVal, ErrString.Value, ErrFlag)

        If ErrFlag <> 0 Then
            MsgBox(ErrString.Value)
            Exit Sub
        End If

        ' The result is shown as Single. Str puts a leading space before values that are not
        ' negative.
        lblParseVal.Text = Str(CSng(funcVal))

        Exit Sub
mExit:
        ' Any runtime error during checking or evaluation ends up here.
        MsgBox("Parser error")

    End Sub
	
	Private Sub frmParser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim FmtStr As String
		Dim i As Short
        Dim n As Short
		
		' On first use the dialog starts with no parameters and analytic derivatives. Otherwise
		' the stored fit settings are loaded first.
		If Not LSLIN.UserFuncInProg Then
			NTOT = 0
			optAnalyDeriv.Checked = True
			JFitFunc = 11
		Else
            STOREDAT.store_FitFunc(JFitFunc, NTOT, NCON, IA, iget)
			
			If JFitFunc = 11 Then
				optAnalyDeriv.Checked = True
			ElseIf JFitFunc = 12 Then 
				optNumDeriv.Checked = True
			End If
			
			' The equation and parameter values are restored only when AAUser was stored.
			If LSLIN.AAUserInProgram Then
                STOREDAT.store_UserFunc(bufstr, iget)
                
                ' The text box is filled before SetEq, because SetEq consumes bufstr.
                txtEquation.Text = bufstr
				SetEq(bufstr, n)
				
                STOREDAT.store_AAUser(AAUser, iget)
				
				txtNterms.Text = Str(NTOT)
				nterms = NTOT
				For i = 1 To NTOT
					' Zero and magnitudes strictly between 0.01 and 100 use fixed notation, for
					' example 2.5 becomes "2.50". Other values use scientific notation, for
					' example 1500 becomes "1.50E+03" and 0.005 becomes "5.00E-03".
					If AAUser(i) = 0 Then
						FmtStr = VB6.Format(AAUser(i), "#0.00")
                    ElseIf Math.Abs(AAUser(i)) > 0.01 And Math.Abs(AAUser(i)) < 100 Then
                        FmtStr = VB6.Format(AAUser(i), "#0.00")
					Else
						FmtStr = VB6.Format(AAUser(i), "0.00E+00")
					End If
					txtParamVal(i - 1).Text = FmtStr
				Next i
			End If
		End If
		
		' Fixed parameters (IA = 0) get their boxes checked again. When NTOT is 0 the loop does
		' nothing.
		For i = 1 To NTOT
			If IA(i) = 0 Then chkPrm(i - 1).CheckState = System.Windows.Forms.CheckState.Checked
		Next i
		
		cmdContinue.Focus()
	End Sub
	
	Private Sub frmParser_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim ret As Short

		' HELP_QUIT closes help opened for this window.
		ret = WinHelp(Handle.ToInt32, "dummy", HELP_QUIT, 0)
	End Sub
	
	Private Sub optAnalyDeriv_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAnalyDeriv.CheckedChanged
		' CheckedChanged also fires on the option being cleared, so only the newly checked option
		' sets JFitFunc.
		If eventSender.Checked Then
			JFitFunc = 11
		End If
	End Sub
	
	Private Sub optNumDeriv_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNumDeriv.CheckedChanged
		If eventSender.Checked Then
			JFitFunc = 12
		End If
	End Sub
	
	Private Sub txtEquation_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEquation.Leave
		Dim n As Short
		
        ' Splits the text again when the box loses focus, so FuncStr matches the text when Parse
        ' or Continue use it.
        bufstr = txtEquation.Text
        SetEq(bufstr, n)
	End Sub
	
	Private Sub txtNterms_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNterms.Leave
		Dim N1 As Short
		Dim i As Short
		
        i = 0
        s1.Value = txtNterms.Text
        ' trapint sets i to 1 on a bad entry. Focus then returns to the box and NTOT keeps its old
        ' value.
        trapint(s1.Value, N1, i)
        If i = 1 Then
            MsgBox("Data entry error, please try again")
            txtNterms.Focus()
            Exit Sub
        End If
        ' Both counts are set together. Continue requires NTOT > 0.
        nterms = N1
        NTOT = nterms
	End Sub
	
	Private Sub txtParamVal_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtParamVal.Leave
		Dim Index As Short = txtParamVal.GetIndex(eventSender)
		Dim NPOS As Short
		Dim i As Short
        Dim Acoeff As Single

        i = 0
        NPOS = Index
        s1.Value = txtParamVal(NPOS).Text
        trapreal(s1.Value, Acoeff, i)
        If i = 1 Then
            MsgBox("Data entry error, please try again")
            txtParamVal(NPOS).Focus()
            Exit Sub
        End If

        ' Box indices start at 0 and parameters at 1, so box 0 fills AAUser(1).
        NPOS = NPOS + 1
        AAUser(NPOS) = Acoeff
	End Sub
	
	Private Sub txtZVar_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZVar.Leave
        Dim zval As Single
        Dim i As Short

        i = 0
        s1.Value = txtZVar.Text
        trapreal(s1.Value, zval, i)
        If i = 1 Then
            MsgBox("Data entry error, please try again")
            txtZVar.Focus()
            Exit Sub
        End If
        ' Z changes only on a valid entry, and Parse then evaluates at this value.
        Z = zval
	End Sub

    Private Sub lblParseVal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblParseVal.Click

    End Sub
End Class
