Namespace GarviLin.UniLibrary
    Partial Public Class ExportToExcel
        ''' <summary>
        ''' Writes a flex grid (a DataGridView) under the titles, as ExportFromDataGridViewToExcel
        ''' does: its shown columns from row Row, column Col. The layout flag and the two names
        ''' are the callers' options of the original export, kept for their form.
        ''' </summary>
        Public Function ExportFromC1flexgridToExcel(ByVal grd As DataGridView, ByVal Titles As ArrayList, ByVal Row As Integer, ByVal Col As Integer,
                                                    ByVal Gop_tieu_de As Boolean, ByVal FontName As String, ByVal FontSize As Integer,
                                                    ByVal Ten_file As String, ByVal Ten_sheet As String) As String
            Return ExportFromDataGridViewToExcel(grd, Titles, Row, Col, FontName, FontSize)
        End Function
    End Class
End Namespace
