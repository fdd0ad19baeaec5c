' Stand-in for SpreadsheetGear.Windows.Forms.WorkbookView: a grid control that draws the active
' worksheet's cells and lets the user select (mouse, keys), double-click, edit cells in place,
' switch sheets by their tabs, and cut/copy/paste through the clipboard as tab-separated text.
Imports System.ComponentModel
Imports System.Globalization

Namespace SpreadsheetGear.Windows.Forms

    ''' <summary>
    ''' Draws the active worksheet as a grid with column and row headers, shaded selected areas, an
    ''' active-cell frame and sheet tabs. Mouse, wheel and key input change the worksheet's
    ''' selection, active cell and scroll position, which are kept in its window info. BeginEdit
    ''' raises CellBeginEdit, which can cancel it. EndEdit writes the editor text as the active
    ''' cell's formula and recalculates the book; clearing, cutting and pasting also end with a
    ''' recalculation and a redraw. Copy keeps the copied text and cloned cells in shared fields, so
    ''' a later paste of the same text brings back their formulas and formats.
    ''' </summary>
    Public Class CellBeginEditEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class WorkbookView
        Inherits Control

        Private mSet As IWorkbookSet
        Private mBook As IWorkbook
        Private mLock As Integer
        Private mLastCol As Integer = IWorksheet.MaxCols - 1
        Private mDisplayRef As String = ""
        Private ReadOnly vs As New VScrollBar, hs As New HScrollBar, editor As New TextBox
        Private dragging As Boolean
        Private Const HeadH As Integer = 20, HeadW As Integer = 32, TabH As Integer = 20
        ' Text last put on the clipboard, and the cells it came from (their formulas and formats).
        Private Shared clipText As String, clipCells As Dictionary(Of Point, Cell)

        Public Event CellBeginEdit As EventHandler(Of CellBeginEditEventArgs)
        ''' <summary>Raised after the grid is redrawn (the formula bar follows it).</summary>
        Friend Event Redrawn As EventHandler
        ''' <summary>
        ''' AllowChartExplorer and AllowShapeExplorer are only stored here; nothing in this stub
        ''' reads them, so setting them changes nothing.
        ''' </summary>
        Public Property AllowChartExplorer As Boolean = True
        Public Property AllowEditCommands As Boolean = True
        Public Property AllowShapeExplorer As Boolean = True
        Public Property AllowWorkbookDesigner As Boolean = True
        Public Property AllowWorkbookExplorer As Boolean = True
        ''' <summary>The saved workbook set of the designer; the stand-in starts every view with a new one-sheet book.</summary>
        Public Property WorkbookSetState As String

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = Color.White
            mSet = Factory.GetWorkbookSet()
            mBook = mSet.Workbooks.Add()
            vs.Dock = DockStyle.Right
            hs.Height = 17
            AddHandler vs.ValueChanged, Sub()
                                            SheetInfo.ScrollRow = vs.Value
                                            Invalidate()
                                        End Sub
            AddHandler hs.ValueChanged, Sub()
                                            SheetInfo.ScrollColumn = hs.Value
                                            Invalidate()
                                        End Sub
            editor.Visible = False
            editor.BorderStyle = BorderStyle.FixedSingle
            AddHandler editor.KeyDown, AddressOf EditorKey
            AddHandler editor.Leave, Sub() EndEdit(True)
            Controls.AddRange(New Control() {vs, hs, editor})
            Dim menu As New ContextMenuStrip
            menu.Items.Add("Cut", Nothing, Sub() If AllowEditCommands Then Cut())
            menu.Items.Add("Copy", Nothing, Sub() Copy())
            menu.Items.Add("Paste", Nothing, Sub() If AllowEditCommands Then Paste())
            menu.Items.Add("Clear Contents", Nothing, Sub() If AllowEditCommands Then ClearSelection())
            menu.Items.Add("Workbook Designer...", Nothing, Sub() If AllowWorkbookDesigner Then Call New WorkbookDesigner(mSet).Show(Me))
            menu.Items.Add("Workbook Explorer...", Nothing, Sub() If AllowWorkbookExplorer Then Call New WorkbookExplorer(mSet).Show(Me))
            ContextMenuStrip = menu
        End Sub

        Public Sub GetLock()
            ' This only counts locks and never blocks. In SpreadsheetGear, GetLock acquires the
            ' workbook set's lock for thread-safe access.
            mLock += 1
        End Sub
        ''' <summary>Ends a GetLock; the grid is redrawn once the last lock is released.</summary>
        Public Sub ReleaseLock()
            If mLock > 0 Then mLock -= 1
            If mLock = 0 Then Invalidate()
        End Sub

        Public ReadOnly Property ActiveWorkbookSet As IWorkbookSet
            Get
                Return mSet
            End Get
        End Property
        Public Property ActiveWorkbook As IWorkbook
            Get
                Return mBook
            End Get
            Set(ByVal value As IWorkbook)
                mBook = value
                mSet = value.WorkbookSet
                mSet.ActiveWorkbook = value
                Invalidate()
            End Set
        End Property
        Public Property ActiveWorksheet As IWorksheet
            Get
                Return mBook.ActiveWorksheet
            End Get
            Set(ByVal value As IWorksheet)
                value.Select()
                Invalidate()
            End Set
        End Property
        Public ReadOnly Property ActiveWorkbookWindowInfo As IWorkbookWindowInfo
            Get
                Return mBook.WindowInfo
            End Get
        End Property
        Public ReadOnly Property ActiveWorksheetWindowInfo As IWorksheetWindowInfo
            Get
                Return ActiveWorksheet.WindowInfo
            End Get
        End Property
        Private ReadOnly Property SheetInfo As IWorksheetWindowInfo
            Get
                Return ActiveWorksheet.WindowInfo
            End Get
        End Property
        Public ReadOnly Property ActiveCell As IRange
            Get
                Return ActiveWorksheet.Cells(ActiveWorksheet.ActiveRow, ActiveWorksheet.ActiveCol)
            End Get
        End Property
        Public ReadOnly Property RangeSelection As IRange
            Get
                Return New IRange(ActiveWorksheet, ActiveWorksheet.Selection.ToArray())
            End Get
        End Property
        ''' <summary>Limits the columns shown, e.g. "A:C".</summary>
        Public Property DisplayReference As String
            Get
                Return mDisplayRef
            End Get
            Set(ByVal value As String)
                mDisplayRef = value
                ' Only the last column of the reference is used. The first column and the rows
                ' stay unrestricted, whereas SpreadsheetGear shows only the referenced range.
                Dim r As IRange = ActiveWorksheet.Cells(value)
                mLastCol = r.Column + r.ColumnCount - 1
                Invalidate()
            End Set
        End Property

        ' ---- layout: column and row positions in pixels ----
        Private Function ColPx(ByVal c As Integer) As Integer
            Return CInt(ActiveWorksheet.ColumnWidth(c) * 7.5 + 7)
        End Function
        Private Function RowPx(ByVal r As Integer) As Integer
            Return CInt(ActiveWorksheet.RowHeight(r) * 4 / 3)
        End Function
        Private ReadOnly Property GridBottom As Integer
            Get
                Return ClientSize.Height - If(ActiveWorkbookWindowInfo.DisplayWorkbookTabs Or ActiveWorkbookWindowInfo.DisplayHorizontalScrollBar, TabH, 0)
            End Get
        End Property
        ''' <summary>Cell under a point: row or column -1 on the headers, Nothing outside the grid.</summary>
        Private Function HitCell(ByVal pt As Point) As Point?
            If pt.Y >= GridBottom Or pt.X >= vs.Left Then Return Nothing
            Dim c As Integer = -1, r As Integer = -1, x As Integer = HeadW, y As Integer = HeadH
            If pt.X >= HeadW Then
                c = SheetInfo.ScrollColumn
                Do While x + ColPx(c) <= pt.X And c < mLastCol
                    x += ColPx(c)
                    c += 1
                Loop
            End If
            If pt.Y >= HeadH Then
                r = SheetInfo.ScrollRow
                Do While y + RowPx(r) <= pt.Y
                    y += RowPx(r)
                    r += 1
                Loop
            End If
            Return New Point(c, r)
        End Function
        Private Function CellRect(ByVal r As Integer, ByVal c As Integer) As Rectangle
            Dim x As Integer = HeadW, y As Integer = HeadH
            For i As Integer = SheetInfo.ScrollColumn To c - 1
                x += ColPx(i)
            Next
            For i As Integer = SheetInfo.ScrollRow To r - 1
                y += RowPx(i)
            Next
            Return New Rectangle(x, y, ColPx(c), RowPx(r))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If mBook Is Nothing OrElse mBook.ActiveWorksheet Is Nothing Then Return
            Dim g As Graphics = e.Graphics, ws As IWorksheet = ActiveWorksheet, wi As IWorksheetWindowInfo = SheetInfo
            Dim ext As Point = ws.UsedExtent()
            vs.Maximum = Math.Max(ext.Y, ws.ActiveRow) + 50
            hs.Visible = ActiveWorkbookWindowInfo.DisplayHorizontalScrollBar
            hs.Maximum = Math.Min(Math.Max(ext.X, ws.ActiveCol) + 20, mLastCol)
            hs.SetBounds(ClientSize.Width \ 2, ClientSize.Height - hs.Height, ClientSize.Width \ 2 - vs.Width, hs.Height)
            vs.Value = Math.Min(wi.ScrollRow, vs.Maximum)
            hs.Value = Math.Min(wi.ScrollColumn, hs.Maximum)
            Dim sel As List(Of Rectangle) = ws.Selection, bottom As Integer = GridBottom, right As Integer = vs.Left
            Dim hdr As Brush = SystemBrushes.Control, pen As Pen = Pens.LightGray
            Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.None, .FormatFlags = StringFormatFlags.NoWrap}
            g.FillRectangle(hdr, 0, 0, right, HeadH)
            g.FillRectangle(hdr, 0, 0, HeadW, bottom)
            Dim x As Integer = HeadW, c As Integer = wi.ScrollColumn
            Do While x < right And c <= mLastCol
                Dim w As Integer = ColPx(c), y As Integer = HeadH, r As Integer = wi.ScrollRow
                Dim hr As New Rectangle(x, 0, w, HeadH)
                g.DrawRectangle(Pens.Gray, hr)
                sf.Alignment = StringAlignment.Center
                g.DrawString(IRange.ColumnName(c), Font, Brushes.Black, hr, sf)
                Do While y < bottom
                    Dim h As Integer = RowPx(r), rc As New Rectangle(x, y, w, h)
                    If c = wi.ScrollColumn Then
                        g.DrawRectangle(Pens.Gray, 0, y, HeadW, h)
                        sf.Alignment = StringAlignment.Center
                        g.DrawString((r + 1).ToString(), Font, Brushes.Black, New Rectangle(0, y, HeadW, h), sf)
                    End If
                    If sel.Exists(Function(a) a.Contains(c, r)) And Not (r = ws.ActiveRow And c = ws.ActiveCol) Then g.FillRectangle(Brushes.LightSteelBlue, rc)
                    g.DrawRectangle(pen, rc)
                    Dim cl As Cell = ws.GetCell(r, c)
                    If cl IsNot Nothing AndAlso cl.Value IsNot Nothing Then
                        Dim t As String = cl.Text(), al As HAlign = cl.Align
                        If al = HAlign.General Then al = If(TypeOf cl.Value Is Double Or TypeOf cl.Value Is Boolean, HAlign.Right, HAlign.Left)
                        sf.Alignment = If(al = HAlign.Right, StringAlignment.Far, If(al = HAlign.Center Or al = HAlign.CenterAcrossSelection, StringAlignment.Center, StringAlignment.Near))
                        Using f As New Font(cl.FontName, CSng(cl.FontSize), CType(If(cl.Bold, 1, 0) Or If(cl.Italic, 2, 0) Or If(cl.Underline, 4, 0), FontStyle))
                            g.DrawString(t, f, Brushes.Black, Rectangle.Inflate(rc, -2, 0), sf)
                        End Using
                    End If
                    If r = ws.ActiveRow And c = ws.ActiveCol Then g.DrawRectangle(New Pen(Color.Black, 2), rc)
                    y += h
                    r += 1
                Loop
                x += w
                c += 1
            Loop
            If ActiveWorkbookWindowInfo.DisplayWorkbookTabs Then
                Dim tx As Integer = 2
                For Each s As IWorksheet In mBook.Worksheets
                    Dim tw As Integer = TextRenderer.MeasureText(s.Name, Font).Width + 10
                    g.FillRectangle(If(s Is ws, Brushes.White, hdr), tx, bottom, tw, TabH - 1)
                    g.DrawRectangle(Pens.Gray, tx, bottom, tw, TabH - 1)
                    g.DrawString(s.Name, Font, Brushes.Black, tx + 5, bottom + 3)
                    tx += tw
                Next
            End If
            RaiseEvent Redrawn(Me, EventArgs.Empty)
        End Sub

        ' ---- mouse ----
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            EndEdit(True)
            If e.Y >= GridBottom And ActiveWorkbookWindowInfo.DisplayWorkbookTabs Then
                Dim tx As Integer = 2
                For Each s As IWorksheet In mBook.Worksheets
                    tx += TextRenderer.MeasureText(s.Name, Font).Width + 10
                    If e.X < tx Then
                        s.Select()
                        Exit For
                    End If
                Next
                Invalidate()
                Return
            End If
            Dim hit As Point? = HitCell(e.Location)
            If hit Is Nothing Then Return
            Dim p As Point = hit.Value, ws As IWorksheet = ActiveWorksheet
            If e.Button = MouseButtons.Right And ws.Selection.Exists(Function(a) a.Contains(p.X, p.Y)) Then Return
            Dim area As Rectangle
            If p.X < 0 And p.Y < 0 Then
                area = New Rectangle(0, 0, mLastCol + 1, IWorksheet.MaxRows)
            ElseIf p.Y < 0 Then
                area = New Rectangle(p.X, 0, 1, IWorksheet.MaxRows)
            ElseIf p.X < 0 Then
                area = New Rectangle(0, p.Y, mLastCol + 1, 1)
            Else
                area = New Rectangle(p.X, p.Y, 1, 1)
            End If
            If (ModifierKeys And Keys.Shift) <> 0 Then
                ExtendTo(p.Y, p.X)
            Else
                If (ModifierKeys And Keys.Control) = 0 Then ws.Selection.Clear()
                ws.Selection.Add(area)
                ws.ActiveRow = area.Y
                ws.ActiveCol = area.X
                dragging = True
            End If
            Invalidate()
        End Sub
        ''' <summary>The last selected area becomes the rectangle from the active cell to (r, c).</summary>
        Private Sub ExtendTo(ByVal r As Integer, ByVal c As Integer)
            Dim ws As IWorksheet = ActiveWorksheet
            r = Math.Max(0, r)
            c = Math.Max(0, Math.Min(c, mLastCol))
            Dim a As Rectangle = Rectangle.FromLTRB(Math.Min(c, ws.ActiveCol), Math.Min(r, ws.ActiveRow), Math.Max(c, ws.ActiveCol) + 1, Math.Max(r, ws.ActiveRow) + 1)
            Dim last As Rectangle = ws.Selection(ws.Selection.Count - 1)
            ' Whole rows or whole columns stay whole.
            If last.X = 0 And last.Width > mLastCol Then a = New Rectangle(0, a.Y, last.Width, a.Height)
            If last.Y = 0 And last.Height = IWorksheet.MaxRows Then a = New Rectangle(a.X, 0, a.Width, IWorksheet.MaxRows)
            ws.Selection(ws.Selection.Count - 1) = a
            Invalidate()
        End Sub
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not dragging Or e.Button <> MouseButtons.Left Then Return
            Dim hit As Point? = HitCell(e.Location)
            If hit IsNot Nothing Then ExtendTo(hit.Value.Y, hit.Value.X)
        End Sub
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            dragging = False
        End Sub
        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            SheetInfo.ScrollRow = Math.Max(0, SheetInfo.ScrollRow - Math.Sign(e.Delta) * 3)
            Invalidate()
        End Sub
        ''' <summary>Raises DoubleClick, then starts editing the active cell.</summary>
        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            dragging = False
            MyBase.OnDoubleClick(e)
            BeginEdit(Nothing)
        End Sub

        ' ---- keys ----
        Protected Overrides Function IsInputKey(ByVal k As Keys) As Boolean
            Return True
        End Function
        ''' <summary>Typed characters go into the cell, not to the menus' mnemonics.</summary>
        Protected Overrides Function IsInputChar(ByVal c As Char) As Boolean
            Return True
        End Function
        ''' <summary>Raises KeyDown; unless handled: arrows, Enter, Tab and paging move the active
        ''' cell (Shift extends), F2 edits, Delete and Ctrl+X/C/V edit when edit commands are allowed.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim ws As IWorksheet = ActiveWorksheet, dr As Integer, dc As Integer
            Select Case e.KeyCode
                Case Keys.Up : dr = -1
                Case Keys.Down, Keys.Enter : dr = 1
                Case Keys.Left : dc = -1
                Case Keys.Right, Keys.Tab : dc = 1
                Case Keys.PageDown : dr = 20
                Case Keys.PageUp : dr = -20
                Case Keys.F2 : BeginEdit(Nothing)
                Case Keys.Delete : If AllowEditCommands Then ClearSelection()
                Case Keys.C : If e.Control Then Copy()
                Case Keys.X : If e.Control And AllowEditCommands Then Cut()
                Case Keys.V : If e.Control And AllowEditCommands Then Paste()
            End Select
            If dr = 0 And dc = 0 Then Return
            e.Handled = True
            Dim r As Integer = Math.Max(0, ws.ActiveRow + dr), c As Integer = Math.Max(0, Math.Min(mLastCol, ws.ActiveCol + dc))
            If e.Shift And e.KeyCode <> Keys.Enter And e.KeyCode <> Keys.Tab Then
                ' Shift moves the far corner of the selection, the active cell stays.
                Dim a As Rectangle = ws.Selection(ws.Selection.Count - 1)
                Dim fr As Integer = If(a.Y = ws.ActiveRow, a.Bottom - 1, a.Y) + dr, fc As Integer = If(a.X = ws.ActiveCol, a.Right - 1, a.X) + dc
                ExtendTo(fr, fc)
            Else
                ws.Cells(r, c).Select()
            End If
            ScrollTo(ws.ActiveRow, ws.ActiveCol)
            Invalidate()
        End Sub
        Private Sub ScrollTo(ByVal r As Integer, ByVal c As Integer)
            Dim wi As IWorksheetWindowInfo = SheetInfo
            If r < wi.ScrollRow Then wi.ScrollRow = r
            Do While CellRect(r, c).Bottom > GridBottom And wi.ScrollRow < r
                wi.ScrollRow += 1
            Loop
            If c < wi.ScrollColumn Then wi.ScrollColumn = c
            Do While CellRect(r, c).Right > vs.Left And wi.ScrollColumn < c
                wi.ScrollColumn += 1
            Loop
        End Sub
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled And Not Char.IsControl(e.KeyChar) Then BeginEdit(e.KeyChar.ToString())
        End Sub

        ' ---- in-place editing ----
        ''' <summary>Raises CellBeginEdit and, unless cancelled, opens the editor on the active cell
        ''' holding 'text' (Nothing: the cell's formula or value).</summary>
        Private Sub BeginEdit(ByVal text As String)
            Dim e As New CellBeginEditEventArgs
            RaiseEvent CellBeginEdit(Me, e)
            If e.Cancel Then Return
            Dim ws As IWorksheet = ActiveWorksheet
            ScrollTo(ws.ActiveRow, ws.ActiveCol)
            editor.Bounds = CellRect(ws.ActiveRow, ws.ActiveCol)
            editor.Text = If(text, ActiveCell.Formula)
            editor.Visible = True
            editor.Focus()
            editor.SelectionStart = editor.Text.Length
        End Sub
        Private Sub EditorKey(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then
                EndEdit(False)
            ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                EndEdit(True)
                OnKeyDown(New KeyEventArgs(e.KeyCode))
            Else
                Return
            End If
            e.SuppressKeyPress = True
            Focus()
        End Sub
        ''' <summary>Closes the editor, storing its text (a number, TRUE/FALSE, a formula or text) when 'keep'.</summary>
        Private Sub EndEdit(ByVal keep As Boolean)
            If Not editor.Visible Then Return
            editor.Visible = False
            If keep Then
                ActiveCell.Formula = editor.Text
                Formulas.Recalc(mBook)
            End If
            Invalidate()
        End Sub
        Private Sub ClearSelection()
            RangeSelection.ClearContents()
            Formulas.Recalc(mBook)
            Invalidate()
        End Sub

        ' ---- clipboard ----
        ''' <summary>Puts the first selected area on the clipboard as tab-separated text.</summary>
        Public Sub Copy()
            Dim a As Rectangle = ActiveWorksheet.Selection(0), ws As IWorksheet = ActiveWorksheet
            If a.Height > 65536 Or a.Width = IWorksheet.MaxCols Then
                Dim ext As Point = ws.UsedExtent()
                a = Rectangle.FromLTRB(a.X, a.Y, Math.Min(a.Right, ext.X + 1), Math.Min(a.Bottom, ext.Y + 1))
            End If
            Dim sb As New Text.StringBuilder
            clipCells = New Dictionary(Of Point, Cell)
            For r As Integer = a.Y To a.Bottom - 1
                For c As Integer = a.X To a.Right - 1
                    Dim cl As Cell = ws.GetCell(r, c)
                    If cl IsNot Nothing Then
                        sb.Append(cl.Text())
                        clipCells(New Point(c - a.X, r - a.Y)) = cl.Clone()
                    End If
                    If c < a.Right - 1 Then sb.Append(vbTab)
                Next
                sb.Append(vbCrLf)
            Next
            clipText = sb.ToString()
            Try
                Clipboard.SetText(If(clipText = "", " ", clipText))
            Catch ex As Exception
            End Try
        End Sub
        Public Sub Cut()
            Copy()
            ClearSelection()
        End Sub
        Public Sub Paste()
            PasteSpecial(PasteType.All, PasteOperation.None, False, False)
        End Sub
        ''' <summary>Pastes the clipboard text at the active cell. Cells this program copied keep their
        ''' formulas and formats unless only values are pasted.</summary>
        Public Sub PasteSpecial(ByVal type As PasteType, ByVal op As PasteOperation, ByVal skipBlanks As Boolean, ByVal transpose As Boolean)
            Dim t As String = clipText
            Try
                If Clipboard.ContainsText() Then t = Clipboard.GetText()
            Catch ex As Exception
            End Try
            If t Is Nothing Then Return
            Dim own As Boolean = t = clipText Or (t = " " And clipText = ""), ws As IWorksheet = ActiveWorksheet
            Dim lines() As String = t.Replace(vbCrLf, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            For i As Integer = 0 To lines.Length - 1
                Dim f() As String = lines(i).Split(ChrW(9))
                For j As Integer = 0 To f.Length - 1
                    Dim src As Cell = Nothing
                    If own Then clipCells.TryGetValue(New Point(j, i), src)
                    If skipBlanks And f(j) = "" And src Is Nothing Then Continue For
                    Dim target As IRange = ws.Cells(ws.ActiveRow + i, ws.ActiveCol + j)
                    If src IsNot Nothing And type = PasteType.All Then
                        ws.Cells_(IWorksheet.Key(ws.ActiveRow + i, ws.ActiveCol + j)) = src.Clone()
                    ElseIf src IsNot Nothing Then
                        target.Value = src.Value
                    Else
                        target.Formula = f(j)
                    End If
                Next
            Next
            ws.Workbook.IsModified = True
            Formulas.Recalc(mBook)
            Invalidate()
        End Sub

        ' ---- printing: the printer is a folder (text pages), the preview a picture of the page ----
        Public Shared ReadOnly PrinterFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "NonlinPrinter")
        ''' <summary>The print area (or the used cells) of the active sheet.</summary>
        Private Function PrintRange() As Rectangle
            Dim ws As IWorksheet = ActiveWorksheet, ext As Point = ws.UsedExtent()
            Return If(ws.PageSetup.PrintArea <> "", ws.Cells(ws.PageSetup.PrintArea).Areas(0), New Rectangle(0, 0, ext.X + 1, ext.Y + 1))
        End Function
        ''' <summary>Writes header, the print range as tab-separated lines, and footer to a file in
        ''' PrinterFolder, after asking when showDialog.</summary>
        Public Sub Print(ByVal showDialog As Boolean)
            ' Instead of sending pages to a printer as SpreadsheetGear's Print does, this writes a
            ' text file. When showDialog is set, an OK/Cancel message box takes the place of the
            ' print dialog.
            If showDialog AndAlso MessageBox.Show("Print " & mBook.Name & " on the text printer (" & PrinterFolder & ")?", "Print", MessageBoxButtons.OKCancel) <> DialogResult.OK Then Return
            Dim ws As IWorksheet = ActiveWorksheet, a As Rectangle = PrintRange(), sb As New Text.StringBuilder(ws.PageSetup.Header & vbCrLf)
            For r As Integer = a.Y To a.Bottom - 1
                Dim f As New List(Of String)
                For c As Integer = a.X To a.Right - 1
                    f.Add(ws.Cells(r, c).Text)
                Next
                sb.AppendLine(String.Join(vbTab, f))
            Next
            sb.AppendLine(ws.PageSetup.Footer)
            IO.Directory.CreateDirectory(PrinterFolder)
            IO.File.WriteAllText(IO.Path.Combine(PrinterFolder, "sheet-" & Date.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".txt"), sb.ToString())
        End Sub
        ''' <summary>Shows the first page of the print range as it would print.</summary>
        Public Sub PrintPreview()
            Dim ws As IWorksheet = ActiveWorksheet, a As Rectangle = PrintRange()
            Dim page As New Bitmap(If(ws.PageSetup.Landscape, 1100, 850), If(ws.PageSetup.Landscape, 850, 1100))
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                g.DrawString(ws.PageSetup.Header, Font, Brushes.Black, 75, 40)
                Dim y As Integer = 75
                For r As Integer = a.Y To a.Bottom - 1
                    If y > page.Height - 75 Then Exit For
                    Dim x As Integer = 75
                    For c As Integer = a.X To a.Right - 1
                        g.DrawString(ws.Cells(r, c).Text, Font, Brushes.Black, New RectangleF(x, y, ColPx(c), RowPx(r)))
                        x += ColPx(c)
                    Next
                    y += RowPx(r)
                Next
                g.DrawString(ws.PageSetup.Footer, Font, Brushes.Black, 75, page.Height - 60)
            End Using
            Using f As New Form With {.Text = "Print Preview - " & mBook.Name, .Size = New Size(700, 800), .StartPosition = FormStartPosition.CenterScreen, .AutoScroll = True}
                f.Controls.Add(New PictureBox With {.Image = page, .SizeMode = PictureBoxSizeMode.AutoSize})
                f.ShowDialog(Me)
            End Using
        End Sub
    End Class

End Namespace
