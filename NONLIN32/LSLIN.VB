Option Strict Off
Option Explicit On 
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Module LSLIN
    Public eNAME As String
    Public EXPNAME As String
    Public Const KMMax As Short = 16000
    Public Const KN As Short = 10
    Public objTextFile As New TextFile
    Public crlf As String
    Public Const iput As Short = 0
    Public Const iget As Short = 1
    Public Const Red As Integer = &HFF
    Public Const Green As Integer = &HC000
    Public VBFitPath As String
    Public ModeSet As Boolean
    Public ModeXSet As Boolean
    Public DataFromFile As Short
    Public DataFromKeyboard As Short
    Public DataInProgram As Short
    Public ADV As Boolean
    Public FitFuncInProgram As Short
    Public CurrentDataSaved As Short
    Public UserYerrInProgram As Boolean
    Public UserXerrInProgram As Boolean
    Public EBarOn As Boolean
    Public PlotFitFunc As Short
    Public FitDone As Short
    Public AAUserInProgram As Short
    Public GraphLoaded As Short
    Public CancelSpecFunc As Short
    Public UserFuncInProg As Short
    Public MyEnd As Boolean
    Public CancelQuit As Boolean

    Public Declare Sub TRAPXY Lib "fitcom32.dll" Alias "_trapxy@16" (ByRef X As Single, ByRef Y As Single, ByVal mystring As String, ByRef ierr As Short)
    Public Declare Sub DATA2STR Lib "fitcom32.dll" Alias "_data2str@28" (ByVal mystring As String, ByRef xmy As Single, ByRef ymy As Single, ByRef mysig As Single, ByRef mysigX As Single, ByRef ifsig As Short, ByRef ierr As Short)
    Public Declare Sub lslinw Lib "fitlin32.dll" Alias "_lslinw@72" (ByRef X As Single, ByRef Y As Single, ByRef SIGMAY As Single, ByRef npts As Short, ByRef MODE As Short, ByRef NTOT As Short, ByRef NCON As Short, ByRef AA As Single, ByRef Sigfia As Single, ByRef IA As Short, ByRef jf As Short, ByRef CHISQ As Single, ByRef pchi As Single, ByRef yfit As Single, ByRef KM As Short, ByRef KN As Short, ByRef SIGMAX As Single, ByRef KMX As Short)

    Public Declare Sub Funcslbuf Lib "fitlin32.dll" Alias "_funcslbuf@24" (ByRef Z As Single, ByRef AA As Single, ByRef yfit As Single, ByRef dyda As Single, ByRef jf As Short, ByRef KN As Short)



    Public Declare Sub lybanon Lib "effecvar.dll" Alias "_lybanon@68" (ByRef X As Single, ByRef Y As Single, ByRef SIGX As Single, ByRef sigy As Single, ByRef npts As Short, ByRef MODE As Short, ByRef NTOT As Short, ByRef NCON As Short, ByRef jf As Short, ByRef IA As Short, ByRef KM As Short, ByRef KN As Short, ByRef yfit As Single, ByRef a As Single, ByRef Sigfia As Single, ByRef chisqxy As Single, ByRef pchi As Single)
    Public Declare Sub joliette Lib "effecvar.dll" Alias "_joliette@56" (ByRef X As Single, ByRef Y As Single, ByRef SIGX As Single, ByRef sigy As Single, ByRef npts As Short, ByRef NTOT As Short, ByRef a As Single, ByRef Sigfia As Single, ByRef jf As Short, ByRef CHISQ As Single, ByRef pchi As Single, ByRef yfit As Single, ByRef KM As Short, ByRef KN As Short)

    Public Const HELP_CONTEXT As Short = 1
    Public Const HELP_QUIT As Short = 2
    Public Const HELP_INDEX As Short = 3
    Public Const HELP_HELPONHELP As Short = 4
    Public Const HELP_SETINDEX As Short = 5

    Public Const HELP_KEY As Short = &H101

    Public Const HideReadOnly As Integer = &H4
    Public Const OverWritePrompt As Integer = &H2
    Public Const PathMustExist As Integer = &H800
    Public Const FileMustExist As Integer = &H1000
    Public XYErr As Boolean
    Public PGPlotAlreadyShown As Boolean
    Public ILinLog As Short
    Public Program As String

    Public Function AllowedXErrFunc(ByRef JFitFunc As Short) As Boolean
        AllowedXErrFunc = ((JFitFunc = 1) Or (JFitFunc = 2) Or (JFitFunc = 3) Or (JFitFunc = 4))
    End Function
    Public Function EnableFit() As Boolean

        If XYErr Then
            EnableFit = ((DataInProgram And CShort(ModeSet) And CShort(ModeXSet) And FitFuncInProgram) <> 0)
        Else
            EnableFit = ((DataInProgram And CShort(ModeSet) And FitFuncInProgram) <> 0)
        End If
    End Function
    Public Sub CheckDefaultDrive()
        If Microsoft.VisualBasic.Left(CurDir, 1) = "A" Then
            ChDrive(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 1))
        End If
    End Sub
    Public Function Form2(ByRef Z As Single) As String
        If (Z > 1.0E-02) And (Z < 1.0E+02) Then
            Form2 = VB6.Format(Z, " #0.00; -#0.00")
        Else
            Form2 = VB6.Format(Z, " 0.00E+00;-0.00E+00")
        End If
    End Function

    Public Function Form2A(ByRef Z As Single) As String
        Form2A = VB6.Format(Z, " 0.00E+00;-0.00E+00")
    End Function
    Public Function Form2B(ByRef Z As Single) As String
        If ((Z > 1.0E-03) And (Z < 1000)) Or (Z = 0) Then
            Form2B = VB6.Format(Z, " #0.####; -#0.####")
        Else
            Form2B = VB6.Format(Z, " 0.00#E+00;-0.00#E+00")
        End If
    End Function
    Public Function Form3(ByRef Z As Single) As String
        Form3 = VB6.Format(Z, " 0.00#E+00;-0.00#E+00")
    End Function

    Public Function Form3A(ByRef Z As Single) As String
        Form3A = VB6.Format(Z, " 0.000E+00;-0.000E+00")
    End Function
    Public Function Form3B(ByRef Z As Single) As String
        If (Z > 0.01) And (Z < 1.0#) Then
            Form3B = VB6.Format(Z, " #0.000#;-#0.000#")
        ElseIf (Z >= 1.0#) And (Z < 100.0#) Then
            Form3B = VB6.Format(Z, " #0.00#;-#0.00#")
        Else
            Form3B = VB6.Format(Z, " 0.00#E+00;-0.00#E+00")
        End If
    End Function
    Public Function Form3C(ByRef Z As Single) As String
        If (Z > 1.0E-02) And (Z < 1.0E+02) Then
            Form3C = VB6.Format(Z, " #0.00#;-#0.00#")
        Else
            Form3C = VB6.Format(Z, " 0.00E+00;-0.00E+00")
        End If
    End Function
    Public Function Form5(ByRef Z As Single) As String
        If ((Math.Abs(Z) >= 1.0E-02) And (Math.Abs(Z) < 1.0E+02)) Or (Z = 0) Then
            Form5 = VB6.Format(Z, " #0.00###;-#0.00###")
        Else
            Form5 = VB6.Format(Z, " 0.00###E+00;-0.00###E+00")
        End If
    End Function
    Public Function Form5A(ByRef Z As Single) As String
        Form5A = VB6.Format(Z, " 0.00000E+00;-0.00000E+00")
    End Function
    Public Sub LoadEqPic(ByRef EqForm As String, ByRef JFitFunc As Short)
        Static IA(10) As Short
        Dim eqpic As String
        Dim NTOT As Short
        Call store_FitFunc(JFitFunc, NTOT, 0, IA, iget)
        Select Case Program
            Case "LIN"
                If Not FitFuncInProgram Then
                    eqpic = "nofunc.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 1)) <> 0 Then
                    eqpic = "linear.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 2)) <> 0 Then
                    eqpic = "power.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 3)) <> 0 Then
                    eqpic = "exp.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 4)) <> 0 Then
                    eqpic = "quad.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 5)) <> 0 Then
                    eqpic = "elliptc1.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 6)) <> 0 Then
                    eqpic = "specpwr.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 7)) <> 0 Then
                    eqpic = "natlog.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 8)) <> 0 Then
                    eqpic = "invx.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 9)) <> 0 Then
                    eqpic = "invy.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 10)) <> 0 Then
                    eqpic = "invxy.wmf"
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 11)) <> 0 Then
                    eqpic = "specinv.wmf"
                End If
            Case "NON"
                If Not FitFuncInProgram Then
                    eqpic = "nofunc.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 1)) <> 0 Then
                    eqpic = "linear.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 2)) <> 0 Then
                    eqpic = "power.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 3)) <> 0 Then
                    eqpic = "exp.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 4)) <> 0 Then
                    eqpic = "exp1.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 5)) <> 0 Then
                    eqpic = "exp2.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 6)) <> 0 Then
                    eqpic = "exp3.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 7)) <> 0 Then
                    eqpic = "invxyn.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 8)) <> 0 Then
                    eqpic = "esr.wmf"
                    frmHome.picFitFunc.Width = 120
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 9)) <> 0 Then
                    eqpic = "realz.wmf"
                    frmHome.picFitFunc.Width = 190
                ElseIf (FitFuncInProgram And CShort(JFitFunc = 10)) <> 0 Then
                    eqpic = "imag.wmf"
                    frmHome.picFitFunc.Width = 190
                ElseIf (FitFuncInProgram And CShort((JFitFunc = 11) Or (JFitFunc = 12))) <> 0 Then

                    eqpic = "usrfunc.wmf"
                    frmHome.picFitFunc.Width = 120
                End If
        End Select
        If EqForm = "frmHome" Then
            frmHome.picFitFunc.Image = Image.FromFile(VBFitPath & eqpic)
        ElseIf EqForm = "frmGrOpt" Then
        End If
    End Sub
    Public Sub MainOld()
        Dim StoreUserMode As Short
        Dim StoreUserModeX As Short
        Dim StoreSIGMAY As Single
        Dim StoreSIGMAX As Single
        StoreUserMode = 0
        StoreUserModeX = -2
        StoreSIGMAY = 0
        StoreSIGMAX = 0
        Call store_mode(-2, StoreUserMode, StoreSIGMAY, iput, False)
        Call store_modeX(StoreUserModeX, StoreSIGMAX, iput, False)
        crlf = Chr(13) & Chr(10)
        PGPlotAlreadyShown = False
        DataFromFile = 0
        DataFromKeyboard = 0
        DataInProgram = 0
        ModeSet = False
        ModeXSet = False
        CurrentDataSaved = 0
        UserYerrInProgram = False
        UserXerrInProgram = False
        FitDone = 0
        AAUserInProgram = 0
        ADV = False
        MyEnd = False
        CancelQuit = False
        XYErr = False
        VBFitPath = My.Application.Info.DirectoryPath
        VBFitPath = Trim(VBFitPath)
        If Microsoft.VisualBasic.Right(VBFitPath, 1) <> IO.Path.DirectorySeparatorChar Then VBFitPath = VBFitPath & IO.Path.DirectorySeparatorChar
        frmStart.ShowDialog() ' Load frmStart
    End Sub
    Public Sub MyHelp()
        Dim X As Short
        X = WinHelp(frmHome.Handle.ToInt32, VBFitPath & "fithelp.hlp", HELP_CONTEXT, 50)
    End Sub
    Public Sub MyHelpAbout()
        Dim mystring As String
        If Program = "LIN" Then
            mystring = "Linfit is a linear least-squares curve fitting program "
        ElseIf Program = "NON" Then
            mystring = "Nonlin is a non-linear least-squares curve fitting program "
        End If
        mystring = mystring & "for use in Physics Department laboratories."
        mystring = mystring & " If you need assistance, have suggestions,"
        mystring = mystring & " or would like a free copy of the program "
        mystring = mystring & "for your own computer, please see Mr. Miller "
        mystring = mystring & "(Science Center Room 101, email jmiller)."
        MsgBox(mystring)
    End Sub
    Public Sub MyHelpOnHelp()
        Dim X As Short
        X = WinHelp(frmHome.Handle.ToInt32, VBFitPath & "fithelp.hlp", HELP_HELPONHELP, 0)
    End Sub
    Private Function ProgName() As String
        If Program = "LIN" Then
            ProgName = "Linfit"
        ElseIf Program = "NON" Then
            ProgName = "Nonlin"
        End If
    End Function
    Public Sub SetButton()
        If DataInProgram <> 0 Then
            frmData.cmdSaveData.Enabled = True
            frmHome.cmdSaveData.Enabled = True
            frmData.cmdSaveData.BackColor = System.Drawing.ColorTranslator.FromOle(Green)
            frmHome.cmdSaveData.BackColor = System.Drawing.ColorTranslator.FromOle(Green)
            If CurrentDataSaved <> 0 Then
                frmHome.lblSaveData.Text = "Data in program saved"
            Else
                frmHome.lblSaveData.Text = "Data in program NOT saved"
            End If
        Else
            frmData.cmdSaveData.Enabled = False
            frmHome.cmdSaveData.Enabled = False
            frmData.cmdSaveData.BackColor = System.Drawing.ColorTranslator.FromOle(Red)
            frmHome.cmdSaveData.BackColor = System.Drawing.ColorTranslator.FromOle(Red)
            frmHome.lblSaveData.Text = "No Data in Program"
        End If
    End Sub
    Public Sub SaveFile(ByRef FName As String)
        ' Writes the stored points in the column layouts OpenFile reads: X Y; X Y Yerr when the Y
        ' errors are per-point; X Xerr Y Yerr when per-point X errors are present.
        Dim X(), Y(), SIGMAY(), SIGMAX() As Single
        Dim npts, KM, mode, imode, typeX, I, FileNum As Short
        Dim Yerr, Xerr As Single
        Dim XCols, YCols As Boolean
        STOREDAT.store_npts(npts, iget)
        STOREDAT.store_KM(KM, iget)
        STOREDAT.store_xysig(X, Y, SIGMAY, KM, iget)
        STOREDAT.store_mode(mode, imode, Yerr, iget, False)
        If XYErr Then STOREDAT.store_modeX(typeX, Xerr, iget, False)
        XCols = XYErr And typeX = 3 And UserXerrInProgram
        YCols = mode = 1 And imode = 3
        If XCols Then STOREDAT.store_sigX(SIGMAX, KM, iget)
        FileNum = FreeFile()
        FileOpen(FileNum, FName, OpenMode.Output)
        For I = 1 To npts
            If XCols Then
                PrintLine(FileNum, Trim(Str(X(I))) & vbTab & Trim(Str(SIGMAX(I))) & vbTab & Trim(Str(Y(I))) & vbTab & Trim(Str(SIGMAY(I))))
            ElseIf YCols Then
                PrintLine(FileNum, Trim(Str(X(I))) & vbTab & Trim(Str(Y(I))) & vbTab & Trim(Str(SIGMAY(I))))
            Else
                PrintLine(FileNum, Trim(Str(X(I))) & vbTab & Trim(Str(Y(I))))
            End If
        Next I
        FileClose(FileNum)
        ' The other screens now see saved data under this file name.
        CurrentDataSaved = True
        STOREDAT.store_DataFileName(FName, iput)
        SetButton()
    End Sub
    Public Function Max(ByRef Int1 As Short, ByRef Int2 As Short) As Short
        If Int1 >= Int2 Then
            Max = Int1
        Else
            Max = Int2
        End If
    End Function

    Public Sub ShowAboutBox()
        frmAbout.ShowDialog()
    End Sub

End Module
