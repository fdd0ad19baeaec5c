' Stand-in for the SpreadsheetGear workbook model (namespace SpreadsheetGear): an in-memory
' workbook set, workbooks, worksheets and cell ranges, with the members Nonlin calls. The I-names
' are the type names the program declares its variables with; here they are plain classes.
' Row and column indexes are 0-based, as the callers use them.
Imports System.Globalization

Namespace SpreadsheetGear

    Public Enum HAlign
        General = 0
        Left = 1
        Center = 2
        Right = 3
        Fill = 4
        Justify = 5
        CenterAcrossSelection = 6
    End Enum
    Public Enum ValueType
        Empty
        Number
        Text
        Logical
        [Error]
    End Enum
    Public Enum FileFormat
        OpenXMLWorkbook
        Excel8
    End Enum
    Public Enum PasteType
        All
        Values
    End Enum
    Public Enum PasteOperation
        None
    End Enum

    Public Class Factory
        ''' <summary>
        ''' The culture argument is ignored here; in SpreadsheetGear it sets the culture the
        ''' workbook set parses and formats with, while this stub always uses the current culture.
        ''' </summary>
        Public Shared Function GetWorkbookSet(Optional ByVal culture As CultureInfo = Nothing) As IWorkbookSet
            Return New IWorkbookSet()
        End Function
        ''' <summary>
        ''' The culture argument is ignored here as well.
        ''' </summary>
        Public Shared Function GetWorkbook(ByVal fileName As String, Optional ByVal culture As CultureInfo = Nothing) As IWorkbook
            Try
                Return New IWorkbookSet().Workbooks.Open(fileName)
            Catch ex As Exception
                ' A file it cannot read is reported as a bad file type (error 20011).
                Err.Raise(20011, , ex.Message)
            End Try
        End Function
    End Class

    Public Class IWorkbookSet
        Public ReadOnly Workbooks As IWorkbooks
        Public ActiveWorkbook As IWorkbook
        Public Sub New()
            Workbooks = New IWorkbooks(Me)
        End Sub
        ''' <summary>
        ''' Both lock calls do nothing here, so no lock on the workbook set is taken or released,
        ''' unlike SpreadsheetGear, where GetLock blocks other threads until ReleaseLock.
        ''' </summary>
        Public Sub GetLock()
        End Sub
        Public Sub ReleaseLock()
        End Sub
    End Class

    Public Class IWorkbooks
        Inherits List(Of IWorkbook)
        Private ReadOnly mSet As IWorkbookSet
        Friend Sub New(ByVal s As IWorkbookSet)
            mSet = s
        End Sub
        ''' <summary>A new book with one sheet, Sheet1.</summary>
        Public Overloads Function Add() As IWorkbook
            Dim b As New IWorkbook(mSet)
            b.Name = "Book" & (Count + 1)
            b.Worksheets.Add()
            b.IsModified = False
            MyBase.Add(b)
            mSet.ActiveWorkbook = b
            Return b
        End Function
        Public Function Open(ByVal fileName As String) As IWorkbook
            Dim b As New IWorkbook(mSet)
            XlsFile.Load(b, fileName)
            b.FullName = fileName
            b.Name = IO.Path.GetFileName(fileName)
            b.FileFormat = If(fileName.EndsWith(".xls", StringComparison.OrdinalIgnoreCase), FileFormat.Excel8, FileFormat.OpenXMLWorkbook)
            If b.Worksheets.Count = 0 Then b.Worksheets.Add()
            Formulas.Recalc(b)
            b.Worksheets(0).Select()
            b.IsModified = False
            MyBase.Add(b)
            mSet.ActiveWorkbook = b
            Return b
        End Function
    End Class

    Public Class IWorkbook
        Public ReadOnly WorkbookSet As IWorkbookSet
        Public ReadOnly Worksheets As IWorksheets
        Public Name As String
        Public FullName As String
        Public FileFormat As FileFormat
        Public IsModified As Boolean
        Public ActiveWorksheet As IWorksheet
        ' Window settings the grid reads (IWorkbookWindowInfo).
        Public ReadOnly WindowInfo As New IWorkbookWindowInfo
        Friend Sub New(ByVal s As IWorkbookSet)
            WorkbookSet = s
            Worksheets = New IWorksheets(Me)
        End Sub
        Public Sub Save()
            SaveAs(FullName, FileFormat)
        End Sub
        Public Sub SaveAs(ByVal fileName As String, ByVal format As FileFormat)
            XlsFile.Save(Me, fileName, format)
            FullName = fileName
            Name = IO.Path.GetFileName(fileName)
            FileFormat = format
            IsModified = False
        End Sub
        Public Sub Close()
            WorkbookSet.Workbooks.Remove(Me)
            If WorkbookSet.ActiveWorkbook Is Me Then WorkbookSet.ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class IWorkbookWindowInfo
        Public DisplayHorizontalScrollBar As Boolean = True
        Public DisplayWorkbookTabs As Boolean = True
    End Class

    Public Class IWorksheets
        Inherits List(Of IWorksheet)
        Private ReadOnly mBook As IWorkbook
        Friend Sub New(ByVal b As IWorkbook)
            mBook = b
        End Sub
        ''' <summary>Adds a sheet at the end and makes it the active one.</summary>
        Public Overloads Function Add() As IWorksheet
            Return AddAfter(If(Count = 0, Nothing, Me(Count - 1)))
        End Function
        Public Function AddAfter(ByVal after As IWorksheet) As IWorksheet
            Dim n As Integer = Count + 1
            Do While Exists(Function(w) String.Equals(w.Name, "Sheet" & n, StringComparison.OrdinalIgnoreCase))
                n += 1
            Loop
            Dim ws As New IWorksheet(mBook, "Sheet" & n)
            Insert(IndexOf(after) + 1, ws)
            ws.Select()
            mBook.IsModified = True
            Return ws
        End Function
    End Class

    Public Class IPageSetup
        Public Property PrintArea As String = ""
        Public Property Header As String = ""
        Public Property Footer As String = ""
        Public Property Landscape As Boolean
    End Class

    Public Class IWorksheetWindowInfo
        Public ReadOnly Worksheet As IWorksheet
        Public ScrollRow, ScrollColumn, SplitRows, SplitColumns As Integer
        Public FreezePanes As Boolean
        Friend Sub New(ByVal ws As IWorksheet)
            Worksheet = ws
        End Sub
    End Class

    ''' <summary>One cell's contents and format.</summary>
    Friend Class Cell
        Public Value As Object
        Public Formula As String
        Public NumberFormat As String = "General"
        Public Align As HAlign
        Public FontName As String = "Arial"
        Public FontSize As Double = 10
        Public Bold, Italic, Underline As Boolean
        Public Function Clone() As Cell
            Return DirectCast(MemberwiseClone(), Cell)
        End Function
        Public Function Text() As String
            If TypeOf Value Is Double Then
                Dim d As Double = Value
                ' Formats other than General and text are handed to .NET's Double.ToString after
                ' dropping backslashes, so spreadsheet number-format codes that .NET reads
                ' differently, such as date codes or colour tags, do not display as
                ' SpreadsheetGear would show them.
                If NumberFormat = "General" OrElse NumberFormat = "" OrElse NumberFormat = "@" Then Return d.ToString("G10", CultureInfo.CurrentCulture)
                Return d.ToString(NumberFormat.Replace("\", ""), CultureInfo.CurrentCulture)
            ElseIf TypeOf Value Is Boolean Then
                Return If(CBool(Value), "TRUE", "FALSE")
            End If
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class IWorksheet
        Public Const MaxRows As Integer = 1048576, MaxCols As Integer = 16384
        Public ReadOnly Workbook As IWorkbook
        Private mName As String
        Public ReadOnly PageSetup As New IPageSetup
        Public ReadOnly WindowInfo As IWorksheetWindowInfo
        Friend Cells_ As New Dictionary(Of Long, Cell)
        Friend ColWidths As New Dictionary(Of Integer, Double)
        Friend RowHeights As New Dictionary(Of Integer, Double)
        Friend DefaultCell As New Cell
        Friend Selection As New List(Of Rectangle) From {New Rectangle(0, 0, 1, 1)}
        Friend ActiveRow, ActiveCol As Integer
        Public Const DefaultWidth As Double = 8.43, DefaultHeight As Double = 12.75
        Friend Sub New(ByVal b As IWorkbook, ByVal name As String)
            Workbook = b
            mName = name
            WindowInfo = New IWorksheetWindowInfo(Me)
        End Sub
        Public Property Name As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
                Workbook.IsModified = True
            End Set
        End Property
        Public ReadOnly Property Cells As IRange
            Get
                Return New IRange(Me, New Rectangle(0, 0, MaxCols, MaxRows))
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return Workbook.Worksheets.IndexOf(Me)
            End Get
        End Property
        Public Sub [Select]()
            Workbook.ActiveWorksheet = Me
        End Sub
        ''' <summary>Removes the sheet; the one before it (or the new first one) becomes active.</summary>
        Public Sub Delete()
            If Workbook.Worksheets.Count < 2 Then Throw New InvalidOperationException("A workbook must contain at least one visible worksheet.")
            Dim i As Integer = Index
            Workbook.Worksheets.Remove(Me)
            Workbook.Worksheets(Math.Max(0, i - 1)).Select()
            Workbook.IsModified = True
        End Sub
        Friend Shared Function Key(ByVal r As Integer, ByVal c As Integer) As Long
            Return CLng(r) * MaxCols + c
        End Function
        Friend Function GetCell(ByVal r As Integer, ByVal c As Integer, Optional ByVal create As Boolean = False) As Cell
            Dim cl As Cell = Nothing
            If Not Cells_.TryGetValue(Key(r, c), cl) AndAlso create Then
                cl = DefaultCell.Clone()
                Cells_(Key(r, c)) = cl
            End If
            Return cl
        End Function
        Friend Function ColumnWidth(ByVal c As Integer) As Double
            Dim w As Double
            Return If(ColWidths.TryGetValue(c, w), w, DefaultWidth)
        End Function
        Friend Function RowHeight(ByVal r As Integer) As Double
            Dim h As Double
            Return If(RowHeights.TryGetValue(r, h), h, DefaultHeight)
        End Function
        ''' <summary>Last used row and column (-1 when the sheet is empty).</summary>
        Friend Function UsedExtent() As Point
            Dim p As New Point(-1, -1)
            For Each k As Long In Cells_.Keys
                p.X = Math.Max(p.X, CInt(k Mod MaxCols))
                p.Y = Math.Max(p.Y, CInt(k \ MaxCols))
            Next
            Return p
        End Function
        ''' <summary>Moves rows (byRows) or columns from index 'at' on by n (n &lt; 0 deletes -n of them).</summary>
        Friend Sub Shift(ByVal byRows As Boolean, ByVal at As Integer, ByVal n As Integer)
            ' Only cell positions and row or column sizes move; formulas keep their text, so
            ' references inside them are not adjusted as SpreadsheetGear adjusts them when rows or
            ' columns are inserted or deleted.
            Dim moved As New Dictionary(Of Long, Cell)
            For Each kv In Cells_
                Dim r As Integer = CInt(kv.Key \ MaxCols), c As Integer = CInt(kv.Key Mod MaxCols)
                Dim i As Integer = If(byRows, r, c)
                If i >= at Then
                    If n < 0 AndAlso i < at - n Then Continue For
                    i += n
                End If
                If byRows Then moved(Key(i, c)) = kv.Value Else moved(Key(r, i)) = kv.Value
            Next
            Cells_ = moved
            Dim sizes As Dictionary(Of Integer, Double) = If(byRows, RowHeights, ColWidths), ns As New Dictionary(Of Integer, Double)
            For Each kv In sizes
                If kv.Key < at Then
                    ns(kv.Key) = kv.Value
                ElseIf n > 0 OrElse kv.Key >= at - n Then
                    ns(kv.Key + n) = kv.Value
                End If
            Next
            If byRows Then RowHeights = ns Else ColWidths = ns
            Workbook.IsModified = True
        End Sub
    End Class

    Public Class IFont
        Private ReadOnly mRange As IRange
        Friend Sub New(ByVal r As IRange)
            mRange = r
        End Sub
        Private Function First() As Cell
            Return mRange.FirstCell()
        End Function
        Public Property Name As String
            Get
                Return First.FontName
            End Get
            Set(ByVal v As String)
                mRange.ForCells(Sub(c) c.FontName = v)
            End Set
        End Property
        Public Property Size As Double
            Get
                Return First.FontSize
            End Get
            Set(ByVal v As Double)
                mRange.ForCells(Sub(c) c.FontSize = v)
            End Set
        End Property
        Public Property Bold As Boolean
            Get
                Return First.Bold
            End Get
            Set(ByVal v As Boolean)
                mRange.ForCells(Sub(c) c.Bold = v)
            End Set
        End Property
        Public Property Italic As Boolean
            Get
                Return First.Italic
            End Get
            Set(ByVal v As Boolean)
                mRange.ForCells(Sub(c) c.Italic = v)
            End Set
        End Property
        Public Property Underline As Boolean
            Get
                Return First.Underline
            End Get
            Set(ByVal v As Boolean)
                mRange.ForCells(Sub(c) c.Underline = v)
            End Set
        End Property
    End Class

    ''' <summary>A range: one or more rectangular areas of a sheet (X = column, Y = row).</summary>
    Public Class IRange
        Public ReadOnly Worksheet As IWorksheet
        Friend ReadOnly Areas As List(Of Rectangle)
        Friend Sub New(ByVal ws As IWorksheet, ByVal ParamArray areas() As Rectangle)
            Worksheet = ws
            Me.Areas = New List(Of Rectangle)(areas)
        End Sub
        Private ReadOnly Property A As Rectangle
            Get
                Return Areas(0)
            End Get
        End Property
        Private Function Sub1(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer) As IRange
            Return New IRange(Worksheet, New Rectangle(A.X + Math.Min(c1, c2), A.Y + Math.Min(r1, r2), Math.Abs(c2 - c1) + 1, Math.Abs(r2 - r1) + 1))
        End Function
        ''' <summary>The cell at (row, column) counted from this range's top left cell.</summary>
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As IRange
            Get
                Return Sub1(row, column, row, column)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer) As IRange
            Get
                Return Sub1(row1, col1, row2, col2)
            End Get
        End Property
        ''' <summary>An address such as "B3", "$A$1:$D$1", "A:C" or "2:5" (several joined by commas).</summary>
        Default Public ReadOnly Property Item(ByVal address As String) As IRange
            Get
                Dim r As New IRange(Worksheet)
                For Each part As String In address.Replace("$", "").ToUpperInvariant().Split(","c)
                    Dim ends() As String = part.Trim().Split(":"c)
                    Dim p1 As Point = ParseRef(ends(0), False), p2 As Point = ParseRef(ends(ends.Length - 1), True)
                    r.Areas.Add(Rectangle.FromLTRB(p1.X, p1.Y, p2.X + 1, p2.Y + 1))
                Next
                Return r
            End Get
        End Property
        ' "C7" -> (2, 6); a bare column or row stands for the whole column or row.
        Private Shared Function ParseRef(ByVal s As String, ByVal isEnd As Boolean) As Point
            Dim i As Integer, col As Integer = 0
            Do While i < s.Length AndAlso Char.IsLetter(s(i))
                col = col * 26 + (AscW(s(i)) - 64)
                i += 1
            Loop
            Dim row As Integer = If(i < s.Length, CInt(s.Substring(i)), 0)
            If i = 0 Then col = If(isEnd, IWorksheet.MaxCols, 1)
            If row = 0 Then row = If(isEnd, IWorksheet.MaxRows, 1)
            If s.Length = 0 Then Throw New ArgumentException("Bad cell reference")
            Return New Point(col - 1, row - 1)
        End Function
        Public Shared Function ColumnName(ByVal c As Integer) As String
            Dim s As String = ""
            c += 1
            Do While c > 0
                s = ChrW(65 + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            Loop
            Return s
        End Function
        Public ReadOnly Property Cells As IRange
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Columns As IRange
            Get
                ' Returns this same range; in SpreadsheetGear, Columns gives a range whose items
                ' are the range's columns.
                Return Me
            End Get
        End Property
        Public ReadOnly Property Row As Integer
            Get
                Return A.Y
            End Get
        End Property
        Public ReadOnly Property Column As Integer
            Get
                Return A.X
            End Get
        End Property
        Public ReadOnly Property RowCount As Integer
            Get
                Return A.Height
            End Get
        End Property
        Public ReadOnly Property ColumnCount As Integer
            Get
                Return A.Width
            End Get
        End Property
        Public ReadOnly Property AreaCount As Integer
            Get
                Return Areas.Count
            End Get
        End Property
        Public Function GetArea(ByVal index As Integer) As IRange
            Return New IRange(Worksheet, Areas(index))
        End Function
        Public Function Union(ByVal other As IRange) As IRange
            Dim r As New IRange(Worksheet, Areas.ToArray())
            r.Areas.AddRange(other.Areas)
            Return r
        End Function
        Public ReadOnly Property Address As String
            Get
                Dim parts As New List(Of String)
                For Each ar As Rectangle In Areas
                    Dim s As String = "$" & ColumnName(ar.X) & "$" & (ar.Y + 1)
                    If ar.Width > 1 OrElse ar.Height > 1 Then s &= ":$" & ColumnName(ar.Right - 1) & "$" & ar.Bottom
                    parts.Add(s)
                Next
                Return String.Join(",", parts)
            End Get
        End Property
        Public ReadOnly Property EntireRow As IRange
            Get
                Return New IRange(Worksheet, Areas.ConvertAll(Function(r) New Rectangle(0, r.Y, IWorksheet.MaxCols, r.Height)).ToArray())
            End Get
        End Property
        Public ReadOnly Property EntireColumn As IRange
            Get
                Return New IRange(Worksheet, Areas.ConvertAll(Function(r) New Rectangle(r.X, 0, r.Width, IWorksheet.MaxRows)).ToArray())
            End Get
        End Property
        ' Whole rows (full width) shift rows; anything else shifts columns.
        Public Sub Insert()
            ' Any area narrower than the full sheet width shifts entire columns across every row,
            ' and Delete below does the same, whereas SpreadsheetGear shifts only the cells beside
            ' the range, down or to the right.
            If A.Width = IWorksheet.MaxCols Then Worksheet.Shift(True, A.Y, A.Height) Else Worksheet.Shift(False, A.X, A.Width)
        End Sub
        Public Sub Delete()
            If A.Width = IWorksheet.MaxCols Then Worksheet.Shift(True, A.Y, -A.Height) Else Worksheet.Shift(False, A.X, -A.Width)
        End Sub
        ''' <summary>Runs f on every cell of the range: every position of a small area (creating
        ''' cells), only the existing cells of a large one; the whole sheet also sets the default.</summary>
        Friend Sub ForCells(ByVal f As Action(Of Cell), Optional ByVal create As Boolean = True)
            For Each ar As Rectangle In Areas
                If CLng(ar.Width) * ar.Height <= 100000 And create Then
                    For r As Integer = ar.Y To ar.Bottom - 1
                        For c As Integer = ar.X To ar.Right - 1
                            f(Worksheet.GetCell(r, c, True))
                        Next
                    Next
                Else
                    For Each kv In Worksheet.Cells_
                        If ar.Contains(CInt(kv.Key Mod IWorksheet.MaxCols), CInt(kv.Key \ IWorksheet.MaxCols)) Then f(kv.Value)
                    Next
                    If create And ar.Width = IWorksheet.MaxCols And ar.Height = IWorksheet.MaxRows Then f(Worksheet.DefaultCell)
                End If
            Next
            Worksheet.Workbook.IsModified = True
        End Sub
        Friend Function FirstCell() As Cell
            Dim c As Cell = Worksheet.GetCell(A.Y, A.X)
            Return If(c, Worksheet.DefaultCell)
        End Function
        Public Sub ClearContents()
            ForCells(Sub(c)
                         c.Value = Nothing
                         c.Formula = Nothing
                     End Sub, False)
        End Sub
        Public Sub [Select]()
            Worksheet.Select()
            Worksheet.Selection = New List(Of Rectangle)(Areas)
            Worksheet.ActiveRow = A.Y
            Worksheet.ActiveCol = A.X
        End Sub
        ''' <summary>Makes the top left cell active; the selection becomes that cell unless it holds it.</summary>
        Public Sub Activate()
            Worksheet.Select()
            If Not Worksheet.Selection.Exists(Function(r) r.Contains(A.X, A.Y)) Then Worksheet.Selection = New List(Of Rectangle) From {New Rectangle(A.X, A.Y, 1, 1)}
            Worksheet.ActiveRow = A.Y
            Worksheet.ActiveCol = A.X
        End Sub
        Public Property Value As Object
            Get
                Return FirstCell.Value
            End Get
            Set(ByVal v As Object)
                If TypeOf v Is Single OrElse TypeOf v Is Short OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Decimal Then v = CDbl(v)
                If TypeOf v Is String AndAlso CStr(v) = "" Then v = Nothing
                ' When v is not Nothing, an area of more than 100,000 cells reaches only cells
                ' that already exist (plus the sheet defaults for a whole-sheet range), while
                ' SpreadsheetGear writes the value to every cell of the range.
                ForCells(Sub(c)
                             c.Value = v
                             c.Formula = Nothing
                         End Sub, v IsNot Nothing)
            End Set
        End Property
        ''' <summary>The formula ("=...") or else the value as typed.</summary>
        Public Property Formula As String
            Get
                Dim c As Cell = FirstCell()
                If c.Formula IsNot Nothing Then Return c.Formula
                Return If(TypeOf c.Value Is Double, CDbl(c.Value).ToString("R", CultureInfo.CurrentCulture), c.Text())
            End Get
            Set(ByVal s As String)
                Dim d As Double, b As Boolean
                If s.StartsWith("=") AndAlso s.Length > 1 Then
                    ' The identical formula text goes into every cell, with no per-cell shifting
                    ' of relative references as SpreadsheetGear does; writing =A1 to B1:B3 gives
                    ' three copies of =A1 here, where the library gives =A1, =A2 and =A3.
                    For Each ar As Rectangle In Areas
                        For r As Integer = ar.Y To ar.Bottom - 1
                            For col As Integer = ar.X To ar.Right - 1
                                Dim c As Cell = Worksheet.GetCell(r, col, True)
                                c.Formula = s
                            Next
                        Next
                    Next
                    Formulas.Recalc(Worksheet.Workbook)
                    Worksheet.Workbook.IsModified = True
                ElseIf Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then
                    Value = d
                ElseIf Boolean.TryParse(s, b) Then
                    Value = b
                Else
                    Value = s
                End If
            End Set
        End Property
        Public ReadOnly Property Text As String
            Get
                Return FirstCell.Text()
            End Get
        End Property
        Public ReadOnly Property ValueType As ValueType
            Get
                Dim v As Object = FirstCell.Value
                If v Is Nothing Then Return ValueType.Empty
                If TypeOf v Is Double Then Return ValueType.Number
                If TypeOf v Is Boolean Then Return ValueType.Logical
                If TypeOf v Is ErrorValue Then Return ValueType.Error
                Return ValueType.Text
            End Get
        End Property
        Public Property HorizontalAlignment As HAlign
            Get
                Return FirstCell.Align
            End Get
            Set(ByVal v As HAlign)
                ForCells(Sub(c) c.Align = v)
            End Set
        End Property
        Public Property NumberFormat As String
            Get
                Return FirstCell.NumberFormat
            End Get
            Set(ByVal v As String)
                ForCells(Sub(c) c.NumberFormat = v)
            End Set
        End Property
        Public ReadOnly Property Font As IFont
            Get
                Return New IFont(Me)
            End Get
        End Property
        ''' <summary>Width in characters of the first column; setting it sets every column of the range.</summary>
        Public Property ColumnWidth As Double
            Get
                Return Worksheet.ColumnWidth(A.X)
            End Get
            Set(ByVal v As Double)
                For Each ar As Rectangle In Areas
                    For c As Integer = ar.X To Math.Min(ar.Right, IWorksheet.MaxCols) - 1
                        Worksheet.ColWidths(c) = v
                    Next
                Next
                Worksheet.Workbook.IsModified = True
            End Set
        End Property
        ''' <summary>Height in points of the first row; setting it sets every row of the range.</summary>
        Public Property RowHeight As Double
            Get
                Return Worksheet.RowHeight(A.Y)
            End Get
            Set(ByVal v As Double)
                For Each ar As Rectangle In Areas
                    ' Rows at index 100,000 and beyond are skipped, so a range reaching further,
                    ' such as a whole column, keeps the old height there, unlike SpreadsheetGear,
                    ' which sets every row of the range.
                    For r As Integer = ar.Y To Math.Min(ar.Bottom, 100000) - 1
                        Worksheet.RowHeights(r) = v
                    Next
                Next
                Worksheet.Workbook.IsModified = True
            End Set
        End Property
        ''' <summary>Sets each column of the range as wide as its longest text within the range.</summary>
        Public Sub AutoFit()
            Dim widths As New Dictionary(Of Integer, Double)
            For Each ar As Rectangle In Areas
                For Each kv In Worksheet.Cells_
                    Dim r As Integer = CInt(kv.Key \ IWorksheet.MaxCols), c As Integer = CInt(kv.Key Mod IWorksheet.MaxCols)
                    If ar.Contains(c, r) Then
                        Dim w As Double = 0
                        widths.TryGetValue(c, w)
                        ' Width is estimated as text length times font size over 10 plus one, not
                        ' measured from the rendered text as SpreadsheetGear does; e.g. a
                        ' 12-character text at size 10 gives 13, and a stored cell with empty text
                        ' still gives 1.
                        widths(c) = Math.Max(w, kv.Value.Text().Length * kv.Value.FontSize / 10 + 1)
                    End If
                Next
            Next
            For Each kv In widths
                Worksheet.ColWidths(kv.Key) = kv.Value
            Next
            Worksheet.Workbook.IsModified = True
        End Sub
    End Class

    ''' <summary>An error result such as #DIV/0! or #REF!.</summary>
    Friend Class ErrorValue
        Public ReadOnly Text As String
        Public Sub New(ByVal t As String)
            Text = t
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
