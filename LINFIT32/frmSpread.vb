' Hosts a SpreadsheetGear workbook grid (grdSpread) for Linfit or Nonlin and handles new, open,
' save, save-as, text save, the save prompt on exit and the message for a cell that should hold a
' number. The routines share module-level state with the rest of the program: FileName,
' FileInProgram, WorkbookChanged, MySaveAs, ExcelFileName and TextFileName. Each access to the
' active workbook sits between grdSpread.GetLock and ReleaseLock, and the error handlers release
' the lock before any message box. The Activated handler rebuilds the caption and enables menus
' from program-wide flags each time the form regains focus.
Option Strict Off
Option Explicit On

Imports SpreadsheetGear
Imports SpreadsheetGear.Windows.Forms

Partial Friend Class frmSpread
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents _imgItal_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgItal_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBold_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgUnderline_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBold_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgUnderline_1 As System.Windows.Forms.PictureBox
    Public WithEvents imgPaint As System.Windows.Forms.PictureBox
    Public WithEvents imgLeft As System.Windows.Forms.PictureBox
    Public WithEvents imgPrint As System.Windows.Forms.PictureBox
    Public WithEvents imgCenter As System.Windows.Forms.PictureBox
    Public WithEvents imgPaste As System.Windows.Forms.PictureBox
    Public WithEvents imgRight As System.Windows.Forms.PictureBox
    Public WithEvents imgCut As System.Windows.Forms.PictureBox
    Public WithEvents imgCenterAcross As System.Windows.Forms.PictureBox
    Public WithEvents imgSave As System.Windows.Forms.PictureBox
    Public WithEvents imgOpen As System.Windows.Forms.PictureBox
    Public WithEvents imgNew As System.Windows.Forms.PictureBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents imgCopy As System.Windows.Forms.PictureBox
