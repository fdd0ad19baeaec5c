Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmSpread
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up a newly loaded window: picks the icon from LSLIN.Program, resets the workbook and
    ''' save state, attaches tooltips to the toolbar images and clears ReturnToSpreadFromModal.
    ''' Nothing here touches the grid's contents.
    ''' </summary>
    Private Sub frmSpread_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim index As Short

        For index = 5 To 1 Step -1
        Next index

        ' For any other Program value the form keeps its designer icon. VBFitPath is joined
        ' without a separator, so it must end with one.
        If (LSLIN.Program = "LIN") Then
            Me.Icon = New System.Drawing.Icon(LSLIN.VBFitPath + "linfit.ico")
        ElseIf (LSLIN.Program = "NON") Then
            Me.Icon = New System.Drawing.Icon(LSLIN.VBFitPath + "nonlin.ico")
        End If

        ' A new window starts as an unchanged workbook named "Untitled" that has not been saved.
        FileName = "Untitled"


        ' These three flags and FileName are reset on every load, so each new window starts from
        ' the same state and inherits nothing from a window that was closed earlier.
        FileInProgram = False
        WorkbookChanged = False

        MySaveAs = False


        ' Each toolbar image gets its tooltip once at load time. Every text starts with a space,
        ' as written, so the tip is shown slightly indented from its border.
        ToolTip1.SetToolTip(imgCenter, " Align center")
        ToolTip1.SetToolTip(imgCenterAcross, " Center across selected columns")
        ToolTip1.SetToolTip(imgCopy, " Copy")
        ToolTip1.SetToolTip(imgCut, " Cut")
        ToolTip1.SetToolTip(imgLeft, " Align left")
        ToolTip1.SetToolTip(imgNew, " New file")
        ToolTip1.SetToolTip(imgPaste, " Paste")
        ToolTip1.SetToolTip(imgPrint, " Print")
        ToolTip1.SetToolTip(imgRight, " Align Right")
        ToolTip1.SetToolTip(imgSave, " Save file")
        ToolTip1.SetToolTip(imgOpen, " Open file")

        ' Cleared on each load, so a new window starts with this flag False whatever value an
        ' earlier window left in it.
        ReturnToSpreadFromModal = False

    End Sub

    ''' <summary>
    ''' Runs after the close has gone through. A close that FormClosing cancelled never gets here,
    ''' so Help is released and the home screen returns only when this window really goes away.
    ''' </summary>
    Private Sub frmSpread_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim response As Integer


        ' HELP_QUIT tells Windows Help that this window no longer needs it. The call is keyed to
        ' the form's window handle.
        response = WinHelp(Me.Handle.ToInt32, "dummy", LSLIN.HELP_QUIT, 0)

        ' Closing this form brings the home screen back.
        frmHome.Show()

    End Sub

    ''' <summary>
    ''' Runs before the close. MyExit gets a chance to ask the user, and either that answer or
    ''' LSLIN.CancelQuit can veto the close. A close is allowed only when neither applies.
    ''' </summary>
    Private Sub frmSpread_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is a local copy. Only the write-back at the end stops the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim response As Short
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' After MyExit, response holds the user's answer, and vbCancel keeps the form open.
        Call MyExit(response)
        ' Any answer other than vbCancel lets the close go ahead as far as MyExit is concerned, so
        ' a Yes or No from MyExit both count as consent here.
        If (response = vbCancel) Then
            Cancel = True
        End If
        ' A set LSLIN.CancelQuit also keeps the form open, whatever MyExit returned.
        If (LSLIN.CancelQuit = True) Then
            Cancel = True
        End If

        ' Writing back to eventArgs is the step that actually vetoes the close. Without it, both
        ' checks above would have no effect.
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Centers the text in the whole current selection. The handler rebuilds the selected block
    ''' from its start cell and its row and column counts, then sets the alignment on that block in
    ''' the active worksheet.
    ''' </summary>
    Private Sub imgCenter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgCenter.Click

        Dim StartCol, NumberColumns, StartRow As Integer
        Dim EndRow, EndCol, NumberRows As Integer

        Dim cell As SpreadsheetGear.IRange

        ' Each GetLock must be matched by a ReleaseLock, and the workbook is read and changed only
        ' while the lock is held.
        grdSpread.GetLock()

        ' RangeSelection is read while the lock is held, so the start cell and counts describe one
        ' consistent selection.
        With grdSpread.RangeSelection
            StartCol = .Column

            NumberColumns = .ColumnCount
            StartRow = .Row
            NumberRows = .RowCount

            ' The selection end is inclusive: a selection starting at row 4 with 3 rows ends at
            ' row 6.
            EndRow = StartRow + NumberRows - 1
            ' Same inclusive rule for columns: starting at column 2 with 3 columns, EndCol is 2 +
            ' 3 - 1 = 4.
            EndCol = StartCol + NumberColumns - 1
        End With


        With grdSpread.ActiveWorksheet.Cells
            ' Cells with four arguments takes two corners. With the inclusive ends computed above,
            ' the block covers exactly the selected cells, and one setting aligns the whole block.
            .Cells(StartRow, StartCol, EndRow, EndCol).HorizontalAlignment = SpreadsheetGear.HAlign.Center

        End With


        ' Releasing here balances the GetLock at the start of the handler. This handler has no
        ' other exit.
        grdSpread.ReleaseLock()

    End Sub


    Private Sub imgCenter_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCenter.MouseDown

    End Sub


    Private Sub imgCenter_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCenter.MouseMove
        ' MouseButtons.Left is &H100000, so integer division maps Left, Right and Middle to 1, 2
        ' and 4, the VB6 button codes. Shift maps Shift, Control and Alt (&H10000, &H20000,
        ' &H40000) to 1, 2 and 4 the same way. X and Y are converted to twips.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub


    ''' <summary>
    ''' Releasing the button restores the flat border on imgCenter.
    ''' </summary>
    Private Sub imgCenter_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCenter.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgCenter.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' The sunken border on press and the flat border on release give imgCenterAcross a
    ''' pushed-button look. These handlers change only the border.
    ''' </summary>
    Private Sub imgCenterAcross_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCenterAcross.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgCenterAcross.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

    End Sub

    Private Sub imgCenterAcross_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCenterAcross.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub


    Private Sub imgCenterAcross_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCenterAcross.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgCenterAcross.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' Copy runs as soon as the button is pressed rather than on Click. The sunken border is set
    ''' first, so it shows while the copy runs.
    ''' </summary>
    Private Sub imgCopy_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCopy.MouseDown

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        imgCopy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        ' Errors raised from this point on jump to ErrHandler, which still balances the lock,
        ' reports the error and restores the border.
        On Error GoTo ErrHandler


        ' On success the border stays pressed until the MouseUp handler clears it. The error path
        ' clears it below.
        grdSpread.GetLock()

        ' Copy is called on the grid view and works on what the grid has selected, not on a range
        ' built by this handler.
        grdSpread.Copy()

        grdSpread.ReleaseLock()
        Exit Sub

' The lock is released before MsgBox, so the grid is not held while the modal message waits for
' the user.
ErrHandler:
        grdSpread.ReleaseLock()
        ' Str pads a nonnegative number with a leading space, so error 13 reads "Error Number  13"
        ' with two spaces, and the description follows on the next line.
        MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)

        imgCopy.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub

    Private Sub imgCopy_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCopy.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub


    ''' <summary>
    ''' Release clears the border that MouseDown left sunken after a successful copy.
    ''' </summary>
    Private Sub imgCopy_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCopy.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgCopy.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' Cut runs on press with the same pattern as copy: sunken border, lock, the grid's Cut,
    ''' release, and an error path that releases the lock, reports, and flattens the border.
    ''' </summary>
    Private Sub imgCut_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCut.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        imgCut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        On Error GoTo ErrHandler


        ' On success the border stays pressed until MouseUp. The error path clears it below.
        grdSpread.GetLock()

        ' Cut is called on the grid view, like Copy, and acts on the grid's own selection.
        grdSpread.Cut()

        grdSpread.ReleaseLock()
        Exit Sub

