Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The students of a list of classes (svSinhVien) and their portal accounts.</summary>
    Partial Public Class DanhSachSinhVien_BLL
        Protected mdsID_lop As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_lop As String, ByVal Ra_truong As Boolean)
            mdsID_lop = dsID_lop
        End Sub

        Protected Shared Function Lop(ByVal dsID_lop As String) As SqlParameter
            Return New SqlParameter("@dsID_lop", If(dsID_lop, ""))
        End Function

        Public Function Load_List_DanhSachSinhVien_List(ByVal dsID_lop As String) As DataTable
            Return UDB.SelectTable("SELECT FALSE AS Chon, s.ID_sv, s.ID_lop, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.Email, s.Mat_khau, s.Mat_khau_phu_huynh, " & _
                "(s.Active = 1) AS Active, l.Ten_lop, l.Khoa_hoc, k.Ten_khoa FROM svSinhVien s JOIN svLop l ON l.ID_lop = s.ID_lop " & _
                "LEFT JOIN svKhoa k ON k.ID_khoa = l.ID_khoa WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::integer[]) ORDER BY l.Ten_lop, s.Ma_sv", Lop(dsID_lop))
        End Function

        ''' <summary>The students of the classes this object was made for.</summary>
        Public Function Danh_sach_sinh_vien() As DataTable
            ' Chon is the tick of the lists; ID_dt is the class's programme, ID_dt2 the second-major programme (0 when none): the marks forms enter marks on one or the other.
            Return UDB.SelectTable("SELECT FALSE AS Chon, s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, s.ID_lop, l.Ten_lop, l.ID_he, l.ID_khoa, l.Khoa_hoc, l.ID_dt, " & _
                "COALESCE((SELECT MIN(n.ID_dt2) FROM svDanhSachNganh2 n WHERE n.ID_sv = s.ID_sv AND n.Ngung_hoc = 0 AND n.Thoi_hoc = 0), 0) AS ID_dt2 " & _
                "FROM svSinhVien s JOIN svLop l ON l.ID_lop = s.ID_lop " & _
                "WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::integer[]) ORDER BY l.Ten_lop, s.Ma_sv", Lop(mdsID_lop))
        End Function

        Public Function Update_DanhSachSinhVien_QuyenTruyCap(ByVal obj As DanhSachSinhVien) As Integer
            Return UDB.Execute("UPDATE svSinhVien SET Mat_khau = @Mat_khau, Mat_khau_phu_huynh = @Mat_khau_phu_huynh, Active = @Active " & _
                "WHERE ID_sv = @ID_sv AND ID_lop = @ID_lop", New SqlParameter("@Mat_khau", obj.Mat_khau), _
                New SqlParameter("@Mat_khau_phu_huynh", obj.Mat_khau_phu_huynh), New SqlParameter("@Active", obj.Active), _
                New SqlParameter("@ID_sv", obj.ID_sv), New SqlParameter("@ID_lop", obj.ID_lop))
        End Function

        ''' <summary>Puts the student with code Ma_sv into class ID_lop, adding him when he is new;
        ''' returns 1 for a new student, 0 for one already known.</summary>
        Public Function Insert_SinhVien_Lop(ByVal Ma_sv As String, ByVal Ho_ten As String, ByVal Ngay_sinh As Object, ByVal Email As String, ByVal ID_lop As Integer) As Integer
            Dim n As Integer = UDB.Execute("UPDATE svSinhVien SET Ho_ten = @Ho_ten, Ngay_sinh = @Ngay_sinh, Email = @Email, ID_lop = @ID_lop WHERE Ma_sv = @Ma_sv", _
                New SqlParameter("@Ho_ten", Ho_ten), New SqlParameter("@Ngay_sinh", Ngay_sinh), New SqlParameter("@Email", Email), _
                New SqlParameter("@ID_lop", ID_lop), New SqlParameter("@Ma_sv", Ma_sv))
            If n > 0 Then Return 0
            UDB.Execute("INSERT INTO svSinhVien (Ma_sv, Ho_ten, Ngay_sinh, Email, ID_lop) VALUES (@Ma_sv, @Ho_ten, @Ngay_sinh, @Email, @ID_lop)", _
                New SqlParameter("@Ma_sv", Ma_sv), New SqlParameter("@Ho_ten", Ho_ten), New SqlParameter("@Ngay_sinh", Ngay_sinh), _
                New SqlParameter("@Email", Email), New SqlParameter("@ID_lop", ID_lop))
            Return 1
        End Function
    End Class
End Namespace
