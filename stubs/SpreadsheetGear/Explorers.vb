' Stand-ins for SpreadsheetGear.Windows.Forms' FormulaBar, RangeExplorer, WorkbookExplorer and
' WorkbookDesigner, in their plainest working form: the formula bar edits the active cell of the
' grid beside it; the explorers are small windows with a property grid on the selection's format
' or on a sheet's page setup; the designer is a grid on the same book with Find, Replace, Go To
' and Sort.
Imports System.ComponentModel

Namespace SpreadsheetGear.Windows.Forms

    ''' <summary>Shows the active cell of the WorkbookView in the same container and edits it.</summary>
    Public Class FormulaBar
        Inherits Control
        Private ReadOnly addr As New Label With {.Dock = DockStyle.Left, .Width = 70, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly box As New TextBox With {.Dock = DockStyle.Fill}
        Private view As WorkbookView
        Public Sub New()
            Controls.Add(box)
            Controls.Add(addr)
            AddHandler box.KeyDown, Sub(s, e)
                                        If e.KeyCode <> Keys.Enter Or view Is Nothing Then Return
                                        view.ActiveCell.Formula = box.Text
                                        Formulas.Recalc(view.ActiveWorkbook)
                                        e.SuppressKeyPress = True
                                        view.Focus()
                                        view.Invalidate()
                                    End Sub
        End Sub
        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent Is Nothing Then Return
            AddHandler Parent.ControlAdded, Sub() Attach()
            Attach()
        End Sub
        ''' <summary>
        ''' The bar binds itself to a WorkbookView among its parent's controls, and stops once it
        ''' holds one. SpreadsheetGear's FormulaBar is bound through its WorkbookView property
        ''' instead.
        ''' </summary>
        Private Sub Attach()
            If view IsNot Nothing Then Return
            For Each c As Control In Parent.Controls
                If TypeOf c Is WorkbookView Then
                    view = DirectCast(c, WorkbookView)
                    AddHandler view.Redrawn, Sub()
                                                 addr.Text = view.ActiveCell.Address.Replace("$", "")
                                                 If Not box.Focused Then box.Text = view.ActiveCell.Formula
                                             End Sub
                End If
            Next
        End Sub
    End Class

    <Flags()> Public Enum RangeExplorerCategoryFlags
        Alignment = 1
        Font = 2
        NumberFormat = 4
    End Enum

    ''' <summary>The format of the selected cells as the property grid edits it.</summary>
    Public Class SelectionFormat
        Private ReadOnly mSet As IWorkbookSet
        Friend Sub New(ByVal s As IWorkbookSet)
            mSet = s
        End Sub
        Private Function Sel() As IRange
            Dim ws As IWorksheet = mSet.ActiveWorkbook.ActiveWorksheet
            Return New IRange(ws, ws.Selection.ToArray())
        End Function
        <Category("Alignment")> Public Property HorizontalAlignment As HAlign
            Get
                Return Sel.HorizontalAlignment
            End Get
            Set(ByVal v As HAlign)
                Sel.HorizontalAlignment = v
            End Set
        End Property
        <Category("Font")> Public Property FontName As String
            Get
                Return Sel.Font.Name
            End Get
            Set(ByVal v As String)
                Sel.Font.Name = v
            End Set
        End Property
        <Category("Font")> Public Property FontSize As Double
            Get
                Return Sel.Font.Size
            End Get
            Set(ByVal v As Double)
                Sel.Font.Size = v
            End Set
        End Property
        <Category("Font")> Public Property Bold As Boolean
            Get
                Return Sel.Font.Bold
            End Get
            Set(ByVal v As Boolean)
                Sel.Font.Bold = v
            End Set
        End Property
        <Category("Font")> Public Property Italic As Boolean
            Get
                Return Sel.Font.Italic
            End Get
            Set(ByVal v As Boolean)
                Sel.Font.Italic = v
            End Set
        End Property
        <Category("Font")> Public Property Underline As Boolean
            Get
                Return Sel.Font.Underline
            End Get
            Set(ByVal v As Boolean)
                Sel.Font.Underline = v
            End Set
        End Property
        <Category("Number"), Description("For example General, 0.00, 0.00E+00, 0%")> Public Property NumberFormat As String
            Get
                Return Sel.NumberFormat
            End Get
            Set(ByVal v As String)
                Sel.NumberFormat = v
            End Set
        End Property
    End Class

    ''' <summary>A tool window on an object; the owner grid is redrawn on each change and on close.</summary>
    Public Class ExplorerForm
        Inherits Form
        Protected ReadOnly Grid As New PropertyGrid With {.Dock = DockStyle.Fill, .ToolbarVisible = False}
        Protected Owner_ As Control
        Friend Sub New(ByVal title As String)
            Text = title
            Size = New Size(340, 380)
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            StartPosition = FormStartPosition.CenterScreen
            Controls.Add(Grid)
            AddHandler Grid.PropertyValueChanged, Sub() If Owner_ IsNot Nothing Then Owner_.Invalidate()
            AddHandler FormClosed, Sub() If Owner_ IsNot Nothing Then Owner_.Invalidate()
        End Sub
        Public Overloads Sub Show(ByVal owner As Control)
            Owner_ = owner
            MyBase.Show(owner.FindForm())
        End Sub
    End Class

    Public Class RangeExplorer
        Inherits ExplorerForm
        Public Sub New(ByVal workbookSet As IWorkbookSet, ByVal categories As RangeExplorerCategoryFlags)
            ' Here the categories only go into the window title, and the grid shows alignment,
            ' font and number format whatever flags are passed. SpreadsheetGear's RangeExplorer
            ' shows just the chosen categories.
            MyBase.New("Range Explorer - " & categories.ToString())
            Grid.SelectedObject = New SelectionFormat(workbookSet)
        End Sub
    End Class

    ''' <summary>The sheets of the active book; the page setup of the chosen one.</summary>
    Public Class WorkbookExplorer
        Inherits ExplorerForm
        Public Sub New(ByVal workbookSet As IWorkbookSet)
            MyBase.New("Workbook Explorer - Page Setup")
            Dim list As New ListBox With {.Dock = DockStyle.Top, .Height = 90}
            Dim book As IWorkbook = workbookSet.ActiveWorkbook
            For Each ws As IWorksheet In book.Worksheets
                list.Items.Add(ws.Name)
            Next
            AddHandler list.SelectedIndexChanged, Sub() Grid.SelectedObject = book.Worksheets(list.SelectedIndex).PageSetup
            Controls.Add(list)
            list.SelectedIndex = book.ActiveWorksheet.Index
        End Sub
    End Class

    ''' <summary>A window with its own grid on the same book, and Find, Replace, Go To and Sort.</summary>
    Public Class WorkbookDesigner
        Inherits ExplorerForm
        Private ReadOnly view As New WorkbookView With {.Dock = DockStyle.Fill}
        ''' <summary>
        ''' SpreadsheetGear's WorkbookDesigner is a full spreadsheet editing window. This one only
        ''' shows the same book in a grid, with Find, Replace, Go To and an ascending and a
        ''' descending sort.
        ''' </summary>
        Public Sub New(ByVal workbookSet As IWorkbookSet)
            MyBase.New("Workbook Designer")
            Controls.Remove(Grid)
            Size = New Size(640, 480)
            view.ActiveWorkbook = workbookSet.ActiveWorkbook
            Dim menu As New MenuStrip
            menu.Items.Add("&Find...", Nothing, Sub() Find())
            menu.Items.Add("&Replace...", Nothing, Sub() Replace())
            menu.Items.Add("&Go To...", Nothing, Sub()
                                                     Dim a As String = InputBox("Reference:", "Go To")
                                                     If a <> "" Then view.ActiveWorksheet.Cells(a).Select()
                                                     view.Invalidate()
                                                 End Sub)
            menu.Items.Add("Sort &Ascending", Nothing, Sub() Sort(1))
            menu.Items.Add("Sort &Descending", Nothing, Sub() Sort(-1))
            Controls.Add(view)
            Controls.Add(menu)
        End Sub
        ''' <summary>Selects the next cell after the active one (row by row) whose text holds the string.</summary>
        Private Sub Find()
            Dim what As String = InputBox("Find what:", "Find")
            If what = "" Then Return
            Dim ws As IWorksheet = view.ActiveWorksheet, start As Long = IWorksheet.Key(ws.ActiveRow, ws.ActiveCol)
            Dim keys As New List(Of Long)
            For Each kv In ws.Cells_
                If kv.Value.Text().IndexOf(what, StringComparison.OrdinalIgnoreCase) >= 0 Then keys.Add(kv.Key)
            Next
            keys.Sort()
            If keys.Count = 0 Then
                MsgBox("Cannot find '" & what & "'.")
                Return
            End If
            Dim k As Long = keys.Find(Function(x) x > start)
            If k = 0 And keys(0) <> 0 Then k = keys(0)
            ws.Cells(CInt(k \ IWorksheet.MaxCols), CInt(k Mod IWorksheet.MaxCols)).Select()
            view.Invalidate()
        End Sub
        ''' <summary>Replaces a string in every text cell of the active sheet.</summary>
        Private Sub Replace()
            Dim what As String = InputBox("Find what:", "Replace")
            If what = "" Then Return
            Dim repl As String = InputBox("Replace with:", "Replace")
            Dim n As Integer = 0
            For Each c As Cell In view.ActiveWorksheet.Cells_.Values
                If TypeOf c.Value Is String AndAlso CStr(c.Value).Contains(what) Then
                    c.Value = CStr(c.Value).Replace(what, repl)
                    n += 1
                End If
            Next
            If n > 0 Then view.ActiveWorkbook.IsModified = True
            MsgBox(n & " replacement(s) made.")
            view.Invalidate()
        End Sub
        ''' <summary>Sorts the rows of the first selected area by its first column (numbers before text, blanks last).</summary>
        Private Sub Sort(ByVal dir As Integer)
            Dim ws As IWorksheet = view.ActiveWorksheet, a As Rectangle = ws.Selection(0), ext As Point = ws.UsedExtent()
            a = Rectangle.FromLTRB(a.X, a.Y, Math.Min(a.Right, ext.X + 1), Math.Min(a.Bottom, ext.Y + 1))
            Dim rows As New List(Of Cell())
            For r As Integer = a.Y To a.Bottom - 1
                Dim row(a.Width - 1) As Cell
                For c As Integer = 0 To a.Width - 1
                    row(c) = ws.GetCell(r, a.X + c)
                    ws.Cells_.Remove(IWorksheet.Key(r, a.X + c))
                Next
                rows.Add(row)
            Next
            Dim rank As Func(Of Cell(), Integer) = Function(x) If(x(0) Is Nothing OrElse x(0).Value Is Nothing, 2, If(TypeOf x(0).Value Is Double, 0, 1))
            rows.Sort(Function(x, y)
                          Dim rx As Integer = rank(x), ry As Integer = rank(y)
                          If rx <> ry Then Return rx.CompareTo(ry)
                          If rx = 0 Then Return dir * CDbl(x(0).Value).CompareTo(CDbl(y(0).Value))
                          If rx = 1 Then Return dir * String.Compare(x(0).Text(), y(0).Text(), StringComparison.CurrentCultureIgnoreCase)
                          Return 0
                      End Function)
            For i As Integer = 0 To rows.Count - 1
                For c As Integer = 0 To a.Width - 1
                    If rows(i)(c) IsNot Nothing Then ws.Cells_(IWorksheet.Key(a.Y + i, a.X + c)) = rows(i)(c)
                Next
            Next
            ws.Workbook.IsModified = True
            Formulas.Recalc(ws.Workbook)
            view.Invalidate()
        End Sub
    End Class

End Namespace
