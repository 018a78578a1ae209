Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The class lists of the marks part: students with sex, faculty and cohort; counts by
    ''' sex; and the students who left (Active 0) for their transcripts.</summary>
    Partial Public Class DanhSachSinhVien_BLL
        Private Const SinhVien As String = "SELECT CAST(0 AS bit) AS Chon, s.ID_sv, s.ID_lop, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh," &
            " l.Ten_lop, l.Khoa_hoc, l.ID_dt, k.Ten_khoa, cn.Chuyen_nganh AS Nganh_hoc, reverse(split_part(reverse(s.Ho_ten), ' ', 1)) AS Ten," &
            " reverse(split_part(reverse(s.Ho_ten), ' ', 1)) || ' ' || s.Ho_ten AS Hoten_order" &
            " FROM svSinhVien s JOIN svLop l ON l.ID_lop = s.ID_lop LEFT JOIN svKhoa k ON k.ID_khoa = l.ID_khoa LEFT JOIN svChuyenNganh cn ON cn.ID_chuyen_nganh = l.ID_chuyen_nganh" &
            " WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::integer[]) "

        ''' <summary>The students of the classes; Thoi_hoc True gives those who left, False those still on the list.</summary>
        Public Function Load_DanhSachSinhVien_List(ByVal dsID_lop As String, ByVal Thoi_hoc As Boolean) As DataTable
            Return UDB.SelectTable(SinhVien & "AND s.Active = @Active ORDER BY l.Ten_lop, s.Ma_sv", Lop(dsID_lop), New SqlParameter("@Active", If(Thoi_hoc, 0, 1)))
        End Function

        Public Function Danh_sach_sinh_vien_ThoiHoc_bang_diem(ByVal dsID_lop As String) As DataTable
            Return Load_DanhSachSinhVien_List(dsID_lop, True)
        End Function

        Public Function So_sv_nam(ByVal dv As DataView) As Integer
            Return dv.ToTable().Select("Gioi_tinh = 'Nam'").Length
        End Function

        Public Function So_sv_nu(ByVal dv As DataView) As Integer
            Return dv.ToTable().Select("Gioi_tinh = 'Nữ'").Length
        End Function
    End Class
End Namespace
