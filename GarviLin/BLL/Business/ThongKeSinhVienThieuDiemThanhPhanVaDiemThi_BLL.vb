Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Business

Namespace GarviLin.BLL.Business
    ''' <summary>Students of classes missing component or exam marks of a subject in a term, and those past an elective group.</summary>
    Partial Public Class ThongKeSinhVienThieuDiemThanhPhanVaDiemThi_BLL
        Protected Shared Function Noi(ByVal a() As SqlParameter, ByVal ParamArray b() As SqlParameter) As SqlParameter()
            Dim l As New List(Of SqlParameter)(a)
            l.AddRange(b)
            Return l.ToArray()
        End Function

        ''' <summary>Students with a mark record of the subject in the term but no component mark.</summary>
        Public Function ThongKe_SinhVienThieuDiemThanhPhan_Load_List(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Object, ByVal ID_mon As Integer) As DataTable
            Return UDB.SelectTable("SELECT sv.*, 'Thiếu điểm thành phần' AS Ghi_chu FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv " & _
                "WHERE d.ID_mon=@ID_mon AND d.Hoc_ky=@Hoc_ky AND d.Nam_hoc=@Nam_hoc AND NOT EXISTS (SELECT 1 FROM svDiemThanhPhan tp WHERE tp.ID_diem=d.ID_diem) ORDER BY sv.Ma_sv", _
                Noi(DiemMonHoc.P_Lop(DiemMonHoc.Lop_chon(objLop)), New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc)))
        End Function

        ''' <summary>Students with a mark record of the subject in the term but no exam mark.</summary>
        Public Function ThongKe_SinhVienThieuDiemThi_Load_List(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal objLop As Object, ByVal ID_mon As Integer) As DataTable
            Return UDB.SelectTable("SELECT sv.*, 'Thiếu điểm thi' AS Ghi_chu FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv " & _
                "WHERE d.ID_mon=@ID_mon AND d.Hoc_ky=@Hoc_ky AND d.Nam_hoc=@Nam_hoc AND NOT EXISTS (SELECT 1 FROM svDiemThi t WHERE t.ID_diem=d.ID_diem) ORDER BY sv.Ma_sv", _
                Noi(DiemMonHoc.P_Lop(DiemMonHoc.Lop_chon(objLop)), New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc)))
        End Function

        ''' <summary>
        ''' Subjects of an elective group a student took beyond what the group needs: in each group
        ''' (Nhom_tu_chon) every subject after the group's credits are reached, weakest marks last.
        ''' </summary>
        Public Function ThongKe_SinhVienHocVuotMon_NhomTuChon_Load_List(ByVal objLop As Object) As DataTable
            Return UDB.SelectTable("SELECT * FROM (SELECT sv.ID_sv, sv.Ma_sv, sv.Ho_ten, sv.Ten_lop, d.ID_mon, d.ID_dt, m.Ky_hieu, m.Ten_mon, c.Nhom_tu_chon, c.So_hoc_trinh, d.TBCHP, d.Ghi_chu_hp, " & _
                "ROW_NUMBER() OVER (PARTITION BY d.ID_sv, d.ID_dt, c.Nhom_tu_chon ORDER BY d.TBCHP DESC) AS Thu_tu, " & _
                "(SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet x WHERE x.ID_dt=d.ID_dt AND x.Nhom_tu_chon=c.Nhom_tu_chon AND x.Tu_chon=1) AS So_mon_nhom " & _
                "FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv INNER JOIN svDiem d ON d.ID_sv=sv.ID_sv INNER JOIN svChuongTrinhDaoTaoChiTiet c ON c.ID_dt=d.ID_dt AND c.ID_mon=d.ID_mon " & _
                "INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon WHERE c.Tu_chon=1 AND c.Nhom_tu_chon>0 AND d.Dat=1) x " & _
                "WHERE x.Thu_tu > (SELECT COALESCE(MIN(y.So_mon_chon),1) FROM svChuongTrinhDaoTaoNhomTuChon y WHERE y.ID_dt=x.ID_dt AND y.Nhom_tu_chon=x.Nhom_tu_chon) ORDER BY x.Ma_sv, x.Nhom_tu_chon", _
                DiemMonHoc.P_Lop(DiemMonHoc.Lop_chon(objLop)))
        End Function
    End Class
End Namespace
