''' <summary>
''' Holds print settings in module-level fields so they can be passed to and from the print-settings
''' dialog, then prints the report from frmFit. Two store routines copy values into the fields when
''' the mode argument is 0 and back into the caller's ByRef arguments when it is 1. MyPrint stores
''' the current values, shows the dialog, and reads the values back afterwards. It repeats this
''' while the reload flag is set, then prints the chosen page range once per copy.
''' </summary>
Module RptPrnt

    Dim IReloadPrint As Boolean
    Dim INumCopies As Short
    Dim IBeginPg As Short
    Dim IEndPg As Short
    Dim IMaxPg As Short
    Dim ICancelFitRptPrn As Boolean
    Dim IPrintRangeAll As Boolean

    ''' <summary>
    ''' Any mode other than 0 or 1 leaves both the field and the argument unchanged.
    ''' </summary>
    Sub StoreReloadPrint(ByRef ReloadPrint As Boolean, ByRef ipg As Short)

        If ipg = 0 Then
            IReloadPrint = ReloadPrint
        ElseIf ipg = 1 Then
            ReloadPrint = IReloadPrint
        End If

    End Sub

    Sub StorePrintParam(ByRef NumCopies As Short, ByRef IBegin As Short, _
                        ByRef IEnd As Short, ByRef IMax As Short, _
                        ByRef PrintRangeAll As Boolean, _
                        ByRef CancelFitRptPrn As Boolean, _
                        ByRef ipg As Short)

        If ipg = 0 Then
            INumCopies = NumCopies
            IBeginPg = IBegin
            IEndPg = IEnd
            IMaxPg = IMax
            IPrintRangeAll = PrintRangeAll
            ICancelFitRptPrn = CancelFitRptPrn
        ElseIf ipg = 1 Then
            NumCopies = INumCopies
            IBegin = IBeginPg
            IEnd = IEndPg
            IMax = IMaxPg
            PrintRangeAll = IPrintRangeAll
            CancelFitRptPrn = ICancelFitRptPrn
        End If

    End Sub

    Sub MyPrint(ByRef NumCopies As Short, ByRef IBeginPage As Short, ByRef IEndPage As Short, ByRef IMaxPages As Short, ByRef PrintRangeAll As Boolean, ByRef CancelFitRptPrn As Boolean, ByRef ReloadPrint As Boolean)

        Dim jcopy As Short

        Do

            ' Cleared before storing, so the dialog always starts with the cancel flag off.
            CancelFitRptPrn = False
            Call StorePrintParam(NumCopies, IBeginPage, IEndPage, IMaxPages, PrintRangeAll, CancelFitRptPrn, iput)

            frmPrintSet.ShowDialog()

            Call StoreReloadPrint(ReloadPrint, iget)
            Call StorePrintParam(NumCopies, IBeginPage, IEndPage, IMaxPages, PrintRangeAll, CancelFitRptPrn, iget)

            ' A set reload flag is cleared in storage and the dialog is shown again with the
            ' settings it returned.
            If ReloadPrint Then
                ReloadPrint = False
                Call StoreReloadPrint(ReloadPrint, iput)
            Else
                Exit Do
            End If

        Loop

        If CancelFitRptPrn Then Exit Sub

        ' Each copy is a separate PrintDoc call over the same range, so a NumCopies of zero or
        ' less prints nothing.
        For jcopy = 1 To NumCopies

            frmFit.vsPrn.PrintDoc(False, IBeginPage, IEndPage)

        Next jcopy

    End Sub

    Public Sub VErr()

        MsgBox("Error " & Str(frmFit.vsPrn.Error))

        ' A no-data error aborts the current document.
        If frmFit.vsPrn.Error = VSPrinter8Lib.PrinterErrorSettings.paErrNoData Then

            frmFit.vsPrn.Action = VSPrinter8Lib.ActionSettings.paActionAbortDoc

        ElseIf frmFit.vsPrn.Error = VSPrinter8Lib.PrinterErrorSettings.paErrNoPrinters Then

            Dim Msg1 As String
            Msg1 = "This error often means that no printer is installed" & vbCrLf
            Msg1 = Msg1 & "in Windows.  A printer does not need to be physically " & vbCrLf
            Msg1 = Msg1 & "connected to the computer, but at least one printer must be" & vbCrLf
            Msg1 = Msg1 & "installed in Windows.  If you do not have a printer, then just" & vbCrLf
            Msg1 = Msg1 & "install any convenient printer in Windows."
            MsgBox(Msg1)

        End If

        Exit Sub

    End Sub

End Module
