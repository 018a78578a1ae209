Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The change log of marks (svDiemLog): additions, changes and deletions of component and exam marks.</summary>
    Partial Public Class DiemLog_BLL
        ''' <summary>Log rows of one kind and action for a subject (0 all), the classes (dsID_lop, "0" all) and a student code or name part.</summary>
        Protected Function Tra_cuu(ByVal Loai As String, ByVal Hanh_dong As String, ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String) As DataTable
            ' Loai and Hanh_dong select one log stream. dsID_lop "" or "0" means every class,
            ' otherwise it is a comma list such as "2,5"; the OR is needed because "" gives an
            ' empty array and "0" alone would match only class 0. Ma_sv "" keeps all students;
            ' otherwise it matches an exact code or any name containing the text, ignoring case.
            ' Inner joins drop logs whose mark, student or subject is gone. The same log values
            ' appear under several aliases, so grids using either column naming read one result.
            ' Newest entries come first.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, s.Ma_sv, s.Ho_ten, l.Ten_lop, m.Ten_mon, t.Ten_thanh_phan, g.Lan AS Lan_thi, g.Hoc_ky, g.Nam_hoc, g.Hoc_ky AS Hoc_ky_tp, g.Nam_hoc AS Nam_hoc_tp, " & _
                "g.Diem_moi AS Diem, g.Diem_cu, g.Diem_moi AS Diem_thi, g.Diem_cu AS Diem_thi_cu, g.UserName AS CreateUserName, g.Thoi_gian AS CreateDate, g.UserName AS ModifyUserName, g.Thoi_gian AS ModifyDate " & _
                "FROM svDiemLog g INNER JOIN svDiem d ON d.ID_diem=g.ID_diem INNER JOIN svSinhVien s ON s.ID_sv=d.ID_sv LEFT JOIN svLop l ON l.ID_lop=s.ID_lop " & _
                "INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon LEFT JOIN svThanhPhanMon t ON t.ID_thanh_phan=g.ID_thanh_phan " & _
                "WHERE g.Loai=@Loai AND g.Hanh_dong=@Hanh_dong AND (d.ID_mon=@ID_mon OR @ID_mon=0) AND (s.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[]) OR @dsID_lop IN ('', '0')) " & _
                "AND (@Ma_sv='' OR s.Ma_sv=@Ma_sv OR s.Ho_ten ILIKE '%' || @Ma_sv || '%') ORDER BY g.Thoi_gian DESC", _
                New SqlParameter("@Loai", Loai), New SqlParameter("@Hanh_dong", Hanh_dong), New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@dsID_lop", If(dsID_lop, "")), New SqlParameter("@Ma_sv", If(Ma_sv, "")))
        End Function

        Public Function TraCuuDiemThanhPhanThem(ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String) As DataTable
            ' Fixed to component marks ("ThanhPhan") that were added ("Them"). The five wrappers
            ' below differ only in these two strings, which must match the values stored in
            ' svDiemLog.
            Return Tra_cuu("ThanhPhan", "Them", ID_mon, dsID_lop, Ma_sv)
        End Function

        Public Function TraCuuDiemThanhPhanSua(ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String) As DataTable
            ' Component marks that were changed ("Sua").
            Return Tra_cuu("ThanhPhan", "Sua", ID_mon, dsID_lop, Ma_sv)
        End Function

        Public Function TraCuuDiemThanhPhanXoa(ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String) As DataTable
            ' Component marks that were deleted ("Xoa").
            Return Tra_cuu("ThanhPhan", "Xoa", ID_mon, dsID_lop, Ma_sv)
        End Function

        Public Function TraCuuDiemThiThem(ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String) As DataTable
            ' Exam marks ("Thi") that were added.
            Return Tra_cuu("Thi", "Them", ID_mon, dsID_lop, Ma_sv)
        End Function

        Public Function TraCuuDiemThiSua(ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String) As DataTable
            ' Exam marks that were changed.
            Return Tra_cuu("Thi", "Sua", ID_mon, dsID_lop, Ma_sv)
        End Function

        Public Function TraCuuDiemThiXoa(ByVal ID_mon As Integer, ByVal dsID_lop As String, ByVal Ma_sv As String) As DataTable
            ' Exam marks that were deleted.
            Return Tra_cuu("Thi", "Xoa", ID_mon, dsID_lop, Ma_sv)
        End Function
    End Class
End Namespace
