Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Student records (svSinhVien) by student code.</summary>
    Partial Public Class HoSo_BLL
        Public Function CheckExist_MaSinhVien(ByVal Ma_sv As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svSinhVien WHERE Ma_sv = @Ma_sv", New SqlParameter("@Ma_sv", Ma_sv.Trim))) > 0
        End Function

        ''' <summary>The ID_sv of the student code, 0 when none.</summary>
        Public Function GetID_SV(ByVal Ma_sv As String) As Integer
            Dim o As Object = UDB.ExecuteScalar("SELECT ID_sv FROM svSinhVien WHERE Ma_sv = @Ma_sv", New SqlParameter("@Ma_sv", Ma_sv.Trim))
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            Return CInt(o)
        End Function

        Public Function Insert_HoSo(ByVal obj As HoSo) As Integer
            Return UDB.Execute("INSERT INTO svSinhVien (Ma_sv, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_tinh_ns, ID_doi_tuong_TC, Anh)" &
                " VALUES (@Ma_sv, @Ho_ten, @Ngay_sinh, @ID_gioi_tinh, @ID_tinh_ns, @ID_doi_tuong_TC, @Anh)",
                New SqlParameter("@Ma_sv", obj.Ma_sv), New SqlParameter("@Ho_ten", obj.Ho_ten), New SqlParameter("@Ngay_sinh", obj.Ngay_sinh),
                New SqlParameter("@ID_gioi_tinh", obj.ID_gioi_tinh), New SqlParameter("@ID_tinh_ns", obj.ID_tinh_ns), New SqlParameter("@ID_doi_tuong_TC", obj.ID_doi_tuong_TC),
                New SqlParameter("@Anh", If(obj.Anh Is Nothing OrElse obj.Anh.Length = 0, DBNull.Value, CObj(Convert.ToBase64String(obj.Anh)))))
        End Function
    End Class
End Namespace
