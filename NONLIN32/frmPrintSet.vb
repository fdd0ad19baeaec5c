' Lets the user choose the number of copies and the page range for a report, and opens the printer
' setup dialog of frmFit.vsPrn. Load reads the stored settings through RptPrnt.StorePrintParam
' with iget. OK, Cancel and Printer Setup write the form's fields back with iput, so the caller
' learns the outcome from the stored values rather than from the form. FormLoading stays True from
' Load until the form is activated, so that filling the page boxes does not count as a user edit.
' Each text box checks its value when focus leaves it and restores the last accepted value on
' error.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmPrintSet
	Inherits System.Windows.Forms.Form
	
    Dim ScrollChange As Boolean
    ''' <summary>
    ''' True from Load until Activated. While it is set, the TextChanged handlers of txtFrom and
    ''' txtTo leave PrintRangeAll and the range option alone.
    ''' </summary>
    Dim FormLoading As Boolean
    Dim IsInitializing As Boolean
    ''' <summary>
    ''' True when the report has only one page to print. Load uses it to lock the page range
    ''' controls.
    ''' </summary>
    Dim SinglePageRpt As Boolean
	Dim IEnd As Short
    Dim NumCopies As Short
	Dim IBegin As Short
	Dim IMax As Short
    ''' <summary>
    ''' Stored with the other print parameters. Only Cancel sets it, so a caller can tell that the
    ''' dialog was cancelled.
    ''' </summary>
    Dim CancelFitRptPrn As Boolean
    Dim PrintRangeAll As Boolean
    Dim ReloadPrint As Boolean
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' The flag is set before storing so that the cancel travels with the parameters.
		CancelFitRptPrn = True
		Call RptPrnt.StorePrintParam(NumCopies, IBegin, IEnd, IMax, PrintRangeAll, CancelFitRptPrn, iput)
		Me.Close()
		Me.Dispose()
	End Sub
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Stores the fields as edited. CancelFitRptPrn keeps whatever value Load read.
        Call RptPrnt.StorePrintParam(NumCopies, IBegin, IEnd, IMax, PrintRangeAll, CancelFitRptPrn, iput)
        Me.Close()
	End Sub
	
	Private Sub cmdPrintSetUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintSetUp.Click
        ReloadPrint = True
        ' The reload flag is stored before the printer dialog opens.
        Call RptPrnt.StoreReloadPrint(ReloadPrint, iput)
        Call RptPrnt.StorePrintParam(NumCopies, IBegin, IEnd, IMax, PrintRangeAll, CancelFitRptPrn, iput)
        ' The form is hidden so that only the printer dialog is visible. The form closes once that
        ' dialog returns.
        Me.Visible = False
        frmFit.vsPrn.PrintDialog(0)
        Me.Close()
	End Sub

    Private Sub frmPrintSet_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ScrollChange = False
        FormLoading = False
    End Sub

    Private Sub frmPrintSet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormLoading = True
        ' Load passes iget as the last argument, and every other caller passes iput. The fields
        ' tested below are the ones held after this call.
        Call RptPrnt.StorePrintParam(NumCopies, IBegin, IEnd, IMax, PrintRangeAll, CancelFitRptPrn, iget)

        ' IMax = 1 gives a single-page report, and so does IBegin = IMax = 5 with all pages
        ' chosen. IBegin = 2 and IMax = 5 does not.
        If IMax = 1 Or ((IBegin = IMax) And PrintRangeAll) Then
            SinglePageRpt = True
        Else
            SinglePageRpt = False
        End If
        vsbNumCopies.Minimum = 1
        vsbNumCopies.Maximum = 10
        ' A stored count of 0 is shown as 1, which is the scroll bar's minimum.
        If NumCopies = 0 Then NumCopies = 1
        txtNumCopies.Text = CStr(NumCopies)
        ' The scroll bar runs inverted so that pushing it up raises the count. For example, 3
        ' copies sets Value to 10 - 3 + 1 = 8.
        vsbNumCopies.Value = vsbNumCopies.Maximum - NumCopies + 1
        lblPrinterName.Text = frmFit.vsPrn.Device
        If SinglePageRpt Then
            optPrintRange0.Text = "All (one page)"
            optPrintRange1.Enabled = False
            txtTo.ReadOnly = True
            txtFrom.ReadOnly = True
        Else
            optPrintRange1.Enabled = True
            ' Str gives a leading space for a positive number, so 5 pages reads "All  5 pages"
            ' with the space it adds.
            optPrintRange0.Text = "All " & Str(IMax) & " pages"
        End If
        If PrintRangeAll = True Then
            optPrintRange0.Checked = True
        Else
            optPrintRange1.Checked = True
        End If
        txtFrom.Text = CStr(IBegin)
        txtTo.Text = CStr(IEnd)

    End Sub

    Private Sub txtFrom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom.TextChanged
        ' After activation, any change to the text selects the page range option. This includes
        ' the rewrite done by the Leave handler.
        If Not FormLoading Then
            PrintRangeAll = False
            optPrintRange1.Checked = True
        End If
    End Sub

    Private Sub txtFrom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom.Click
        ' Selecting the whole text lets the user type a new value straight over the old one after
        ' a click.
        txtFrom.SelectionStart = 0
        txtFrom.SelectionLength = Len(txtFrom.Text)
    End Sub

    Private Sub txtFrom_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom.Leave
        Dim S As New VB6.FixedLengthString(20)
        Dim I As Short
        Dim iStatus As Short
        S.Value = Trim(txtFrom.Text)
        Call trapint(S.Value, I, iStatus)
        ' A page is kept only when trapint gives status 0 and the page lies in 1..IMax and is no
        ' higher than IEnd. Otherwise the text goes back to the last accepted page and focus
        ' returns, so the user cannot leave the box with a bad value.
        If iStatus = 0 And I > 0 And I <= IMax And I <= IEnd Then
            IBegin = I
            ' Str puts a leading space before a positive number, so Trim is needed for the box to
            ' show "3" and not " 3".
            txtFrom.Text = Trim(Str(IBegin))
        Else
            Beep()
            With txtFrom
                .Text = Trim(Str(IBegin))
                .SelectionStart = 0
                .SelectionLength = Len(txtFrom.Text)
                .Focus()
            End With
        End If
    End Sub

    Private Sub txtNumCopies_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumCopies.Click
        txtNumCopies.SelectionStart = 0
        txtNumCopies.SelectionLength = Len(txtNumCopies.Text)
    End Sub

    Private Sub txtNumCopies_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumCopies.Leave
        Dim N As Short
        Dim S As New VB6.FixedLengthString(20)
        Dim iStatus As Short

        S.Value = Trim(txtNumCopies.Text)
        iStatus = 0
        Call trapint(S.Value, N, iStatus)
        ' The count is kept within the scroll bar's range of 1..10.
        If iStatus = 0 And N > 0 And N <= 10 Then
            ' The accepted count is written back trimmed. The scroll bar is not moved here.
            NumCopies = N
            txtNumCopies.Text = Trim(Str(NumCopies))
        Else
            Beep()
            With txtNumCopies
                .Text = Trim(Str(NumCopies))
                .SelectionStart = 0
                .SelectionLength = Len(txtNumCopies.Text)
                .Focus()
            End With
        End If
    End Sub

    Private Sub txtTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.TextChanged
        If Not FormLoading Then
            PrintRangeAll = False
            optPrintRange1.Checked = True
        End If
    End Sub

    Private Sub txtTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.Click
        txtTo.SelectionStart = 0
        txtTo.SelectionLength = Len(txtTo.Text)
    End Sub

    Private Sub txtTo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.Leave
        Dim E As Short
        Dim S As New VB6.FixedLengthString(20)
        Dim iStatus As Short
        S.Value = Trim(txtTo.Text)
        iStatus = 0
        Call trapint(S.Value, E, iStatus)
        ' A last page must lie in 1..IMax and must not come before IBegin. With IBegin = 3 and
        ' IMax = 10, "2" is refused and the box goes back to IEnd.
        If iStatus = 0 And E > 0 And E <= IMax And E >= IBegin Then
            IEnd = E
            txtTo.Text = Trim(Str(IEnd))
        Else
            Beep()
            With txtTo
                .Text = Trim(Str(IEnd))
                .SelectionStart = 0
                .SelectionLength = Len(txtTo.Text)
                .Focus()
            End With
        End If
    End Sub

    Private Sub vsbNumCopies_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles vsbNumCopies.Scroll
        Dim J As String

        Select Case eventArgs.Type

            ' Only the end of a scroll updates the count, and it inverts Value back. For example,
            ' Value 8 gives 10 - 8 + 1 = 3 copies.
            Case System.Windows.Forms.ScrollEventType.EndScroll
                J = TypeName(vsbNumCopies.Value)
                NumCopies = vsbNumCopies.Maximum - vsbNumCopies.Value + 1
                txtNumCopies.Text = CStr(NumCopies)
        End Select
    End Sub

End Class
