Option Strict Off
Option Explicit On
''' <summary>
''' Each routine here saves with ipg = 0 and recalls with ipg = 1; any other ipg changes nothing,
''' except where KM = 0 or in store_sigX's negative-ipg case. The saved copy is one Static slot per
''' routine, so a second save overwrites the first, and a recall before any save gives zeros, False
''' or Nothing.
''' </summary>
Module STOREDAT
    'UPGRADE_NOTE: DefStr A-Z was removed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD2D0-3CBA-47C8-8F3C-43E007B4B566"'

    Dim GraphTitle, YLabel As String
    ''' <summary>
    ''' Module-level fields hold the graph settings for store_graph.
    ''' </summary>
    Dim XGrMin, XGrMax As Single
    Dim YGrMin, YGrMax As Single
    Dim XLabel As String

    ''' <summary>
    ''' Copies elements 1 to 10 only; element 0 is never saved or restored, and AAUser must have an
    ''' upper bound of at least 10.
    ''' </summary>
    Sub store_AAUser(ByRef AAUser() As Single, ByRef ipg As Short)
        'Stores/Recalls user function parameters
        'UPGRADE_WARNING: Lower bound of array AAUserSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static AAUserSave(10) As Single
        Static j As Short

        For j = 1 To 10
            If ipg = 0 Then AAUserSave(j) = AAUser(j)
            If ipg = 1 Then AAUser(j) = AAUserSave(j)
        Next j


    End Sub


    Sub store_chisq(ByRef CHISQ As Single, ByRef ipg As Short)
        Static CHISQSave As Single
        If ipg = 0 Then CHISQSave = CHISQ
        If ipg = 1 Then CHISQ = CHISQSave
    End Sub

    Sub store_DataFileName(ByRef FName As String, ByRef ipg As Short)
        Static FNameSave As String
        If ipg = 0 Then FNameSave = FName
        If ipg = 1 Then FName = FNameSave
    End Sub

    ''' <summary>
    ''' JFitFunc, NTOT, NCON and IA(1) to IA(10) are saved and recalled together as one set.
    ''' </summary>
    Sub store_FitFunc(ByRef JFitFunc As Short, ByRef NTOT As Short, ByRef NCON As Short, ByRef IA() As Short, ByRef ipg As Short)
        'Stores/Recalls function and parameter status
        'UPGRADE_WARNING: Lower bound of array IASave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static IASave(10) As Short
        Static NTOTSave, JFitFuncSave, NCONSave As Short
        Static j As Short


        If ipg = 0 Then
            JFitFuncSave = JFitFunc
            NTOTSave = NTOT
            NCONSave = NCON
            For j = 1 To 10
                IASave(j) = IA(j)
            Next j
        ElseIf ipg = 1 Then
            JFitFunc = JFitFuncSave
            NTOT = NTOTSave
            NCON = NCONSave
            For j = 1 To 10
                IA(j) = IASave(j)
            Next j
        End If


    End Sub

    ''' <summary>
    ''' AA and Sigfia are copied together over elements 1 to 10, so both need an upper bound of at
    ''' least 10.
    ''' </summary>
    Sub store_FitParam(ByRef AA() As Single, ByRef Sigfia() As Single, ByRef ipg As Short)
        'Stores/Recalls function fit parameters and standard deviations
        'UPGRADE_WARNING: Lower bound of array AASave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static AASave(10) As Single
        'UPGRADE_WARNING: Lower bound of array SigfiaSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static SigfiaSave(10) As Single
        Static j As Short
        For j = 1 To 10
            If ipg = 0 Then
                AASave(j) = AA(j)
                SigfiaSave(j) = Sigfia(j)
            ElseIf ipg = 1 Then
                AA(j) = AASave(j)
                Sigfia(j) = SigfiaSave(j)
            End If
        Next j

    End Sub

    ''' <summary>
    ''' When XModeSetHere is omitted, a save stores False and a recalled value is discarded.
    ''' </summary>
    Sub store_modeX(ByRef imodeX As Short, ByRef Xerr As Single, ByRef ipg As Short, Optional ByRef XModeSetHere As Boolean = False)
        Static imodeXSave As Short
        Static XerrSave As Single
        Static XModeSetHereSave As Boolean
        '
        If ipg = 0 Then
            imodeXSave = imodeX
            XerrSave = Xerr
            XModeSetHereSave = XModeSetHere
        ElseIf ipg = 1 Then
            imodeX = imodeXSave
            Xerr = XerrSave
            XModeSetHere = XModeSetHereSave
        End If
    End Sub


    ''' <summary>
    ''' When ModeSetHere is omitted, a save stores False and a recalled value is discarded.
    ''' </summary>
    Sub store_mode(ByRef MODE As Short, ByRef imode As Short, ByRef Yerr As Single, ByRef ipg As Short, Optional ByRef ModeSetHere As Boolean = False)
        Static imodeSave, MODESave As Short
        Static YerrSave As Single
        Static ModeSetHereSave As Boolean
        If ipg = 0 Then
            MODESave = MODE
            imodeSave = imode
            YerrSave = Yerr
            ModeSetHereSave = ModeSetHere
        ElseIf ipg = 1 Then
            MODE = MODESave
            imode = imodeSave
            Yerr = YerrSave
            ModeSetHere = ModeSetHereSave
        End If
    End Sub

    Sub store_npts(ByRef npts As Short, ByRef ipg As Short)
        'Stores/Recalls # of current data point
        Static nptsSave As Short
        If ipg = 0 Then nptsSave = npts
        If ipg = 1 Then npts = nptsSave
    End Sub

    ''' <summary>
    ''' KM = 0 clears the saved errors whatever ipg is. A save resizes the saved copy to KM and
    ''' discards the old values. A recall replaces the caller's array with a new one of upper bound
    ''' KM, so KM on recall must not exceed the KM last saved, or indexing the saved copy fails.
    ''' </summary>
    Sub store_sigX(ByRef SIGMAX() As Single, ByRef KM As Short, ByRef ipg As Short)
        'Changed 12/23/96
        'Stores/Recalls X Errors
        'UPGRADE_WARNING: Lower bound of array SIGMAXSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static SIGMAXSave() As Single
        Dim i As Short

        If KM = 0 Then
            Erase SIGMAXSave
            Exit Sub
        ElseIf ipg = 0 Then
            ReDim SIGMAXSave(KM)
        ElseIf ipg = 1 Then
            ReDim SIGMAX(KM)
        ElseIf ipg < 0 Then
            ' A negative ipg only resizes the saved copy and keeps its values: saved with KM = 5,
            ' then called with KM = 8, it keeps elements 1 to 5 and gives zeros for 6 to 8.
            ReDim Preserve SIGMAXSave(KM)
            Exit Sub
        End If

        For i = 1 To KM
            If ipg = 0 Then SIGMAXSave(i) = SIGMAX(i)
            If ipg = 1 Then SIGMAX(i) = SIGMAXSave(i)
        Next i

    End Sub

    ''' <summary>
    ''' Same rules as store_sigX, but there is no resize-only case: a negative ipg with KM above 0
    ''' falls through to the loop and copies nothing.
    ''' </summary>
    Sub store_sigfileX(ByRef sigfileX() As Single, ByRef KM As Short, ByRef ipg As Short)
        'Added 12/23/96
        'Stores/Recalls X input file errors
        'UPGRADE_WARNING: Lower bound of array sigfileXSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static sigfileXSave() As Single
        Dim i As Short

        If KM = 0 Then
            Erase sigfileXSave
            Exit Sub
        ElseIf ipg = 0 Then
            ReDim sigfileXSave(KM)
        ElseIf ipg = 1 Then
            ReDim sigfileX(KM)
        End If

        For i = 1 To KM
            If ipg = 0 Then sigfileXSave(i) = sigfileX(i)
            If ipg = 1 Then sigfileX(i) = sigfileXSave(i)
        Next i
    End Sub

    ''' <summary>
    ''' Same rules as store_sigfileX, applied to the Y input file errors.
    ''' </summary>
    Sub store_sigfile(ByRef sigfile() As Single, ByRef KM As Short, ByRef ipg As Short)
        'Added 12/23/96
        'Stores/Recalls Y input file errors
        'UPGRADE_WARNING: Lower bound of array sigfileSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static sigfileSave() As Single
        Dim i As Short

        If KM = 0 Then
            Erase sigfileSave
            Exit Sub
        ElseIf ipg = 0 Then
            ReDim sigfileSave(KM)
        ElseIf ipg = 1 Then
            ReDim sigfile(KM)
        End If

        For i = 1 To KM
            If ipg = 0 Then sigfileSave(i) = sigfile(i)
            If ipg = 1 Then sigfile(i) = sigfileSave(i)
        Next i

    End Sub

    ''' <summary>
    ''' ColStr elements 1 to 4 are copied along with the column indices, the column count and the
    ''' point count; element 0 is not copied.
    ''' </summary>
    Sub store_spreadcols(ByRef ColStr() As String, ByRef IColX As Short, ByRef IColY As Short, ByRef IColYerr As Short, ByRef IColXerr As Short, ByRef NoCols As Short, ByRef NumPoints As Short, ByRef ipg As Short)

        'Stores or recalls values from the spreadsheet_form
        'UPGRADE_WARNING: Lower bound of array StrColSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static StrColSave(4) As String
        Static IColXSave, IColYsave, IColYerrsave, IColXerrsave, NoColsSave, NumPointsSave As Short
        Static i As Short

        If ipg = 0 Then

            For i = 1 To 4
                StrColSave(i) = ColStr(i)
            Next i
            IColXSave = IColX
            IColYsave = IColY
            IColYerrsave = IColYerr
            IColXerrsave = IColXerr
            NoColsSave = NoCols
            NumPointsSave = NumPoints

        ElseIf ipg = 1 Then

            For i = 1 To 4
                ColStr(i) = StrColSave(i)
            Next i
            IColX = IColXSave
            IColY = IColYsave
            IColYerr = IColYerrsave
            IColXerr = IColXerrsave
            NoCols = NoColsSave
            NumPoints = NumPointsSave

        End If
    End Sub

    ''' <summary>
    ''' KM = 0 clears all three saved arrays. On recall, X, Y and SIGMAY are each replaced by a new
    ''' array of upper bound KM, so KM must not exceed the KM used for the last save.
    ''' </summary>
    Sub store_xysig(ByRef X() As Single, ByRef Y() As Single, ByRef SIGMAY() As Single, ByRef KM As Short, ByRef ipg As Short)
        'Stores/Recalls x and y coordinates, error values
        Dim i As Short
        'UPGRADE_WARNING: Lower bound of array XSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static XSave() As Single
        'UPGRADE_WARNING: Lower bound of array YSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static YSave() As Single
        'UPGRADE_WARNING: Lower bound of array SIGMAYSave was changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-AE48-45AC-9162-8F1F7E183C8D"'
        Static SIGMAYSave() As Single


        If KM = 0 Then
            Erase XSave
            Erase YSave
            Erase SIGMAYSave

            Exit Sub

        ElseIf ipg = 0 Then
            ReDim XSave(KM)
            ReDim YSave(KM)
            ReDim SIGMAYSave(KM)

        ElseIf ipg = 1 Then
            ReDim X(KM)
            ReDim Y(KM)
            ReDim SIGMAY(KM)

        End If

        For i = 1 To KM

            If ipg = 0 Then
                XSave(i) = X(i)
                YSave(i) = Y(i)
                SIGMAYSave(i) = SIGMAY(i)
            ElseIf ipg = 1 Then
                X(i) = XSave(i)
                Y(i) = YSave(i)
                SIGMAY(i) = SIGMAYSave(i)
            End If
        Next i

    End Sub


    Sub store_UserFunc(ByRef UsrStr As String, ByRef ipg As Short)
        'Stores/Recalls User function definition (string)
        Static UsrStrsave As String
        If ipg = 0 Then UsrStrsave = UsrStr
        If ipg = 1 Then UsrStr = UsrStrsave
    End Sub

    Sub store_KM(ByRef KM As Short, ByRef ipg As Short)
        Static KMsave As Short
        If ipg = 0 Then KMsave = KM
        If ipg = 1 Then KM = KMsave
    End Sub

    Sub store_graph(ByRef title As String, ByRef XLabel As String, ByRef YLabel As String, ByRef XGrMin As Single, ByRef XGrMax As Single, ByRef YGrMin As Single, ByRef YGrMax As Single, ByRef ipg As Short)
        'Stores/recalls graph characteristics
        If ipg = 0 Then
            GraphTitle = title
            ' The parameters share names with the module fields, so the fields are reached as
            ' STOREDAT.XLabel and so on, and an unqualified name here means the parameter.
            ' GraphTitle needs no prefix because its parameter is named title.
            STOREDAT.XLabel = XLabel
            STOREDAT.YLabel = YLabel
            STOREDAT.XGrMin = XGrMin
            STOREDAT.XGrMax = XGrMax
            STOREDAT.YGrMin = YGrMin
            STOREDAT.YGrMax = YGrMax
        ElseIf ipg = 1 Then
            title = GraphTitle
            XLabel = STOREDAT.XLabel
            YLabel = STOREDAT.YLabel
            XGrMin = STOREDAT.XGrMin
            XGrMax = STOREDAT.XGrMax
            YGrMin = STOREDAT.YGrMin
            YGrMax = STOREDAT.YGrMax
        End If

    End Sub
End Module
