Imports System.IO
Imports ClosedXML.Excel

Namespace GarviLin.UniLibrary
    ''' <summary>Writes a grid to an Excel workbook and opens it; reads the sheets of a workbook.</summary>
    Partial Public Class ExportToExcel
        ''' <summary>The workbook the last export wrote.</summary>
        Public Shared LastFile As String = ""

        ''' <summary>
        ''' The grid's visible columns, headers at row Row and column Col, rows below them, the titles
        ''' (Xls_title) where they say; the workbook goes to the temporary folder and is opened.
        ''' </summary>
        Public Function ExportFromDataGridViewToExcel(ByVal grd As DataGridView, ByVal Titles As ArrayList, ByVal Row As Integer, ByVal Col As Integer, _
                                                      ByVal FontName As String, ByVal FontSize As Integer) As String
            Using wb As New XLWorkbook()
                Dim ws As IXLWorksheet = wb.Worksheets.Add("Sheet1")
                ws.Style.Font.FontName = FontName
                ws.Style.Font.FontSize = FontSize
                If Titles IsNot Nothing Then
                    For Each t As Xls_title In Titles
                        Dim r As IXLRange = ws.Range(t.CellFrom & ":" & t.CellTo)
                        If t.CellFrom <> t.CellTo Then r.Merge()
                        r.FirstCell.Value = t.Text
                        r.Style.Font.FontName = t.Font.Name
                        r.Style.Font.FontSize = t.Font.Size
                        r.Style.Font.Bold = t.Font.Bold
                        r.Style.Font.FontColor = XLColor.FromColor(t.Color)
                    Next
                End If
                Dim c As Integer = Col
                For Each gc As DataGridViewColumn In grd.Columns.Cast(Of DataGridViewColumn).Where(Function(x) x.Visible).OrderBy(Function(x) x.DisplayIndex)
                    ws.Cell(Row, c).Value = gc.HeaderText
                    ws.Cell(Row, c).Style.Font.Bold = True
                    Dim r As Integer = Row + 1
                    For Each gr As DataGridViewRow In grd.Rows
                        If gr.IsNewRow Then Continue For
                        ' What the grid shows goes in typed, not as text for ClosedXML to guess from ("3,4" is a date to it under
                        ' vi-VN): a text column's number or date as itself, a tick as a tick, any other shown text as text.
                        Dim v As Object = If(TypeOf gc Is DataGridViewTextBoxColumn, gr.Cells(gc.Index).Value, gr.Cells(gc.Index).FormattedValue)
                        Dim t As TypeCode = Type.GetTypeCode(v?.GetType())
                        ws.Cell(r, c).SetValue(If(t >= TypeCode.Boolean AndAlso t <= TypeCode.DateTime, v, CObj(If(gr.Cells(gc.Index).FormattedValue, "").ToString)))
                        r += 1
                    Next
                    c += 1
                Next
                LastFile = Path.Combine(Path.GetTempPath(), "Export_" & Now.ToString("yyyyMMddHHmmssfff") & ".xlsx")
                wb.SaveAs(LastFile)
            End Using
            Try
                Process.Start(LastFile)
            Catch ex As Exception
                ' No program here opens workbooks; the file stays where LastFile says.
            End Try
            Return LastFile
        End Function

        ''' <summary>The sheets of a workbook: SheetName as OLE DB names them ("Sheet1$"), SheetName1 the plain name.</summary>
        Public Function GetSheetNameTable(ByVal FileName As String) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("SheetName")
            dt.Columns.Add("SheetName1")
            Using wb As New XLWorkbook(FileName)
                For Each ws As IXLWorksheet In wb.Worksheets
                    dt.Rows.Add(ws.Name & "$", ws.Name)
                Next
            End Using
            Return dt
        End Function

        ''' <summary>The rows of a sheet below row HeaderRow, whose cells name the columns. Cells keep their
        ''' type (numbers as Double, dates as Date, text as String); an empty cell gives "".</summary>
        Public Function GetDataTable(ByVal FileName As String, ByVal SheetName As String, ByVal HeaderRow As Integer) As DataTable
            Dim dt As New DataTable
            Using wb As New XLWorkbook(FileName)
                Dim ws As IXLWorksheet = wb.Worksheet(SheetName.TrimEnd("$"c))
                Dim lastCol As Integer = ws.Row(HeaderRow).LastCellUsed().Address.ColumnNumber
                For c As Integer = 1 To lastCol
                    Dim name As String = ws.Cell(HeaderRow, c).GetString().Trim
                    If name = "" OrElse dt.Columns.Contains(name) Then name = "F" & c
                    dt.Columns.Add(name, GetType(Object))
                Next
                Dim lastRow As Integer = ws.LastRowUsed().RowNumber
                For r As Integer = HeaderRow + 1 To lastRow
                    Dim dr As DataRow = dt.NewRow
                    For c As Integer = 1 To lastCol
                        Dim cell As IXLCell = ws.Cell(r, c)
                        dr(c - 1) = If(cell.IsEmpty(), CObj(""), cell.Value)
                    Next
                    dt.Rows.Add(dr)
                Next
            End Using
            dt.AcceptChanges()
            Return dt
        End Function
    End Class
End Namespace
