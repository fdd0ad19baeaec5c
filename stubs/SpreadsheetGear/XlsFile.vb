' Stand-in for SpreadsheetGear's file reading and writing: .xlsx and .xls workbooks through the
' NPOI package (values, formulas, number formats, alignment, fonts, widths, heights, print area).
Imports System.IO
Imports SS = NPOI.SS.UserModel

Namespace SpreadsheetGear

    Friend Module XlsFile

        ''' <summary>
        ''' Only cell values, formulas, number formats, horizontal alignment, font name, size, bold,
        ''' italic and underline, plus column widths, row heights and print area, are read in this
        ''' stub. SpreadsheetGear also keeps fills, borders, merged cells and colours.
        ''' </summary>
        Public Sub Load(ByVal book As IWorkbook, ByVal fileName As String)
            Dim wb As SS.IWorkbook
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                wb = SS.WorkbookFactory.Create(fs)
            End Using
            For i As Integer = 0 To wb.NumberOfSheets - 1
                Dim sh As SS.ISheet = wb.GetSheetAt(i)
                Dim ws As IWorksheet = book.Worksheets.Add()
                ws.Name = sh.SheetName
                Try
                    ws.PageSetup.PrintArea = If(wb.GetPrintArea(i), "")
                Catch ex As Exception
                End Try
                If ws.PageSetup.PrintArea.Contains("!") Then ws.PageSetup.PrintArea = ws.PageSetup.PrintArea.Substring(ws.PageSetup.PrintArea.IndexOf("!"c) + 1)
                Dim lastCol As Integer = -1
                For r As Integer = sh.FirstRowNum To sh.LastRowNum
                    Dim row As SS.IRow = sh.GetRow(r)
                    If row Is Nothing Then Continue For
                    If row.Height <> sh.DefaultRowHeight Then ws.RowHeights(r) = row.HeightInPoints
                    For Each xc As SS.ICell In row.Cells
                        Dim t As SS.CellType = xc.CellType, c As New Cell
                        If t = SS.CellType.Formula Then
                            c.Formula = "=" & xc.CellFormula
                            t = xc.CachedFormulaResultType
                        End If
                        Select Case t
                            Case SS.CellType.Numeric : c.Value = xc.NumericCellValue
                            Case SS.CellType.String : c.Value = xc.StringCellValue
                            Case SS.CellType.Boolean : c.Value = xc.BooleanCellValue
                            ' Every error cell loads as #VALUE! in this stub, whereas
                            ' SpreadsheetGear keeps each cell's own error, such as #DIV/0! or
                            ' #N/A.
                            Case SS.CellType.Error : c.Value = New ErrorValue("#VALUE!")
                        End Select
                        If TypeOf c.Value Is String AndAlso CStr(c.Value) = "" Then c.Value = Nothing
                        Dim st As SS.ICellStyle = xc.CellStyle
                        c.NumberFormat = st.GetDataFormatString()
                        c.Align = CType(Math.Min(CInt(st.Alignment), 6), HAlign)
                        Dim f As SS.IFont = st.GetFont(wb)
                        c.FontName = f.FontName
                        c.FontSize = f.FontHeightInPoints
                        c.Bold = f.IsBold
                        c.Italic = f.IsItalic
                        c.Underline = f.Underline <> SS.FontUnderlineType.None
                        ws.Cells_(IWorksheet.Key(r, xc.ColumnIndex)) = c
                        lastCol = Math.Max(lastCol, xc.ColumnIndex)
                    Next
                Next
                For c As Integer = 0 To lastCol
                    If sh.GetColumnWidth(c) <> sh.DefaultColumnWidth * 256 Then ws.ColWidths(c) = sh.GetColumnWidth(c) / 256
                Next
            Next
            If book.Worksheets.Count > 0 Then book.Worksheets(0).Select()
        End Sub

        ''' <summary>
        ''' Only the same cell properties are written, along with widths, heights, print area, a
        ''' centre header and footer, and orientation. SpreadsheetGear saves its whole workbook
        ''' model.
        ''' </summary>
        Public Sub Save(ByVal book As IWorkbook, ByVal fileName As String, ByVal format As FileFormat)
            Dim wb As SS.IWorkbook
            If format = FileFormat.Excel8 Then wb = New NPOI.HSSF.UserModel.HSSFWorkbook() Else wb = New NPOI.XSSF.UserModel.XSSFWorkbook()
            Dim maxR As Integer = If(format = FileFormat.Excel8, 65536, IWorksheet.MaxRows), maxC As Integer = If(format = FileFormat.Excel8, 256, IWorksheet.MaxCols)
            Dim styles As New Dictionary(Of String, SS.ICellStyle), plain As New Cell
            For Each ws As IWorksheet In book.Worksheets
                Dim sh As SS.ISheet = wb.CreateSheet(ws.Name)
                For Each kv In ws.Cells_
                    Dim r As Integer = CInt(kv.Key \ IWorksheet.MaxCols), col As Integer = CInt(kv.Key Mod IWorksheet.MaxCols), c As Cell = kv.Value
                    If r >= maxR Or col >= maxC Then Continue For
                    Dim row As SS.IRow = If(sh.GetRow(r), sh.CreateRow(r))
                    Dim xc As SS.ICell = row.CreateCell(col)
                    ' No branch of this chain sets a value for an ErrorValue cell, so it is saved
                    ' empty or with only its formula, while SpreadsheetGear writes the error into
                    ' the file.
                    If TypeOf c.Value Is Double Then
                        xc.SetCellValue(CDbl(c.Value))
                    ElseIf TypeOf c.Value Is Boolean Then
                        xc.SetCellValue(CBool(c.Value))
                    ElseIf c.Value IsNot Nothing And Not TypeOf c.Value Is ErrorValue Then
                        xc.SetCellValue(c.Value.ToString())
                    End If
                    If c.Formula IsNot Nothing Then
                        Try
                            xc.SetCellFormula(c.Formula.Substring(1))
                        Catch ex As Exception
                        End Try
                    End If
                    Dim k As String = String.Join("|", c.NumberFormat, c.Align, c.FontName, c.FontSize, c.Bold, c.Italic, c.Underline)
                    If k = String.Join("|", plain.NumberFormat, plain.Align, plain.FontName, plain.FontSize, plain.Bold, plain.Italic, plain.Underline) Then Continue For
                    If Not styles.ContainsKey(k) Then
                        Dim st As SS.ICellStyle = wb.CreateCellStyle(), f As SS.IFont = wb.CreateFont()
                        st.Alignment = CType(CInt(c.Align), SS.HorizontalAlignment)
                        st.DataFormat = wb.CreateDataFormat().GetFormat(c.NumberFormat)
                        f.FontName = c.FontName
                        f.FontHeightInPoints = c.FontSize
                        f.IsBold = c.Bold
                        f.IsItalic = c.Italic
                        f.Underline = If(c.Underline, SS.FontUnderlineType.Single, SS.FontUnderlineType.None)
                        st.SetFont(f)
                        styles(k) = st
                    End If
                    xc.CellStyle = styles(k)
                Next
                For Each kv In ws.ColWidths
                    If kv.Key < maxC Then sh.SetColumnWidth(kv.Key, CInt(Math.Min(kv.Value, 255) * 256))
                Next
                For Each kv In ws.RowHeights
                    If kv.Key < maxR Then
                        Dim row As SS.IRow = If(sh.GetRow(kv.Key), sh.CreateRow(kv.Key))
                        row.HeightInPoints = CSng(kv.Value)
                    End If
                Next
                If ws.PageSetup.PrintArea <> "" Then wb.SetPrintArea(wb.GetSheetIndex(sh), ws.PageSetup.PrintArea)
                If ws.PageSetup.Header <> "" Then sh.Header.Center = ws.PageSetup.Header
                If ws.PageSetup.Footer <> "" Then sh.Footer.Center = ws.PageSetup.Footer
                sh.PrintSetup.Landscape = ws.PageSetup.Landscape
            Next
            If book.ActiveWorksheet IsNot Nothing Then wb.SetActiveSheet(book.ActiveWorksheet.Index)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

    End Module

End Namespace
