Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Bonus points over the whole course (svDiemThuongToanKhoa) of the students of classes dsID_lop.</summary>
    Partial Public Class DiemThuongToanKhoa_BLL
        ''' <summary>
        ''' Comma-separated class IDs, such as "3,7". The parameterless constructor leaves "0", so
        ''' Load_DiemThuongToanKhoa then matches only students whose ID_lop is 0.
        ''' </summary>
        Protected mdsID_lop As String = "0"

        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_lop As String)
            mdsID_lop = dsID_lop
        End Sub

        ''' <summary>The students of the classes with their bonus, if any.</summary>
        Public Function Load_DiemThuongToanKhoa() As DataTable
            ' string_to_array splits the list and ::int[] casts it, so "3,7" selects the students
            ' of classes 3 and 7. The LEFT JOIN keeps students who have no bonus row; for them
            ' Diem is null, Ly_do is '' and Locked is false.
            Return UDB.SelectTable("SELECT s.ID_sv, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, l.Ten_lop, b.Diem, COALESCE(b.Ly_do,'') AS Ly_do, COALESCE(b.Locked,0)<>0 AS Locked " & _
                "FROM svSinhVien s INNER JOIN svLop l ON l.ID_lop=s.ID_lop LEFT JOIN svDiemThuongToanKhoa b ON b.ID_sv=s.ID_sv " & _
                "WHERE s.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[]) ORDER BY l.Ten_lop, s.Ma_sv", New SqlParameter("@dsID_lop", mdsID_lop))
        End Function

        ''' <summary>The list of the classes for the grid, the view the grid shows (Nothing at first) being replaced.</summary>
        Public Function Load_DiemThuongToanKhoa(ByVal dvDangHien As DataView) As DataView
            Dim dt As DataTable = Load_DiemThuongToanKhoa()
            ' Marks every loaded row Unchanged, so rows edited later in the grid show up as
            ' Modified.
            dt.AcceptChanges()
            Return dt.DefaultView
        End Function

        Public Function CheckExist_svDiemThuongToanKhoa(ByVal ID_sv As Integer) As Boolean
            ' COUNT(*) comes back as a number that CInt converts; the result is true when the
            ' student has one or more bonus rows.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDiemThuongToanKhoa WHERE ID_sv=@ID_sv", New SqlParameter("@ID_sv", ID_sv))) > 0
        End Function

        Public Function Insert_DiemThuongToanKhoa(ByVal o As DiemThuongToanKhoa) As Integer
            Return UDB.Execute("INSERT INTO svDiemThuongToanKhoa (ID_sv, Diem, Ly_do) VALUES (@ID_sv, @Diem, @Ly_do)", New SqlParameter("@ID_sv", o.ID_sv), New SqlParameter("@Diem", o.Diem), New SqlParameter("@Ly_do", If(o.Ly_do, "")))
        End Function

        Public Function Update_DiemThuongToanKhoa(ByVal o As DiemThuongToanKhoa) As Integer
            ' Only unlocked rows change. For a locked or missing row the result is 0, which the
            ' caller can check.
            Return UDB.Execute("UPDATE svDiemThuongToanKhoa SET Diem=@Diem, Ly_do=@Ly_do WHERE ID_sv=@ID_sv AND Locked=0", New SqlParameter("@ID_sv", o.ID_sv), New SqlParameter("@Diem", o.Diem), New SqlParameter("@Ly_do", If(o.Ly_do, "")))
        End Function

        Public Function Delete_DiemThuongToanKhoa(ByVal ID_sv As Integer) As Integer
            ' The update's lock rule applies here too: a locked bonus row is kept and the result
            ' is 0.
            Return UDB.Execute("DELETE FROM svDiemThuongToanKhoa WHERE ID_sv=@ID_sv AND Locked=0", New SqlParameter("@ID_sv", ID_sv))
        End Function
    End Class
End Namespace
