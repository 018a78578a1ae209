Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Students listed to retake subjects (svDanhSachHocLai), by term and retake class. A class list is comma separated; empty means every class.</summary>
    Partial Public Class DanhSachHocLai_BLL
        ''' <summary>
        ''' Shared start of the two subject-list queries. After the GROUP BY the callers append, it
        ''' gives one row per subject and retake class name, with the student count So_sv and the
        ''' largest class id and credit count in the group. It ends with a space and no closing
        ''' clause, so callers continue with AND.
        ''' </summary>
        Private Const Mon As String = "SELECT d.ID_mon, m.Ky_hieu, m.Ten_mon, d.Ten_lop_hoc_lai, MAX(d.ID_lop) AS ID_lop_hoc_lai, MAX(d.So_hoc_trinh) AS So_hoc_trinh, COUNT(*) AS So_sv" &
            " FROM svDanhSachHocLai d INNER JOIN svMonHoc m ON m.ID_mon = d.ID_mon INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv" &
            " WHERE d.Hoc_ky = @Hoc_ky AND d.Nam_hoc = @Nam_hoc "

        ''' <summary>The subjects and retake classes of the term with their number of students.</summary>
        Public Function Load_danh_sach_mon_hoc_lai(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dsID_lop As String) As DataTable
            ' A dsID_lop of "3,7" keeps students whose own class is 3 or 7, and a Nothing list is
            ' sent as empty, which skips the filter. The test is on the student's class s.ID_lop,
            ' not on the ID_lop stored in the retake row.
            Return UDB.SelectTable(Mon & "AND (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]))" &
                " GROUP BY d.ID_mon, m.Ky_hieu, m.Ten_mon, d.Ten_lop_hoc_lai ORDER BY m.Ten_mon, d.Ten_lop_hoc_lai",
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@dsID_lop", If(dsID_lop, "")))
        End Function

        ''' <summary>The retake classes of the subject in the term (subject 0: of every subject).</summary>
        Public Function Load_danh_sach_mon_hoc_lai_Ky(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_mon As Integer) As DataTable
            ' Uses the same grouping as the list by class but filters by subject instead, so
            ' ID_mon 0 returns every subject.
            Return UDB.SelectTable(Mon & "AND (@ID_mon = 0 OR d.ID_mon = @ID_mon) GROUP BY d.ID_mon, m.Ky_hieu, m.Ten_mon, d.Ten_lop_hoc_lai ORDER BY m.Ten_mon, d.Ten_lop_hoc_lai",
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_mon", ID_mon))
        End Function

        ''' <summary>
        ''' Gives one row per listed student for the subject in the term, led by a Chon column of 0,
        ''' in class-name then student-code order. Gender is 'Nữ' for ID_gioi_tinh 1 and 'Nam' for
        ''' anything else, including null. The LEFT JOIN keeps students with no class row, leaving
        ''' the class name null.
        ''' </summary>
        Public Function Load_danh_sach_sinh_vien_mon_hoc_lai(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal dsID_lop As String, ByVal ID_mon As Integer) As DataTable
            Return UDB.SelectTable("SELECT 0 AS Chon, d.ID_sv, d.ID_mon, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh," &
                " s.ID_lop, l.Ten_lop, m.Ky_hieu, m.Ten_mon, d.So_hoc_trinh, d.Ten_lop_hoc_lai, d.Ngay_cap_nhat" &
                " FROM svDanhSachHocLai d INNER JOIN svSinhVien s ON s.ID_sv = d.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop INNER JOIN svMonHoc m ON m.ID_mon = d.ID_mon" &
                " WHERE d.Hoc_ky = @Hoc_ky AND d.Nam_hoc = @Nam_hoc AND d.ID_mon = @ID_mon AND (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]))" &
                " ORDER BY l.Ten_lop, s.Ma_sv", New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc),
                New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@dsID_lop", If(dsID_lop, "")))
        End Function

        ''' <summary>True when the student is already listed for the subject in the term in the retake class.</summary>
        Public Function CheckExist_svDanhSachHocLai(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_sv As Integer, ByVal ID_mon As Integer, ByVal Ten_lop_hoc_lai As String) As Boolean
            ' Unlike Update and Delete, this match includes the retake class name as well as term,
            ' year, student and subject.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachHocLai WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_sv = @ID_sv AND ID_mon = @ID_mon AND Ten_lop_hoc_lai = @Ten_lop_hoc_lai",
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_mon", ID_mon),
                New SqlParameter("@Ten_lop_hoc_lai", Ten_lop_hoc_lai))) > 0
        End Function

        Public Function Insert_DanhSachHocLai(ByVal obj As DanhSachHocLai) As Integer
            ' Ngay_cap_nhat is stamped from the database clock. No duplicate check is made here;
            ' CheckExist_svDanhSachHocLai provides one.
            Return UDB.Execute("INSERT INTO svDanhSachHocLai (ID_sv, ID_mon, Hoc_ky, Nam_hoc, ID_lop, So_hoc_trinh, Ten_lop_hoc_lai, Ngay_cap_nhat)" &
                " VALUES (@ID_sv, @ID_mon, @Hoc_ky, @Nam_hoc, @ID_lop, @So_hoc_trinh, @Ten_lop_hoc_lai, LOCALTIMESTAMP)",
                New SqlParameter("@ID_sv", obj.ID_sv), New SqlParameter("@ID_mon", obj.ID_mon), New SqlParameter("@Hoc_ky", obj.Hoc_ky), New SqlParameter("@Nam_hoc", obj.Nam_hoc),
                New SqlParameter("@ID_lop", obj.ID_lop), New SqlParameter("@So_hoc_trinh", obj.So_hoc_trinh), New SqlParameter("@Ten_lop_hoc_lai", obj.Ten_lop_hoc_lai))
        End Function

        ''' <summary>
        ''' The term, year, student and subject arguments locate the rows, so changing any of them
        ''' takes a delete and an insert. Only the class, credit count and class name are taken from
        ''' obj, and Ngay_cap_nhat is restamped.
        ''' </summary>
        Public Function Update_DanhSachHocLai(ByVal obj As DanhSachHocLai, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_sv As Integer, ByVal ID_mon As Integer) As Integer
            Return UDB.Execute("UPDATE svDanhSachHocLai SET ID_lop = @ID_lop, So_hoc_trinh = @So_hoc_trinh, Ten_lop_hoc_lai = @Ten_lop_hoc_lai, Ngay_cap_nhat = LOCALTIMESTAMP" &
                " WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_sv = @ID_sv AND ID_mon = @ID_mon",
                New SqlParameter("@ID_lop", obj.ID_lop), New SqlParameter("@So_hoc_trinh", obj.So_hoc_trinh), New SqlParameter("@Ten_lop_hoc_lai", obj.Ten_lop_hoc_lai),
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_mon", ID_mon))
        End Function

        ''' <summary>
        ''' Removes the student's rows for the subject in the term, whatever their retake class
        ''' name.
        ''' </summary>
        Public Function Delete_DanhSachHocLai(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_sv As Integer, ByVal ID_mon As Integer) As Integer
            Return UDB.Execute("DELETE FROM svDanhSachHocLai WHERE Hoc_ky = @Hoc_ky AND Nam_hoc = @Nam_hoc AND ID_sv = @ID_sv AND ID_mon = @ID_mon",
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc), New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@ID_mon", ID_mon))
        End Function
    End Class
End Namespace
