Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Exam rooms (svPhongHoc with seats for an exam).</summary>
    Partial Public Class PhongHoc_BLL
        ''' <summary>
        ''' The rooms with exam seats, the exam's own rooms first and ticked (a save seats the
        ''' candidates again over the ticked rooms only), then the others largest first; while the
        ''' students placed (So_sv_da_xep) are fewer than the exam's candidates the rooms that take
        ''' the rest are ticked (Chon).
        ''' </summary>
        Public Function DanhSachPhongThi(ByVal clsTCThi As TochucThi_BLL, ByVal So_sv_da_xep As Integer) As DataTable
            Dim ID_thi As Integer = 0
            Dim So_sv As Integer = 0
            If clsTCThi IsNot Nothing AndAlso clsTCThi.Count > 0 Then
                ID_thi = clsTCThi.ToChucThi(0).ID_thi
                So_sv = clsTCThi.ToChucThi(0).dsChiTietSinhVien.Count
            End If
            Dim dt As DataTable = UDB.SelectTable("SELECT CASE WHEN x.ID_phong IS NULL THEN 'False' ELSE 'True' END AS Chon, p.ID_phong, p.Ten_phong, p.So_cho_thi FROM svPhongHoc p " & _
                "LEFT JOIN (SELECT DISTINCT ID_phong FROM svToChucThiPhong WHERE ID_thi=@ID_thi) x ON x.ID_phong=p.ID_phong WHERE p.So_cho_thi > 0 ORDER BY x.ID_phong IS NULL, p.So_cho_thi DESC, p.Ten_phong", New SqlParameter("@ID_thi", ID_thi))
            Dim con_lai As Integer = So_sv - So_sv_da_xep
            For Each r As DataRow In dt.Rows
                If con_lai <= 0 Then Exit For
                r("Chon") = "True"
                con_lai -= CInt(r("So_cho_thi"))
            Next
            dt.AcceptChanges()
            Return dt
        End Function
    End Class
End Namespace