' On failure the lock is released first, then the message is shown, then the border is restored,
' in the same order as the copy handler.
ErrHandler:
        grdSpread.ReleaseLock()
        MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)

        imgCut.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    Private Sub imgCut_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCut.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub


    ''' <summary>
    ''' Clears the sunken border after a successful cut.
    ''' </summary>
    Private Sub imgCut_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCut.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgCut.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' Pressing imgLeft sinks its border and releasing it flattens it again. These two handlers
    ''' change only the look.
    ''' </summary>
    Private Sub imgLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgLeft.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

    End Sub


    Private Sub imgLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgLeft.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
    End Sub


    Private Sub imgLeft_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgLeft.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgLeft.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' New runs on press, inside MouseDown. Because this handler flattens the border itself once
    ''' MyNew returns, the later MouseUp finds it already flat.
    ''' </summary>
    Private Sub imgNew_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgNew.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgNew.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        ' The pressed border shows only while MyNew runs.
        MyNew()

        imgNew.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub

    Private Sub imgNew_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles imgNew.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub

    Private Sub imgNew_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgNew.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        ' A second reset. It has no effect when MouseDown has already returned the border to None.
        imgNew.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' Open follows the same pattern as New: the border is sunken, MyOpen runs on press, and the
    ''' border is flattened when MyOpen returns.
    ''' </summary>
    Private Sub imgOpen_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgOpen.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgOpen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        ' The pressed border shows only while MyOpen runs.
        MyOpen()

        imgOpen.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub


    Private Sub imgOpen_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles imgOpen.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub

    Private Sub imgOpen_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgOpen.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub


    ''' <summary>
    ''' Paste runs on press with the same lock and error pattern as copy and cut.
    ''' </summary>
    Private Sub imgPaste_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPaste.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgPaste.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        On Error GoTo ErrHandler


        ' On success the border stays pressed until MouseUp. The error path clears it below.
        grdSpread.GetLock()

        ' Paste is called on the grid view, so the grid decides where the clipboard contents go.
        grdSpread.Paste()

        grdSpread.ReleaseLock()
        Exit Sub

