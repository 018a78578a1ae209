Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>The students ticked (Chon) in a review list.</summary>
    Partial Public Class DanhSachXetLenLop_BLL
        ''' <summary>
        ''' Takes a view so that the caller's current filter and sort decide which rows are scanned.
        ''' ToTable copies only the rows the view shows, and the table overload then picks the
        ''' ticked ones.
        ''' </summary>
        Public Function Danh_sach_sinh_vien_chon(ByVal dv As DataView) As DataTable
            Return Danh_sach_sinh_vien_chon(dv.ToTable())
        End Function

        Public Function Danh_sach_sinh_vien_chon(ByVal dt As DataTable) As DataTable
            ' Clone copies the columns but no rows, so the result has the input's schema and
            ' starts empty. An input with no ticked rows returns an empty table, not Nothing.
            Dim kq As DataTable = dt.Clone()
            For Each r As DataRow In dt.Rows
                ' Deleted rows are skipped first because reading their fields throws. The DBNull
                ' test must come before CBool, which cannot convert DBNull. Example: Chon values
                ' True, False and DBNull copy only the first row, and ImportRow keeps its values
                ' and row state.
                If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("Chon")) AndAlso CBool(r("Chon")) Then kq.ImportRow(r)
            Next
            Return kq
        End Function

        ''' <summary>Records the decision (Loai_qd 1 suspension, 2 dismissal) for the student.</summary>
        Public Function Insert_QuyetDinhThoiHoc(ByVal ID_sv As Integer, ByVal Loai_qd As Integer, ByVal So_qd As String, ByVal Ngay_qd As Date, ByVal Noi_dung As String, ByVal UserName As String) As Integer
            ' Ngay_tao comes from the database clock (LOCALTIMESTAMP), not the client's clock. The
            ' result is whatever UDB.Execute reports.
            Return UDB.Execute("INSERT INTO svQuyetDinhThoiHoc (ID_sv, Loai_qd, So_qd, Ngay_qd, Noi_dung, UserName, Ngay_tao) VALUES (@ID_sv, @Loai_qd, @So_qd, @Ngay_qd, @Noi_dung, @UserName, LOCALTIMESTAMP)",
                New SqlParameter("@ID_sv", ID_sv), New SqlParameter("@Loai_qd", Loai_qd), New SqlParameter("@So_qd", So_qd), New SqlParameter("@Ngay_qd", Ngay_qd),
                New SqlParameter("@Noi_dung", Noi_dung), New SqlParameter("@UserName", UserName))
        End Function

        Public Function Delete_QuyetDinhThoiHoc(ByVal ID_qd As Integer) As Integer
            ' Removes one decision by its own ID_qd, not by student.
            Return UDB.Execute("DELETE FROM svQuyetDinhThoiHoc WHERE ID_qd = @ID_qd", New SqlParameter("@ID_qd", ID_qd))
        End Function

        ''' <summary>The decisions on the students of the classes, newest first.</summary>
        Public Function Load_QuyetDinhThoiHoc_List(ByVal dsID_lop As String) As DataTable
            ' Chon starts false on each row to back a tick column, and any Loai_qd other than 1 is
            ' labelled 'Thôi học'. Passing Nothing or "" lists every class, while "3,7" keeps
            ' classes 3 and 7. The inner join drops decisions with no student; the left join keeps
            ' students with no class row, with Ten_lop null.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, q.*, CASE q.Loai_qd WHEN 1 THEN 'Ngừng học' ELSE 'Thôi học' END AS Ten_loai, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.Ten_lop" &
                " FROM svQuyetDinhThoiHoc q INNER JOIN svSinhVien s ON s.ID_sv = q.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
                " WHERE (@dsID_lop = '' OR s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[])) ORDER BY q.Ngay_qd DESC, s.Ma_sv", New SqlParameter("@dsID_lop", If(dsID_lop, "")))
        End Function
    End Class
End Namespace
