Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class ReportView_BLL
        ''' <summary>Stores the layout text of a report under its name (replacing the one stored).</summary>
        Public Function Update_ReportNote(ByVal ReportName As String, ByVal Noi_dung As String) As Integer
            Return UDB.Execute("INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES (@Ten, @Noi_dung) ON CONFLICT (Ten_bao_cao) DO UPDATE SET Noi_dung = EXCLUDED.Noi_dung",
                New SqlParameter("@Ten", ReportName), New SqlParameter("@Noi_dung", Noi_dung))
        End Function
    End Class
End Namespace