' The failure path releases the lock before the message box and then flattens the border.
ErrHandler:
        grdSpread.ReleaseLock()
        MsgBox("Error Number " & Str(Err.Number) & vbCrLf & Err.Description)

        imgPaste.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    Private Sub imgPaste_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPaste.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub


    ''' <summary>
    ''' Clears the sunken border after a successful paste.
    ''' </summary>
    Private Sub imgPaste_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPaste.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgPaste.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' On Error comes before the border change, so any error from Print jumps straight to the
    ''' border reset and no message is shown.
    ''' </summary>
    Private Sub imgPrint_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPrint.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        On Error GoTo ErrHandler

        imgPrint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        ' The print call is made with no lock taken, unlike copy, cut and paste.
        grdSpread.Print(True)
' Execution also reaches this label after a normal print, so the border is reset on both paths.
ErrHandler:
        imgPrint.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    Private Sub imgPrint_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPrint.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

    End Sub


    ''' <summary>
    ''' A second reset after release. It has no effect when MouseDown has already flattened the
    ''' border.
    ''' </summary>
    Private Sub imgPrint_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPrint.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        imgPrint.BorderStyle = System.Windows.Forms.BorderStyle.None

    End Sub


    ''' <summary>
    ''' Right-aligns the current selection. It uses the same steps as the center handler: lock,
    ''' compute inclusive ends from start and counts, set the alignment on the block, release.
    ''' </summary>
    Private Sub imgRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgRight.Click

        Dim StartCol, NumberColumns, StartRow As Integer
        Dim EndRow, EndCol, NumberRows As Integer

        Dim cell As SpreadsheetGear.IRange

        ' The selection read and the alignment change both happen inside this one lock.
        grdSpread.GetLock()

        With grdSpread.RangeSelection
            StartCol = .Column
            NumberColumns = .ColumnCount
            StartRow = .Row
            NumberRows = .RowCount

            EndRow = StartRow + NumberRows - 1
            ' Inclusive end: starting at column 3 with 1 column, EndCol is 3 + 1 - 1 = 3, a single
            ' column.
            EndCol = StartCol + NumberColumns - 1
        End With


        With grdSpread.ActiveWorksheet.Cells
            ' HAlign.Right is the only difference from the centering handler.
            .Cells(StartRow, StartCol, EndRow, EndCol).HorizontalAlignment = SpreadsheetGear.HAlign.Right

        End With

        grdSpread.ReleaseLock()

    End Sub


    ''' <summary>
    ''' Gives imgRight its pressed look. The alignment itself comes from the Click handler, which
    ''' fires after the button is released.
    ''' </summary>
    Private Sub imgRight_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRight.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        imgRight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

    End Sub


    Private Sub imgRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRight.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
    End Sub


    Private Sub imgRight_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgRight.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        imgRight.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub

    ''' <summary>
    ''' Save is bound to Click rather than MouseDown, so MySave runs only after a full press and
    ''' release over the image.
    ''' </summary>
    Private Sub imgSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgSave.Click
        ' The pressed border shows only while MySave runs.
        imgSave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        MySave()

        imgSave.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub


    Private Sub imgSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgSave.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
    End Sub

    ''' <summary>
    ''' Writes the results of a fit to a worksheet. It first reads the fit values through STOREDAT
    ''' with iget, then appends a worksheet at the end of the workbook, then writes one row per
    ''' coefficient, and finally, when MODE is nonzero, writes a reduced chi-squared row. It is
    ''' Public, so it can be called from outside this form as well as from the menu.
    ''' </summary>
    Public Sub mnuDataFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataFit.Click

        Dim i As Short
        Dim iModal As Integer

        Dim Row As Integer
        Dim Col As Integer
        Dim response As Short
        Dim ParamErr() As Single
        Dim chisq As Single
        Dim mode_Renamed, imode_Renamed, NumPoints As Integer
        Dim Paramo() As Single
        ' ReDim (10) gives indices 0 to 10, and the output loop reads indices 1 to NumParO, so
        ' NumParO must not exceed 10.
        ReDim Paramo(10)
        ' ParamErr gets the same bound as Paramo, so index i refers to the same coefficient in
        ' both arrays.
        ReDim ParamErr(10)
        Dim ModeErr As Short
        Dim NumPoinO, NumParO As Short
        ' ReOrderO has a fixed 11 slots, indices 0 to 10, and is passed to store_FitFunc but is
        ' not read anywhere in this method.
        Dim ReOrderO(10) As Short
        Dim Mrqcof As Short
        Dim FuncNamO As String
        Dim startX, startY As Single
        Dim size1, size2 As Single
        Dim Book As SpreadsheetGear.IWorkbook
        Dim Sheets As SpreadsheetGear.IWorksheets
        Dim SheetsCount As Integer
        Dim c As SpreadsheetGear.IRange

        'store data from the modified worksheet before making change
        STOREDAT.store_FitParam(Paramo, ParamErr, iget)
        ' Paramo, ParamErr, NumParO and chisq get no other value in this method, so what is
        ' written below is whatever these STOREDAT calls leave in them.
        STOREDAT.store_FitFunc(Mrqcof, NumParO, NumPoinO, ReOrderO, iget)
        STOREDAT.store_chisq(chisq, iget)
        ' MODE, imode and Yerr are form fields. The MODE value held after this call decides below
        ' whether chi-squared is written.
        STOREDAT.store_mode(MODE, imode, Yerr, iget, False)

        'add new sheet
        grdSpread.GetLock()
        ' The workbook and its sheet collection are read under the lock, so the count used for the
        ' insert position matches the collection at that moment.
        Book = grdSpread.ActiveWorkbook
        Sheets = Book.Worksheets
        SheetsCount = Sheets.Count
        ' SpreadsheetGear worksheet indices are zero-based, so Count - 1 is the last sheet and the
        ' new sheet goes at the end. With 3 sheets, index 2 is used.
        Book.Worksheets.AddAfter(Sheets(SheetsCount - 1))
        ' The lock is released after the sheet is added and taken again before the writes. Each
        ' GetLock in this method has its own matching ReleaseLock.
        grdSpread.ReleaseLock()

        ' put the coefficient and error estimates on the new sheet.
        Row = 2
        Col = 1
        grdSpread.GetLock()

        ' Writes go to ActiveWorksheet, so the results land on whichever sheet is active at this
        ' point.
        With grdSpread.ActiveWorksheet.Cells
            ' When NumParO is zero no coefficient rows are written and Row stays at 2.
            For i = 1 To NumParO
                ' Chr(64 + i) labels the coefficients with capital letters: i = 1 gives "A = " and
                ' i = 3 gives "C = ". Beyond 26 the codes run past the letters A to Z.
                .Item(Row, Col).Value = VB.Chr(64 + i) & " = "

                ' The loop reads the arrays from index 1, so slot 0 of Paramo and ParamErr is
                ' never written to the sheet.
                .Item(Row, Col + 1).Value = Paramo(i)

                .Item(Row, Col + 2).Value = "+-"
                ' The "+-" cell is centered so the sign sits between the value column and the
                ' error column.
                .Item(Row, Col + 2).HorizontalAlignment = SpreadsheetGear.HAlign.Center

                .Item(Row, Col + 3).Value = ParamErr(i)
                ' Row moves down one line per coefficient. With NumParO = 3, rows 2, 3 and 4 are
                ' filled and Row ends at 5.
                Row = Row + 1
            Next i


            ' Chi-squared is written only when MODE is nonzero. Row + 1 leaves one blank row: with
            ' 3 coefficients in rows 2 to 4, Row ends at 5 and chi-squared goes to row 6. The
            ' value sits in Col + 3, the same column as the errors.
            If MODE <> 0 Then
                ' The label goes in Col, and columns Col + 1 and Col + 2 stay empty on this row.
                .Item(Row + 1, Col).Value = "Reduced Chi-squared = "
                .Item(Row + 1, Col + 3).Value = chisq
            End If
        End With

        ' Balances the second GetLock. The new sheet and every row written here are all in place
        ' before the lock is released.
        grdSpread.ReleaseLock()

    End Sub

End Class
