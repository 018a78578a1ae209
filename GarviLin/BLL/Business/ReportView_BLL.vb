Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Stored report layouts by name (svBaoCaoNoiDung).</summary>
    Partial Public Class ReportView_BLL
        ''' <summary>The layout text of a report, "" when none is stored.</summary>
        Public Function LoadReportNote(ByVal ReportName As String) As String
            Dim o As Object = UDB.ExecuteScalar("SELECT Noi_dung FROM svBaoCaoNoiDung WHERE Ten_bao_cao=@Ten", New SqlParameter("@Ten", ReportName))
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            Return o.ToString()
        End Function
    End Class
End Namespace