#End Region

    ''' <summary>
    ''' pRow1 and pCol1 are 1-based row and column numbers, while Cells takes 0-based indexes, so
    ''' each is reduced by one. For example, pRow1 = 3 and pCol1 = 2 select Cells(2, 1), which is
    ''' cell B3.
    ''' </summary>
    Private Sub CellErr(ByRef pRow1 As Integer, ByRef pCol1 As Integer)
        Dim pMsg As String
        ' Shows the raw row and column numbers as passed in, before they are turned into a cell
        ' address.
        MsgBox(CStr(pRow1) + "  " + CStr(pCol1))
        ' The lock is held only while the range is read and its address handed to ParseCellRef. It
        ' is released before the message box, so the grid stays unlocked while the modal dialog
        ' waits.
        grdSpread.GetLock()
        Dim TempcellRow As IRange
        Dim TempCellName As String
        TempcellRow = grdSpread.ActiveWorksheet.Cells(pRow1 - 1, pCol1 - 1)
        TempCellName = TempcellRow.Address
        ParseCellRef(TempCellName)
        grdSpread.ReleaseLock()

        ' The message uses TempCellName as it stands after the ParseCellRef call.
        pMsg = "Spreadsheet cell " + TempCellName + " does not contain a number "
        pMsg = pMsg + "or a formula that returns a number." & vbCrLf & "Please check"
        pMsg = pMsg + " this cell and edit as appropriate."
        MsgBox(pMsg)
    End Sub
    Private Sub LoadSpreadCaption()
        ' The prefix depends on the shared Program value. With Program = "LIN" and FileName =
        ' "Untitled", the caption becomes "Linfit -- Spreadsheet [Untitled] ".
        If Program = "NON" Then
            MyCap = "Nonlin -- "
        ElseIf Program = "LIN" Then
            MyCap = "Linfit -- "
        End If
        MyCap = MyCap & "Spreadsheet [" & FileName & "] "
        Me.Text = MyCap
    End Sub

    ''' <summary>
    ''' Asks to save an unsaved workbook before quitting. A cancel is reported through JResponse = 2
    ''' when the form is visible, or through the global CancelQuit when it is hidden.
    ''' </summary>
    Private Sub MyExit(ByRef JResponse As Short)
        Dim Msg As String
        Dim DefaultButton As Short
        Dim Response As Short
        If grdSpread.ActiveWorkbook.IsModified Then
            Msg = "Save changes in Spreadsheet file " & vbCrLf & FileName & " before quitting?"
            ' Style 35 is Yes/No/Cancel with a question icon. Yes returns 6 and Cancel returns 2.
            ' No (7) matches neither branch, so the quit goes ahead without saving.
            DefaultButton = 35
            Response = MsgBox(Msg, DefaultButton, "Save Changes in Spreadsheet?")
            If Response = 6 Then  ' User elected Yes.
                MySave()
                ' MySave clears WorkbookChanged only after a save completes. If the flag is still
                ' set here, the save dialog was cancelled or failed, so the quit is stopped.
                If WorkbookChanged Then
                    If Me.Visible Then
                        JResponse = 2
                    Else
                        CancelQuit = True
                    End If
                End If
            ElseIf Response = 2 Then ' User elected Cancel.
                If Me.Visible Then
                    JResponse = 2
                Else
                    CancelQuit = True
                End If
            End If
        End If
    End Sub
    Private Sub MyNew()
        Dim Msg As String
        Dim Response As Short
        Dim DefaultButton As Short
        Dim I As Short

        ' Confirmation is asked only when the grid reports unsaved edits. Style &H11 is OK/Cancel
        ' with a critical icon.
        If grdSpread.ActiveWorkbook.IsModified Then
            Msg = "The Contents of the entire workbook (all sheets) will be erased."
            Msg = Msg & vbCrLf & vbCrLf
            Msg = Msg & "Are you sure you want to create a new, empty workbook?"
            DefaultButton = &H11S
            Response = MsgBox(Msg, DefaultButton, "New File")
            If Response = vbCancel Then Exit Sub
        End If
        grdSpread.GetLock()
        ' The old workbook is closed before the new one is built. The new one comes from a fresh
        ' workbook set and gets four more worksheets added.
        grdSpread.ActiveWorkbook.Close()
        Dim book As IWorkbook
        Dim wbSet As IWorkbookSet = SpreadsheetGear.Factory.GetWorkbookSet()
        book = wbSet.Workbooks.Add
        book.Worksheets.Add()
        book.Worksheets.Add()
        book.Worksheets.Add()
        book.Worksheets.Add()
        grdSpread.ActiveWorkbook = book
        ' The first sheet and cell A1 are made active, so the grid opens at the top-left of the
        ' new workbook.
        grdSpread.ActiveWorksheet = grdSpread.ActiveWorkbook.Worksheets(0)
        grdSpread.ActiveWorksheet.Cells("A1").Activate()
        grdSpread.ReleaseLock()


        For I = 5 To 1 Step -1
        Next I

        ' FileInProgram = False sends the next MySave through the save dialog instead of saving in
        ' place.
        FileInProgram = False
        WorkbookChanged = False
        FileName = "Untitled"
        LoadSpreadCaption()
        grdSpread.GetLock()
        ' IsModified is cleared after the workbook is built, so the new workbook counts as
        ' unmodified and a following New, Open or Exit does not prompt.
        grdSpread.ActiveWorkbook.IsModified = False

        grdSpread.ReleaseLock()

    End Sub

    Private Sub MyOpen()
        Dim Msg As String
        Dim Response As Short
        Dim DefaultButton As Short
        Dim I As Short
        Dim FileTypeTemp As Short
        Dim dr As DialogResult
        Dim OldFileName As String

        ' Same confirmation as MyNew before the current workbook is replaced.
        If grdSpread.ActiveWorkbook.IsModified Then
            Msg = "The Contents of the entire workbook (all sheets) will be erased."
            Msg = Msg & vbCrLf & vbCrLf
            Msg = Msg & "Are you sure you want to open a different workbook?"
            DefaultButton = &H11S
            Response = MsgBox(Msg, DefaultButton, "New File")
            If Response = vbCancel Then Exit Sub
        End If
        ' The old name is kept so a cancelled dialog or an unknown error can restore it.
        OldFileName = FileName
        FileName = Space(256)
        On Error GoTo cdlgSprdOpenErr
        CMDlgSprdOpen.Filter = "Excel Files (*.xlsx; *.xls)|*.xlsx; *.xls|All Files (*.*)|*.*"
        CMDlgSprdOpen.FilterIndex = 1
        dr = CMDlgSprdOpen.ShowDialog()
        If dr = System.Windows.Forms.DialogResult.Cancel Then
            FileName = OldFileName
            Exit Sub
        End If
        Dim TempFileName As String
        TempFileName = CMDlgSprdOpen.FileName
        grdSpread.GetLock()
        ' The current workbook is closed only after the new file is read. If reading fails,
        ' control jumps to the error handler with the current workbook still open.
        Dim theWorkbook As IWorkbook = SpreadsheetGear.Factory.GetWorkbook(TempFileName, System.Globalization.CultureInfo.CurrentCulture)
        grdSpread.ActiveWorkbook.Close()
        grdSpread.ActiveWorkbook = theWorkbook
        ' As in MyNew, the first sheet and A1 are made active after the swap.
        grdSpread.ActiveWorksheet = grdSpread.ActiveWorkbook.Worksheets(0)
        grdSpread.ActiveWorksheet.Cells("A1").Activate()
        grdSpread.ReleaseLock()
        If FileTypeTemp <= 1 Then
            For I = FileTypeTemp To 1 Step -1
            Next I

        End If

        ' FileInProgram = True lets a later plain MySave write straight back to this file without
        ' a dialog.
        FileInProgram = True
        WorkbookChanged = False
        FileName = TempFileName
        ExcelFileName = FileName 'Save spreadsheet name to create TextFileName in saveas
        LoadSpreadCaption()
        Exit Sub

' Error 20011 discards the current workbook: the lock is released, a help message is shown, and
' MyNew builds an empty workbook. MyNew still prompts first if the grid reports unsaved edits.
cdlgSprdOpenErr:
        If Err.Number = 32755 Then  'cancel was pressed
            Exit Sub
        ElseIf Err.Number = 20011 Then 'bad file type
            Dim emsg As String
            emsg = "Error Number " & Str(Err.Number) & " " & Err.Description & vbCrLf
            emsg = emsg & "You may be trying to read an incompatible file format.  Files must be" & vbCrLf
            emsg = emsg & "either text or Excel format (version 7 or earlier)." & vbCrLf & vbCrLf
            emsg = emsg & "There may also be a sharing violation; please be sure the file is not being" & vbCrLf
            emsg = emsg & "used in another program."
            grdSpread.ReleaseLock()
            MsgBox(emsg)
            WorkbookChanged = False
            MyNew()
            Exit Sub
        Else  'unknown error
            ' For any other error, the previous file name is restored and the current workbook
            ' stays as it was.
            grdSpread.ReleaseLock()
            FileName = OldFileName
            MsgBox("Error Number " & Str(Err.Number) & " " & Err.Description)
        End If
    End Sub

    Private Sub MySave()
        Dim FileTypeTemp As Short
        Dim TempFileName As String
        Dim TempExt As String
        On Error GoTo cdlgSprdSaveErr
        ' A file that is already in the program is saved in place unless MySaveAs requests a new
        ' name.
        If FileInProgram And Not MySaveAs Then
            grdSpread.GetLock()
            grdSpread.ActiveWorkbook.Save()
            grdSpread.ReleaseLock()
        Else
            CMDlgSprdSave.AddExtension = True
            CMDlgSprdSave.Filter = "Exel format (*.xlsx)|*.xlsx|older Excel format (*.xls)|*.xls"
            CMDlgSprdSave.FilterIndex = 1
            Dim dr As DialogResult
            dr = CMDlgSprdSave.ShowDialog()
            If dr = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            Dim FTemp As Integer = CMDlgSprdSave.FilterIndex
            TempFileName = CMDlgSprdSave.FileName
            TempExt = System.IO.Path.GetExtension(TempFileName)
            ' Makes the extension match the chosen filter. For example, picking the .xlsx filter
            ' and typing "data.xls" saves as "data.xlsx" in the same folder. The reverse change
            ' applies for the .xls filter.
            If FTemp = 1 And TempExt = ".xls" Then
                TempFileName = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(TempFileName), System.IO.Path.GetFileNameWithoutExtension(TempFileName))
                TempFileName = TempFileName + ".xlsx"
                MsgBox("File extension has been changed to .xlsx" & vbCrLf & "to match Excel file type.")

            ElseIf FTemp = 2 And TempExt = ".xlsx" Then
                TempFileName = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(TempFileName), System.IO.Path.GetFileNameWithoutExtension(TempFileName))
                TempFileName = TempFileName + ".xls"
                MsgBox("Index: " & FTemp & "  " & TempFileName)
                MsgBox("File extension has been changed to .xls" & vbCrLf & "to match Excel file type.")
            End If

            grdSpread.GetLock()
            ' Filter 1 writes the Open XML format and filter 2 writes the older binary Excel
            ' format.
            If FTemp = 1 Then
                grdSpread.ActiveWorkbook.SaveAs(TempFileName, SpreadsheetGear.FileFormat.OpenXMLWorkbook)
            ElseIf FTemp = 2 Then
                grdSpread.ActiveWorkbook.SaveAs(TempFileName, SpreadsheetGear.FileFormat.Excel8)
            End If
            grdSpread.ReleaseLock()
            FileName = TempFileName
            FileType = FileTypeTemp
            ExcelFileName = FileName 'Save spreadsheet name to create TextFileName in saveas
        End If
        ' Runs after either the in-place save or the dialog save. It refreshes the caption, marks
        ' the file as loaded and unchanged, and clears MySaveAs so a save-as request applies to
        ' one save only.
        LoadSpreadCaption()
        FileInProgram = True
        WorkbookChanged = False
        MySaveAs = False
        If Me.Visible Then CheckDefaultDrive()
        Exit Sub
cdlgSprdSaveErr:
        ' A cancel is ignored. Other errors release the grid lock and show the error number and
        ' text.
        If Err.Number = 32755 Then  'cancel was pressed
        Else
            grdSpread.ReleaseLock()
            MsgBox("Error Number " & Str(Err.Number) & Err.Description)
        End If
    End Sub
    Private Sub MySave1()
        Dim FileTypeTemp As Short
        Dim TempFileName As String
        On Error GoTo cdlgSprdSaveErr
        ' Announces on entry that this routine was reached.
        MsgBox("accidently reached MsSave1")
        If FileInProgram And Not MySaveAs Then
        Else
StartSave:
            ' A type of 5 triggers a format warning. Style &H21 is OK/Cancel with a question icon,
            ' and Cancel (2) jumps back to StartSave, which shows the warning again.
            If FileTypeTemp = 5 Then
                Dim TempMsg As String
                Dim DefaultButton, Response As Short
                TempMsg = "Files saved in vts format may not be readable by other programs.  "
                TempMsg = TempMsg & "We recommend xls format (which can be read by Microsoft Excel), or one of text formats."
                TempMsg = TempMsg & vbCrLf & "Hit Cancel to return to dialog box, OK to continue saving file in vts format." & vbCrLf & vbCrLf
                DefaultButton = &H21S
                Response = MsgBox(TempMsg, DefaultButton, "File Format Warning")
                If Response = 2 Then GoTo StartSave
            End If

            FileName = TempFileName
            FileType = FileTypeTemp
        End If
        LoadSpreadCaption()
        FileInProgram = True
        WorkbookChanged = False
        MySaveAs = False
        CheckDefaultDrive()
        Exit Sub

cdlgSprdSaveErr:
        If Err.Number = 32755 Then  'cancel was pressed
        Else
            MsgBox("Error Number " & Str(Err.Number) & Err.Description)
        End If

    End Sub
    Private Sub MySaveText()
        Dim TempType As Short
        Dim TempFileName As String
        On Error GoTo cdlgGenericErr
        ' Both common dialogs are switched to a text filter with a .txt default and preloaded with
        ' TextFileName. Only the save dialog is shown.
        CMDlgSprdOpen.DefaultExt = "txt"
        CMDlgSprdSave.DefaultExt = "txt"
        CMDlgSprdOpen.FileName = TextFileName
        CMDlgSprdSave.FileName = TextFileName
        CMDlgSprdOpen.Filter = "Text format (*.txt)|*.txt|All Files (*.*)|*.*"
        CMDlgSprdSave.Filter = "Text format (*.txt)|*.txt|All Files (*.*)|*.*"
        CMDlgSprdOpen.FilterIndex = 1
        CMDlgSprdSave.FilterIndex = 1
        ' A cancel leaves FileName and TextFileName unchanged.
        If CMDlgSprdSave.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        TempFileName = CMDlgSprdSave.FileName


        TempFileName = CMDlgSprdSave.FileName
        ' The chosen path is stored as both the current FileName and TextFileName.
        FileName = TempFileName
        FileType = TempType
        TextFileName = TempFileName
        CheckDefaultDrive()
        Exit Sub

cdlgGenericErr:
        If Err.Number = 32755 Then  'cancel was pressed
        Else
            MsgBox("Error Number " & Str(Err.Number) & Err.Description)
        End If
    End Sub

    Private Sub frmSpread_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' ReturnToSpreadFromModal is a one-shot flag: when it is set, this activation skips the
        ' refresh and clears the flag for the next one.
        If ReturnToSpreadFromModal Then
            ReturnToSpreadFromModal = False
            Exit Sub
        End If
        LoadSpreadCaption()
        If ADV Then
            mnuWindowPGPlot.Visible = True
        Else
            mnuWindowPGPlot.Visible = True
        End If
        ' Get Data and the plot window are enabled only when data is loaded. The Fit window
        ' follows EnableFit and the Data Fit item follows FitDone.
        If DataInProgram Then
            mnuDataGetData.Enabled = True
            mnuWindowPGPlot.Enabled = True
        Else
            mnuDataGetData.Enabled = False
            mnuWindowPGPlot.Enabled = False
        End If
        If EnableFit() Then
            mnuWindowFit.Enabled = True
        Else
            mnuWindowFit.Enabled = False
        End If
        If FitDone Then
            mnuDataFit.Enabled = True
        Else
            mnuDataFit.Enabled = False
        End If


    End Sub
End Class
