Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Students listed to resit subjects to improve their marks (svDanhSachThiCaiThien), by term. A class list is comma separated; empty means every class.</summary>
    Partial Public Class DanhSachThiCaiThien_BLL
        ''' <summary>The subjects of the term with their number of listed students.</summary>
        Public Function Load_danh_sach_mon_thi_cai_thien(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dsID_lop As String) As DataTable
            ' One row per subject; So_sv counts the listed students of the term. MAX over
            ' So_hoc_trinh only satisfies the grouping, since each ID_mon has one svMonHoc row. A
            ' null list becomes '', and then the @dsID_lop = '' test lets every class through.
            ' "5,9" keeps only students of classes 5 and 9.
            Return UDB.SelectTable("SELECT d.ID_mon, m.Ky_hieu, m.Ten_mon, MAX(m.So_hoc_trinh) AS So_hoc_trinh, COUNT(*) AS So_sv" &
                " FROM svDanhSachThiCaiThien d INNER JOIN svMonHoc m ON m.ID_mon = d.ID_mon INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv" &
                " WHERE d.Hoc_ky = @Hoc_ky AND d.Nam_hoc = @Nam_hoc AND (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]))" &
                " GROUP BY d.ID_mon, m.Ky_hieu, m.Ten_mon ORDER BY m.Ten_mon",
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@dsID_lop", If(dsID_lop, "")))
        End Function

        Public Function Load_danh_sach_sinh_vien_mon_thi_cai_thien(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dsID_lop As String, ByVal ID_mon As Integer) As DataTable
            ' Chon here is an integer 0, not a bit. ID_gioi_tinh 1 gives 'Nữ'; any other value,
            ' null included, gives 'Nam'. The LEFT JOIN on svLop keeps students whose class row is
            ' missing, with a null Ten_lop. The class filter follows the same empty-means-all rule
            ' as the subject list.
            Return UDB.SelectTable("SELECT 0 AS Chon, d.ID_sv, d.ID_mon, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh," &
                " s.ID_lop, l.Ten_lop, m.Ky_hieu, m.Ten_mon, m.So_hoc_trinh, d.Ngay_cap_nhat" &
                " FROM svDanhSachThiCaiThien d INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop INNER JOIN svMonHoc m ON m.ID_mon = d.ID_mon" &
                " WHERE d.Hoc_ky = @Hoc_ky AND d.Nam_hoc = @Nam_hoc AND d.ID_mon = @ID_mon AND (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]))" &
                " ORDER BY l.Ten_lop, s.Ma_sv", New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc),
                New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@dsID_lop", If(dsID_lop, "")))
        End Function

        Public Function CheckExist_svDanhSachThiCaiThien(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_sv As Integer, ByVal ID_mon As Integer) As Boolean
            ' The key of an entry is term, year, student and subject; any matching row gives True.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachThiCaiThien WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_sv = @ID_sv AND ID_mon = @ID_mon",
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_mon", ID_mon))) > 0
        End Function

        Public Function Insert_DanhSachThiCaiThien(ByVal obj As DanhSachThiCaiThien) As Integer
            ' So_hoc_trinh is taken from obj, not from svMonHoc, so a listed credit count may
            ' differ from the subject's. Ngay_cap_nhat is set by the database clock.
            Return UDB.Execute("INSERT INTO svDanhSachThiCaiThien (ID_sv, ID_mon, Hoc_ky, Nam_hoc, So_hoc_trinh, Ngay_cap_nhat) VALUES (@ID_sv, @ID_mon, @Hoc_ky, @Nam_hoc, @So_hoc_trinh, LOCALTIMESTAMP)",
                New SqlParameter("@ID_sv", obj.ID_sv), New SqlParameter("@ID_mon", obj.ID_mon), New SqlParameter("@Hoc_ky", obj.Hoc_ky), New SqlParameter("@Nam_hoc", obj.Nam_hoc),
                New SqlParameter("@So_hoc_trinh", obj.So_hoc_trinh))
        End Function

        Public Function Update_DanhSachThiCaiThien(ByVal obj As DanhSachThiCaiThien, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_sv As Integer, ByVal ID_mon As Integer) As Integer
            ' The key comes from the separate arguments, so any key values in obj are ignored.
            ' Only the credits and the update time change.
            Return UDB.Execute("UPDATE svDanhSachThiCaiThien SET So_hoc_trinh = @So_hoc_trinh, Ngay_cap_nhat = LOCALTIMESTAMP WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_sv = @ID_sv AND ID_mon = @ID_mon",
                New SqlParameter("@So_hoc_trinh", obj.So_hoc_trinh), New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc),
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_mon", ID_mon))
        End Function

        Public Function Delete_DanhSachThiCaiThien(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_sv As Integer, ByVal ID_mon As Integer) As Integer
            ' Removes the student's entry for that subject in that term and year.
            Return UDB.Execute("DELETE FROM svDanhSachThiCaiThien WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_sv = @ID_sv AND ID_mon = @ID_mon",
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_mon", ID_mon))
        End Function
    End Class
End Namespace
