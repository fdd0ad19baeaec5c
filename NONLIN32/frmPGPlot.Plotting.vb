' Draws plots by running the external pgplot.exe, which reads a temporary data file and a
' key=value config file. PGPlot is the common path for the screen, PostScript-file, print and
' Ghostscript/GSView buttons: it clears the temp files, writes the points and fit curve
' (SavePGFile, or pgdat followed by SavePGFile for large sets), writes the settings (SaveCfg),
' locates pgplot.exe and launches it with "wv" for the screen or "ps" for PostScript. For printing
' and the viewers, ShellWait blocks until pgplot.exe exits, so the PostScript file is complete
' before anything opens it, and FindGS searches the drives for GSView or Ghostscript. GetSecData
' saves the current data set to pgtemp2.dat and copies its mode, errors and fit into the Sec
' fields, and SaveCfg then names that file as data2 while PlotSecDataSet is set. Most of the event
' handlers only turn control selections into the shared style fields that SaveCfg writes out.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPGPlot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the axis scale mode that ScaleAxis, SavePGFile and SaveCfg read: 1 is linear X and Y,
    ''' 2 is linear X with log Y, and 3 is log X and Y.
    ''' </summary>
    Public Sub SetLocalLinLog(ByRef Ibuf As Short)
        LocalLinLog = Ibuf
    End Sub
    ''' <summary>
    ''' Produces one plot in the output kind given by IPlotOut (IScreen, IPostscript, IPSPrint,
    ''' IGSView or IGhost). If DelTemp reports a negative error it is shown, but plotting still goes
    ''' on.
    ''' </summary>
    Private Sub PGPlot(ByRef IPlotOut As Short)


        Dim i As Short, icount As Short
        Dim strtmp As String
        Dim ctemp(30) As String
        Dim GSPath As String, GSDir As String
        Dim VBPath As String
        Dim GS As String
        Dim DataFile As String, DataFile2 As String
        Dim CfgFile As String
        Dim errnum As Short, myret As Integer
        Dim ierr As Short, iexist As Short
        Dim fntmp As New VB6.FixedLengthString(80)

        VBPath = GetTempDir()
        Call DelTemp(errnum)
        If (errnum < 0) Then
            MsgBox("DelTemp error " & Str(errnum))
        End If

        DataFile = VBPath & "pgtemp.dat"
        DataFile2 = VBPath & "pgtemp2.dat"
        CfgFile = VBPath & "pgtemp.cfg"
        ' Below 1000 points, SavePGFile writes the points and the curve in one pass. At 1000 or
        ' more, pgdat writes the points first, with y errors only when icount is 1, and SavePGFile
        ' with CurveOnly = True appends just the curve block. For example, npts = 1500 takes the
        ' second path.
        If (npts < 1000) Then
            Call SavePGFile(DataFile)
        Else
            'Note: if have to save data in one call, include yerrs only
            If (UserYerrInProgram) Then
                icount = 1
            Else
                icount = 0
            End If
            Call pgdat(X, Y, sigfile, npts, icount)
            Call SavePGFile(DataFile, True)
        End If

        ' The config is written before pgplot.exe is looked for, so it exists even when the search
        ' below fails and the sub exits.
        Call SaveCfg(DataFile, DataFile2, CfgFile, IPlotOut)
        ' A trailing path separator is added so that "pgplot.exe" can be appended directly.
        If (VB.Right(VBFitPath, 1) <> IO.Path.DirectorySeparatorChar) Then
            VBFitPath = Trim(VBFitPath) & IO.Path.DirectorySeparatorChar
        End If
        fntmp.Value = VBFitPath & "pgplot.exe"
        ' Here iexist < 0 is treated as "exists", as it is in FindGS. The program folder is tried
        ' first, then one fixed fallback folder.
        Call myexist(fntmp.Value, iexist)
        If (iexist < 0) Then
            GS = VBFitPath
        Else
            fntmp.Value = "e:\my32\pgplot.exe"
            Call myexist(fntmp.Value, iexist)
            If (iexist < 0) Then
                GS = "e:\my32\"
            Else

                strtmp = "Unexpected error:" & vbCrLf
                If (Program = "LIN") Then
                    strtmp = strtmp & "Linfit "
                ElseIf (Program = "NON") Then
                    strtmp = strtmp & "Nonlin "
                End If
                strtmp = strtmp & "can't find PGPlot.exe" & vbCrLf
                strtmp = strtmp & "Please check with Physics Department"
                MsgBox(strtmp)
                Exit Sub
            End If
        End If

        ' The program and file paths are quoted, so a folder name with a space stays one argument.
        If (IPlotOut = IScreen) Then
            ' The screen and PostScript-file outputs are started with Shell and are not waited on.
            ' The print output uses ShellWait, so the PostScript file is finished when
            ' cmdPSPrint_Click opens frmPrintPS afterwards.
            myret = Shell("""" & GS & "pgplot.exe"" wv """ & CfgFile & """", AppWinStyle.NormalFocus)
        ElseIf (IPlotOut = IPostscript) Then
            myret = Shell("""" & GS & "pgplot.exe"" ps """ & CfgFile & """", AppWinStyle.MinimizedNoFocus)
        ElseIf (IPlotOut = IPSPrint) Then
            Call ShellWait("""" & GS & "pgplot.exe"" ps """ & CfgFile & """")
        ElseIf (IPlotOut = IGSView) Then
            ' pgplot.exe writes pgtemp.ps, the psfile SaveCfg names for every output except
            ' IPostscript. It must finish before GSView opens that file, so ShellWait comes before
            ' Shell.
            Call FindGS(GSPath, GSDir)
            If (Len(GSPath) <> 0) Then
                GSPath = """" & Trim(GSPath) & """ """ & VBPath & "pgtemp.ps"""
                Call ShellWait("""" & GS & "pgplot.exe"" ps """ & CfgFile & """")
                myret = Shell(GSPath, AppWinStyle.NormalFocus)
            Else
                If (Program = "LIN") Then
                    strtmp = "Linfit "
                ElseIf (Program = "NON") Then
                    strtmp = "Nonlin "
                End If
                strtmp = strtmp & "can't find GSView."
            End If
        ElseIf (IPlotOut = IGhost) Then
            Call FindGS(GSPath, GSDir)
            If (Len(GSPath) <> 0) Then
                ' This Ghostscript command line adds GSDir as an include path with -I and prints
                ' through the mswinpr2 Windows-printer device. -dBATCH and -dNOPAUSE make it exit
                ' without prompting, which is why its window can be hidden.
                GSPath = """" & Trim(GSPath) & """ -I""" & GSDir & """ " & "-sDEVICE=mswinpr2 " & "-dBATCH -dNOPAUSE """ & VBPath & "pgtemp.ps"""
                Call ShellWait("""" & GS & "pgplot.exe"" ps """ & CfgFile & """")
                myret = Shell(GSPath, AppWinStyle.Hide)
            Else
                If (Program = "LIN") Then
                    strtmp = "Linfit "
                ElseIf (Program = "NON") Then
                    strtmp = "Nonlin "
                End If
                strtmp = strtmp & "can't find GhostScript."
            End If

        End If

        Exit Sub
    End Sub
    ''' <summary>
    ''' Runs cmdline through Win32 CreateProcess in a minimized window and blocks the calling (UI)
    ''' thread until that process ends, then closes both the thread and the process handles. If
    ''' CreateProcess fails, a message is shown and there is nothing to wait for or close.
    ''' </summary>
    Public Sub ShellWait(ByRef cmdline As String)

        Dim procinfo As PROCESS_INFORMATION
        Dim startinfo As STARTUPINFO
        Dim ret As Integer

        ' CreateProcess needs cb to hold the size of the STARTUPINFO structure, and
        ' STARTF_USESHOWWINDOW makes it honour wShowWindow.
        startinfo.cb = Len(startinfo)
        startinfo.dwFlags = STARTF_USESHOWWINDOW

        startinfo.wShowWindow = SW_MINIMIZE
        ' The application name is passed as 0, so the first token of cmdline names the program;
        ' this is why callers quote the exe path when it may contain spaces.
        ret = CreateProcess(0, cmdline, 0,
                           0, 1, NORMAL_PRIORITY_CLASS,
                           0, 0, startinfo, procinfo)
        If ret = 0 Then
            MsgBox("CreateProcess failed")
        Else
            ret = WaitForSingleObject(procinfo.hProcess, INFINITE)
            ret = CloseHandle(procinfo.hThread)
            If ret = 0 Then
                MsgBox("closehande failed)")
            End If
            ret = CloseHandle(procinfo.hProcess)
            If ret = 0 Then
                MsgBox("closehandle failed)")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches the fixed and network drives in drive-list order for GSView (when GSV) or
    ''' Ghostscript (when Ghost) and stops at the first drive where the executable exists. On
    ''' success it returns the exe in gspath and its folder in gsdir. Otherwise it shows a message
    ''' and returns an empty gspath, which is what callers test with Len.
    ''' </summary>
    Public Sub FindGS(ByRef gspath As String, ByRef gsdir As String)

        'find (latest) ghostscript and exit loop at first occurence
        Dim errhead As String

        ' GetLogicalDriveStrings fills this NUL-padded buffer with root strings that are each
        ' ended by a NUL. For example, "C:\" NUL "D:\" NUL NUL gives buff = 4 and drivename "C:\",
        ' and the list is then cut to start at "D:\". The loop ends when the list starts with a
        ' NUL (buff = 1).
        Dim drive As String = New String(Chr(0), 2048)
        Dim drivename As String
        Dim item As String

        Dim gsmain As String
        Dim subfolders As Scripting.Folders
        Dim mainfolder As Scripting.Folder
        Dim subfolder As Scripting.Folder
        Dim fso As Scripting.FileSystemObject

        Dim ret As Integer
        Dim gsfound As Boolean
        Dim drivetype As Short
        Dim itest As Short
        Dim buff As Short
        Dim errstr As String

        ret = GetLogicalDriveStrings(2047, drive)
        fso = New Scripting.FileSystemObject

        Do
            buff = InStr(drive, Chr(0))
            If (buff > 1) Then

                ' get the first drive in the drive list
                drivename = VB.Left(drive, buff - 1)
                drivename = Trim(drivename)
                ' now see if it's a remote or local drive
                drivetype = 0
                drivetype = GetDriveType(drivename)
                ' Only fixed and network drives are searched, so removable and optical drives are
                ' never touched.
                If ((drivetype = DRIVE_FIXED) Or (drivetype = DRIVE_REMOTE)) Then
                    If ((GSV)) Then


                        ' drivename already ends in a backslash, so this gives paths such as
                        ' "C:\gstools". Each later folder is tried only while the earlier ones
                        ' were not found (itest >= 0).
                        gspath = Trim(drivename) & "gstools"
                        Call myexist(gspath, itest)
                        If (itest >= 0) Then

                            gspath = Trim(drivename) & "ghostgum"
                            Call myexist(gspath, itest)
                        End If
                        If (itest >= 0) Then
                            gspath = Trim(drivename) & "Progra~1\ghostgum"
                            Call myexist(gspath, itest)
                        End If
                        If (itest < 0) Then
                            gsdir = Trim(gspath) & "\gsview"
                            gspath = gsdir & "\gsview32.exe"
                        End If
                        ' gsview32.exe is preferred; gsview64.exe in the same folder is tried only
                        ' when the 32-bit exe is missing.
                        Call myexist(gspath, itest)
                        If (itest >= 0) Then
                            gspath = gsdir & "\gsview64.exe"
                        End If
                        Call myexist(gspath, itest)
                        If (itest < 0) Then
                            gsfound = True
                            Exit Do
                        End If

                    ElseIf ((Ghost)) Then

                        ' Ghostscript is searched with the same fallback chain: gstools, then gs,
                        ' then Progra~1\gs under the drive root.
                        gspath = Trim(drivename) & "gstools"
                        Call myexist(gspath, itest)
                        If (itest >= 0) Then

                            gspath = Trim(drivename) & "gs"
                            Call myexist(gspath, itest)
                        End If
                        If (itest >= 0) Then
                            gspath = Trim(drivename) & "Progra~1\gs"
                            Call myexist(gspath, itest)
                        End If

                        'now get to directory with latest version of gs
                        If (itest < 0) Then
                            ' Scripting.FileSystemObject lists the version subfolders. Each folder
                            ' named "gs…" that contains a dot rebuilds gsdir and gspath, so the
                            ' path built for the last matching folder in enumeration order is the
                            ' one tested after the loop.
                            mainfolder = fso.GetFolder(gspath)
                            subfolders = mainfolder.SubFolders
                            gsmain = gspath
                            For Each subfolder In subfolders
                                item = item & subfolder.Name & vbCrLf
                                If ((VB.Left(subfolder.Name, 2) = "gs") And (InStr(subfolder.Name, ".") > 0)) Then
                                    gsdir = gsmain & "\" & subfolder.Name
                                    gspath = gsdir & "\gswin32c.exe"
                                    Call myexist(gspath, itest)

                                    ' When gswin32c.exe is not directly in the version folder, its
                                    ' bin subfolder is used, and gswin64c.exe there is the last
                                    ' fallback.
                                    If (itest >= 0) Then
                                        'newer path
                                        gsdir = gsdir & "\bin"
                                        gspath = gsdir & "\gswin32c.exe"

                                    End If
                                    Call myexist(gspath, itest)
                                    If (itest >= 0) Then  'gswin64c
                                        gspath = gsdir & "\gswin64c.exe"
                                    End If

                                End If
                            Next

                            Call myexist(gspath, itest)
                            If (itest < 0) Then
                                gsfound = True
                                Exit Do
                            End If

                        End If
                    End If
                End If

                ' Drops the drive just handled and its terminating NUL, so the next InStr finds
                ' the following drive.
                drive = Mid(drive, buff + 1)
            End If
        Loop Until buff <= 1

        If ((gsfound)) Then
            gspath = gspath
            gsdir = gsdir
        Else
            If (Program = "LIN") Then
                errhead = "Linfit "
            ElseIf (Program = "NON") Then
                errhead = "Nonlin "
            End If
            errstr = errhead & "cannot find GSView.  " & errhead & "looks on both "
            errstr = errstr & "local and remote (network) drives for the default "
            errstr = errstr & "path \gstools\gsview\gsview32.exe.  It may be "
            errstr = errstr & "that the program is not installed on this system "
            errstr = errstr & "or is installed in a non-default directory." & vbCrLf & vbCrLf
            errstr = errstr & "The on-line help gives instructions for obtaining "
            errstr = errstr & "(usually free) a copy of GSView."

            MsgBox(errstr, MsgBoxStyle.Information, "GSView not found")
            ' Clearing gspath is the not-found signal; the GSView and Ghostscript branches of
            ' PGPlot skip launching when it is empty.
            gspath = ""
        End If
    End Sub

    ''' <summary>
    ''' Freezes the currently loaded data set as the secondary plot set so that another set can be
    ''' read as primary. It also sets the secondary fit-function and error-bar options from the
    ''' primary settings and from what that data set supports.
    ''' </summary>
    Public Sub GetSecData()

        Dim i As Short, icount As Short
        Dim VBPath As String
        Dim DataFile2 As String
        Dim errnum As Short


        ' The flag is set first; SaveCfg only writes the data2 line while it is True.
        PlotSecDataSet = True
        VBPath = GetTempDir()
        Call DelTemp2(errnum)
        If (errnum < 0) Then
            MsgBox("DelTemp error " & Str(errnum))
        End If

        DataFile2 = VBPath & "pgtemp2.dat"

        ' SavePGFile writes the current points, using the present error-bar switches, and writes
        ' the primary fit curve when PGPlotFitFunc is on.
        Call SavePGFile(DataFile2)

        ' The current data set's mode, point count, KM and chi-square are fetched into the
        ' secondary set's fields, so that a new primary set can be read afterwards.
        Call STOREDAT.store_mode(ModeSec, imodeSec, YerrSec, iget, False)
        Call STOREDAT.store_npts(nptSec, iget)
        Call STOREDAT.store_KM(KMSec, iget)
        Call STOREDAT.store_chisq(ChisqSec, iget)
        If (XYErr = True) Then
            Call STOREDAT.store_modeX(imodeXSec, XErrSec, iget, False)
        End If

        ' With a fit, the secondary set takes the primary line style and curve choice and defaults
        ' to option 0; the fit function and parameters are copied for it. Without a fit, option 1
        ' is selected and both options are disabled.
        If (FitDone <> 0) Then
            secPlotLineStyle = PlotLineStyle
            If (PGPlotFitFunc = True) Then
                pgSecPlotFitFunc = True
            Else
                pgSecPlotFitFunc = False
            End If
            fraSecFitFunc.Enabled = True
            optSecPlotFF(0).Enabled = True
            optSecPlotFF(1).Enabled = True
            optSecPlotFF(0).Checked = True
            Call STOREDAT.store_FitFunc(JFitFuncSec, NTotSec, NCON, IA, iget)
            Call STOREDAT.store_FitParam(AASec, Sigfia, iget)

        Else
            pgSecPlotFitFunc = 0
            optSecPlotFF(1).Checked = True
            optSecPlotFF(0).Enabled = False
            optSecPlotFF(1).Enabled = False
            fraSecFitFunc.Enabled = 0
        End If
        ' With no per-point errors (ModeSec 0), the y error is taken from the fit as
        ' SIGMAY(1)·√χ². For example, SIGMAY(1) = 0.5 and ChisqSec = 4 give YerrSec = 1.0.
        If (ModeSec = 0 And FitDone) Then
            YerrSec = SIGMAY(1) * Math.Sqrt(ChisqSec)
        End If

        ' And binds tighter than Or, so bars are allowed when: ModeSec = -1; or ModeSec = 0 with a
        ' fit; or ModeSec = 1 with imodeSec = 1; or imodeSec = 2; or imodeSec = 3 with user y
        ' errors.
        If (ModeSec = -1 Or ModeSec = 0 And FitDone Or ModeSec = 1 And imodeSec = 1 Or imodeSec = 2 Or imodeSec = 3 And UserYerrInProgram) Then
            fraSecYEbars.Enabled = True
            For i = 0 To 2
                optSecYEbars(i).Enabled = True
            Next
            ' The radio buttons follow the primary settings: index 2 when auto, index 0 when on
            ' without auto, index 1 when off.
            If (EBarOn = True) Then
                pgSecYEbarOn = True
                If (pgYEbarAuto) Then
                    pgSecYEbarAuto = True
                    optSecYEbars(2).Checked = True
                Else
                    pgSecYEbarAuto = False
                    optSecYEbars(0).Checked = True
                End If
            Else
                pgSecYEbarOn = False
                optSecYEbars(1).Checked = True
            End If
        Else
            pgSecYEbarOn = False
            fraSecYEbars.Enabled = False
            For i = 0 To 2
                optSecYEbars(i).Enabled = False
            Next
            optSecYEbars(1).Checked = True
        End If
        ' When XYErr and ModeXSet hold but the x-error mode matches none of the listed modes, the
        ' x controls and pgSecXEbarOn are left as they were.
        If ((XYErr And ModeXSet)) Then
            If (imodeXSec = ModeXPercent Or imodeXSec = ModeXConst Or imodeXSec = 3 And UserXerrInProgram) Then

                fraSecXEbars.Enabled = True
                For i = 0 To 2
                    optSecXEbars(i).Enabled = True
                Next
                pgSecXEbarOn = True

                If (pgXEbarAuto) Then
                    pgSecXEbarAuto = True
                    optSecXEbars(2).Checked = True
                Else
                    pgSecXEbarAuto = False
                    optSecXEbars(0).Checked = True
                End If
            End If
        Else
            fraSecXEbars.Enabled = False
            For i = 0 To 2
                optSecXEbars(i).Enabled = False
            Next
            pgSecXEbarOn = False
        End If
    End Sub
    ''' <summary>
    ''' Unless the range is locked (LockR), recomputes the graph limits with AutoscalePG, passing
    ''' whether error bars are drawn so that their extent is taken into account. A LocalLinLog
    ''' outside 1..3 leaves the limits unchanged. The limits are always shown in the text boxes
    ''' afterwards.
    ''' </summary>
    Private Sub ScaleAxis()
        Dim allok As Short
        If ((Not LockR)) Then
            If (pgXEbarOn = True) Then
                ebarX = 1
            Else
                ebarX = 0
            End If

            If (pgYEbarOn = True) Then
                ebarY = 1
            Else
                ebarY = 0
            End If

            If (LocalLinLog = 1) Then
                Call AutoscalePG(X, SIGMAX, npts, KM, XGrMin, XGrMax, LinScale, ebarX)
                Call AutoscalePG(Y, Sigfit, npts, KM, YGrMin, YGrMax, LinScale, ebarY)
            ElseIf (LocalLinLog = 2) Then
                Call AutoscalePG(X, SIGMAX, npts, KM, XGrMin, XGrMax, LinScale, ebarX)
                Call AutoscalePG(Y, Sigfit, npts, KM, YGrMin, YGrMax, LogScale, ebarY)
            ElseIf (LocalLinLog = 3) Then
                Call AutoscalePG(X, SIGMAX, npts, KM, XGrMin, XGrMax, LogScale, ebarX)
                Call AutoscalePG(Y, Sigfit, npts, KM, YGrMin, YGrMax, LogScale, ebarY)
            End If
        End If

        txtXMin.Text = Form2B(XGrMin)
        txtXMax.Text = Form2B(XGrMax)
        txtYMin.Text = Form2B(YGrMin)
        txtYMax.Text = Form2B(YGrMax)
    End Sub
    ' Writes the plot data pgplot.exe reads (pgdat writes the same form): one point a line,
    ' "x y yerr xerr" as Str numbers apart; each error is the half-length of its bar, 0 when the
    ' screen plots no such bars. When the fit function is plotted, a line "curve" follows, then
    ' the fit curve as "x y" lines over the x range. CurveOnly appends the curve alone to the
    ' points pgdat wrote.
    Public Sub SavePGFile(ByRef FileName As String, Optional ByVal CurveOnly As Boolean = False)
        Dim i, FileNum As Short
        Dim Z, FUNCTN, ey, ex As Single
        FileNum = FreeFile()
        ' Append mode keeps the points pgdat already wrote, and the loop upper bound of 0 then
        ' skips writing any points.
        FileOpen(FileNum, FileName, IIf(CurveOnly, OpenMode.Append, OpenMode.Output))
        For i = 1 To IIf(CurveOnly, 0, npts)
            ey = 0
            ex = 0
            If pgYEbarOn Then ey = Sigfit(i)
            If pgXEbarOn Then ex = SIGMAX(i)
            PrintLine(FileNum, Str(X(i)) & " " & Str(Y(i)) & " " & Str(ey) & " " & Str(ex))
        Next i
        If PGPlotFitFunc Then
            PrintLine(FileNum, "curve")
            For i = 0 To 200
                ' Log-X plots sample the curve geometrically when both limits are positive; for
                ' example, 1..100 gives Z = 10 at i = 100. Otherwise the spacing is linear, such
                ' as 0..10 in steps of 0.05. Either way there are 201 samples.
                If LocalLinLog = 3 And XGrMin > 0 And XGrMax > 0 Then
                    Z = XGrMin * (XGrMax / XGrMin) ^ (i / 200)
                Else
                    Z = XGrMin + (XGrMax - XGrMin) * i / 200
                End If
                ' Funcsnbuf evaluates the current fit function, with the current parameters AA, at
                ' Z into FUNCTN; dyda receives its other output.
                Call Funcsnbuf(Z, AA, FUNCTN, dyda, JFitFunc, NTOT, 10)
                PrintLine(FileNum, Str(Z) & " " & Str(FUNCTN))
            Next i
        End If
        FileClose(FileNum)
    End Sub
    ' Writes the plot configuration pgplot.exe reads: one "key=value" line per setting of the
    ' screen. IPlotOut is the output kind (2 screen, else PostScript; 1 goes to the chosen PSFile).
    Public Sub SaveCfg(ByRef DataFile As String, ByRef DataFile2 As String, ByRef CfgFile As String, ByRef IPlotOut As Short)
        Dim i, n As Short
        Dim c(50) As String
        ' The note position is stored as a fraction of the plot label, with X from the left and Y
        ' measured upward from the bottom. For example, a plot at Left 100 and Width 400 with the
        ' note at Left 200 gives XNotePos = 0.25.
        XNotePos = (lblNote.Left - lblPlot.Left) / lblPlot.Width
        YNotePos = 1 - (lblNote.Top - lblPlot.Top) / lblPlot.Height
        n = 0
        ' Only the PostScript-file output writes to the user's PSFile. Every other output writes
        ' to pgtemp.ps in the temp folder, which the GSView and Ghostscript branches of PGPlot
        ' then open.
        n = n + 1 : c(n) = "psfile=" & IIf(IPlotOut = IPostscript, PSFile, GetTempDir() & "pgtemp.ps")
        n = n + 1 : c(n) = "data=" & DataFile
        If (PlotSecDataSet) Then n = n + 1 : c(n) = "data2=" & DataFile2
        n = n + 1 : c(n) = "title=" & title
        n = n + 1 : c(n) = "xlabel=" & XLabel
        n = n + 1 : c(n) = "ylabel=" & YLabel
        n = n + 1 : c(n) = "xmin=" & Str(XGrMin)
        n = n + 1 : c(n) = "xmax=" & Str(XGrMax)
        n = n + 1 : c(n) = "ymin=" & Str(YGrMin)
        n = n + 1 : c(n) = "ymax=" & Str(YGrMax)
        n = n + 1 : c(n) = "linlog=" & Str(LocalLinLog)
        n = n + 1 : c(n) = "xminor=" & Str(MinorTickX)
        n = n + 1 : c(n) = "yminor=" & Str(MinorTickY)
        n = n + 1 : c(n) = "font=" & Str(IFont)
        n = n + 1 : c(n) = "point=" & Str(IPointStyle)
        n = n + 1 : c(n) = "line=" & Str(PlotLineStyle)
        ' CShort(True) is -1, so negating it writes Boolean switches as 1 or 0.
        n = n + 1 : c(n) = "fit=" & Str(-CShort(PGPlotFitFunc))
        n = n + 1 : c(n) = "yebar=" & Str(-CShort(pgYEbarOn))
        n = n + 1 : c(n) = "yebarauto=" & Str(-CShort(pgYEbarAuto))
        n = n + 1 : c(n) = "xebar=" & Str(-CShort(pgXEbarOn))
        n = n + 1 : c(n) = "xebarauto=" & Str(-CShort(pgXEbarAuto))
        n = n + 1 : c(n) = "ebarskip=" & Str(IEbarSkip)
        n = n + 1 : c(n) = "orient=" & Str(KOrient)
        n = n + 1 : c(n) = "size=" & Str(KSize)
        n = n + 1 : c(n) = "note=" & Str(-CShort(NoteOn))
        n = n + 1 : c(n) = "notex=" & Str(XNotePos)
        n = n + 1 : c(n) = "notey=" & Str(YNotePos)
        n = n + 1 : c(n) = "note1=" & txtNote1.Text
        n = n + 1 : c(n) = "note2=" & txtNote2.Text
        n = n + 1 : c(n) = "note3=" & txtNote3.Text
        n = n + 1 : c(n) = "note4=" & txtNote4.Text
        For i = 1 To 4
            ' Str(1) has a leading space, so Trim gives the keys legend1 to legend4.
            n = n + 1 : c(n) = "legend" & Trim(Str(i)) & "=" & Str(Legend(i))
        Next i
        n = n + 1 : c(n) = "secpoint=" & Str(ISecPointStyle)
        n = n + 1 : c(n) = "secline=" & Str(secPlotLineStyle)
        n = n + 1 : c(n) = "secfit=" & Str(-CShort(pgSecPlotFitFunc))
        n = n + 1 : c(n) = "secyebar=" & Str(-CShort(pgSecYEbarOn))
        n = n + 1 : c(n) = "secyebarauto=" & Str(-CShort(pgSecYEbarAuto))
        n = n + 1 : c(n) = "secxebar=" & Str(-CShort(pgSecXEbarOn))
        n = n + 1 : c(n) = "secxebarauto=" & Str(-CShort(pgSecXEbarAuto))
        ' c has room for 50 lines; the longest list written here is 42 lines, when data2 is
        ' included.
        cfgTextFile.CreateNew(n)
        For i = 1 To n
            cfgTextFile(i) = c(i)
        Next i
        cfgTextFile.Save(CfgFile)
    End Sub

    Private Sub cboFont_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFont.SelectedIndexChanged
        ' The font code is the one-based position in the list.
        IFont = CShort(cboFont.SelectedIndex + 1)
    End Sub

    Private Sub cboLegend_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLegend.SelectedIndexChanged
        ' The control-array index picks the entry: combo 0 sets Legend(1), up to combo 3 for
        ' Legend(4). The same codes as the point-style list are used, plus 0 for the seventh
        ' entry.
        Dim Index As Short = cboLegend.GetIndex(eventSender)
        Select Case cboLegend(Index).SelectedIndex
            Case 0
                Legend(Index + 1) = 6
            Case 1
                Legend(Index + 1) = -1
            Case 2
                Legend(Index + 1) = 1
            Case 3
                Legend(Index + 1) = 16
            Case 4
                Legend(Index + 1) = 13
            Case 5
                Legend(Index + 1) = 17
            Case 6
                Legend(Index + 1) = 0
        End Select
    End Sub

    Private Sub cboLineStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLineStyle.SelectedIndexChanged
        ' The line-style code is simply the list index plus one (1 to 5).
        Select Case cboLineStyle.SelectedIndex
            Case 0
                PlotLineStyle = 1
            Case 1
                PlotLineStyle = 2
            Case 2
                PlotLineStyle = 3
            Case 3
                PlotLineStyle = 4
            Case 4
                PlotLineStyle = 5
        End Select
    End Sub

    Private Sub cboPoint_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPoint.SelectedIndexChanged
        ' The point-style codes must stay aligned with the order of the list entries, and
        ' cboSecPoint and cboLegend use the same table.
        Select Case cboPoint.SelectedIndex
            Case 0
                IPointStyle = 6
            Case 1
                IPointStyle = -1
            Case 2
                IPointStyle = 1
            Case 3
                IPointStyle = 16
            Case 4
                IPointStyle = 13
            Case 5
                IPointStyle = 17
        End Select
    End Sub

    Private Sub cboSecLineStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSecLineStyle.SelectedIndexChanged
        Select Case cboSecLineStyle.SelectedIndex
            Case 0
                secPlotLineStyle = 1
            Case 1
                secPlotLineStyle = 2
            Case 2
                secPlotLineStyle = 3
            Case 3
                secPlotLineStyle = 4
            Case 4
                secPlotLineStyle = 5
        End Select
    End Sub

    Private Sub cboSecPoint_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSecPoint.SelectedIndexChanged
        Select Case cboSecPoint.SelectedIndex
            Case 0
                ISecPointStyle = 6
            Case 1
                ISecPointStyle = -1
            Case 2
                ISecPointStyle = 1
            Case 3
                ISecPointStyle = 16
            Case 4
                ISecPointStyle = 13
            Case 5
                ISecPointStyle = 17
        End Select
    End Sub

    ''' <summary>
    ''' The three list entries map in order to auto, on and off minor ticks on the X axis.
    ''' </summary>
    Private Sub cboXMTicks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboXMTicks.SelectedIndexChanged
        Select Case cboXMTicks.SelectedIndex
            Case 0
                MinorTickX = MinorTickAuto
            Case 1
                MinorTickX = MinorTickOn
            Case 2
                MinorTickX = MinorTickOff
        End Select
    End Sub

    Private Sub cboYMTicks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYMTicks.SelectedIndexChanged
        Select Case cboYMTicks.SelectedIndex
            Case 0
                MinorTickY = MinorTickAuto
            Case 1
                MinorTickY = MinorTickOn
            Case 2
                MinorTickY = MinorTickOff
        End Select
    End Sub

    Private Sub chkLockR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLockR.CheckStateChanged
        ' When LockR is set, ScaleAxis keeps the user's limits instead of autoscaling.
        If (chkLockR.CheckState = CheckState.Checked) Then
            LockR = True
        Else
            LockR = 0
        End If
    End Sub

    Private Sub chkLockTL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLockTL.CheckStateChanged
        If (chkLockTL.CheckState = CheckState.Checked) Then
            LockTL = True
        Else
            LockTL = 0
        End If
    End Sub

    Private Sub cmdClearSecData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearSecData.Click
        ' Clearing the flag only stops SaveCfg writing data2; pgtemp2.dat is not removed here. The
        ' two buttons swap their enabled states and their back colors.
        PlotSecDataSet = 0
        cmdGetSecData.Enabled = True
        cmdGetSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
        cmdClearSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        cmdClearSecData.Enabled = False
    End Sub

    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
        ' The form is hidden, not closed, so its settings and secondary set are still there when
        ' it is shown again.
        Me.Hide()
        frmHome.Show()
    End Sub

    Private Sub cmdGetSecData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetSecData.Click
        Dim ans As Short
        Dim strtmp As String
        ' Asks before replacing a secondary set that is already stored; Cancel keeps the old one.
        If (PlotSecDataSet = True) Then
            strtmp = "A secondary data set is already in the program." & vbCrLf
            strtmp = strtmp & "If you wish to create a new set, press OK," & vbCrLf
            strtmp = strtmp & "otherwise press Cancel."
            ans = MsgBox(strtmp, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Secondary Data already in PGPlot")
            If (ans = MsgBoxResult.Cancel) Then
                Exit Sub
            End If
        End If
        Call GetSecData()
        strtmp = "A secondary data set should now be in the program." & vbCrLf
        strtmp = strtmp & "Read a second set into " & ProgName & " and PGPlot will " & vbCrLf
        strtmp = strtmp & "plot both sets."
        MsgBox(strtmp)

        cmdClearSecData.Enabled = True
        cmdClearSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
        cmdGetSecData.Enabled = False
        cmdGetSecData.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
    End Sub

    Private Sub cmdGS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGS.Click
        Dim strtmp As String

        strtmp = "Eventually, this button will save a temporary PostScript file " & vbCrLf
        strtmp = strtmp & "and open it in GSView (a PostScript viewing and printing program " & vbCrLf
        strtmp = strtmp & "that can print to non-PostScript printers) if it is installed on " & vbCrLf
        strtmp = strtmp & "this computer--see the on-line help for more details.  In the " & vbCrLf
        strtmp = strtmp & " meantime, you can save the Postscript file here and start GSView " & vbCrLf
        strtmp = strtmp & "from the GS Tools entry on the Start button."

        ' When Ghost and GSV are both set, Ghostscript printing is used in preference to GSView.
        If ((Ghost)) Then
            Call PGPlot(IGhost)
        ElseIf ((GSV)) Then
            Call PGPlot(IGSView)
        End If
    End Sub

    Private Sub cmdPSFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPSFile.Click
        Dim Fname As String
        Dim ret As DialogResult
        Dim errstr As String


        ' Errors jump to myerr. Error 20476 leaves quietly; any other error is reported with its
        ' number, description and source.
        On Error GoTo myerr

        cmDlgPGSave.Filter = "PostScript Files (*.ps)|" & "*.ps|" & "All Files (*.*)|*.*"
        cmDlgPGSave.FilterIndex = 1
        ret = cmDlgPGSave.ShowDialog()

        If (ret = DialogResult.Cancel) Then
            Exit Sub
        Else
            ' PSFile is stored before PGPlot runs because SaveCfg writes it as psfile for the
            ' IPostscript output.
            PSFile = cmDlgPGSave.FileName
            Call PGPlot(IPostscript)
        End If
        Exit Sub

myerr:
        If (Err.Number = 20476) Then
            Exit Sub
        Else
            errstr = "Unexpected error--Please inform Physics Dept." & vbCrLf
            errstr = errstr + "Error number is " & Str(Err.Number) & vbCrLf
            errstr = errstr + "Error description is " & Err.Description & vbCrLf
            errstr = errstr + "Error source is " & Err.Source
            MsgBox(errstr)
        End If

    End Sub

    Private Sub cmdPSPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPSPrint.Click

        ' PGPlot waits for pgplot.exe in this mode, so the PostScript file is complete when the
        ' print dialog opens.
        Call PGPlot(IPSPrint)
        frmPrintPS.ShowDialog()

    End Sub

    Private Sub cmdScreenPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScreenPlot.Click
        ' A mouse press clears ScreenPlotEnterPressed in MouseDown before Click runs, so a mouse
        ' click always plots. Only a click arriving with the flag set and the info panel visible
        ' hides the panel instead.
        If ((vsElasticInfo.Visible And ScreenPlotEnterPressed = True)) Then
            vsElasticInfo.Visible = 0
            ScreenPlotEnterPressed = False
        Else
            Call PGPlot(IScreen)
        End If
    End Sub

    Private Sub cmdScreenPlot_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdScreenPlot.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        ' Clearing the flag here sends the Click that follows a mouse press to the plotting
        ' branch.
        ScreenPlotEnterPressed = False

    End Sub
End Class
