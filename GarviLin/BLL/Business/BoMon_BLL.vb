Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' Teaching departments (tkbBoMon), the subjects they own (svMonHoc.ID_bm) and their lecturers
    ''' (tkbBoMonGiangVien).
    ''' </summary>
    Partial Public Class BoMon_BLL
        ''' <summary>
        ''' So_mon counts the subjects whose svMonHoc.ID_bm points at the department, and
        ''' So_giang_vien counts its link rows in tkbBoMonGiangVien. Both are correlated subqueries
        ''' run per row, so a department with neither shows 0 and 0. So_nhom is the literal 0 on
        ''' every row.
        ''' </summary>
        Public Function DanhSachBoMon() As DataTable
            Return UDB.SelectTable("SELECT b.ID_bm, b.Ma_bo_mon, b.Bo_mon, b.ID_khoa," &
                " (SELECT COUNT(*) FROM svMonHoc m WHERE m.ID_bm = b.ID_bm) AS So_mon," &
                " (SELECT COUNT(*) FROM tkbBoMonGiangVien g WHERE g.ID_bm = b.ID_bm) AS So_giang_vien, 0 AS So_nhom" &
                " FROM tkbBoMon b ORDER BY b.Ma_bo_mon")
        End Function

        ''' <summary>
        ''' Only the key and the name, ordered by name rather than by code as DanhSachBoMon is.
        ''' </summary>
        Public Function DanhMucBoMon() As DataTable
            Return UDB.SelectTable("SELECT ID_bm, Bo_mon FROM tkbBoMon ORDER BY Bo_mon")
        End Function

        ''' <summary>
        ''' Chon is a bit column that is false on every row, giving a grid a tick column that starts
        ''' cleared.
        ''' </summary>
        Public Function DanhSachMonHoc(ByVal ID_bm As Integer) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, ID_mon, Ky_hieu, Ten_mon FROM svMonHoc WHERE ID_bm = @ID_bm ORDER BY Ten_mon", New SqlParameter("@ID_bm", ID_bm))
        End Function

        ''' <summary>
        ''' A subject counts as unassigned when its ID_bm is either 0 or NULL, so both markers are
        ''' tested.
        ''' </summary>
        Public Function DanhSachMonHoc_ChuaGanBoMon() As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, ID_mon, Ky_hieu, Ten_mon FROM svMonHoc WHERE ID_bm = 0 OR ID_bm IS NULL ORDER BY Ten_mon")
        End Function

        ''' <summary>
        ''' The inner join keeps only lecturers with a link row to ID_bm. The columns are the same
        ''' as DanhSachGiangVienChuaGanBoMon, so the two lists have one shape.
        ''' </summary>
        Public Function DanhSachGiangVien(ByVal ID_bm As Integer) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, g.ID_cb, g.Ma_cb, g.Ho_ten FROM tkbGiaoVien g INNER JOIN tkbBoMonGiangVien b ON b.ID_cb = g.ID_cb" &
                " WHERE b.ID_bm = @ID_bm ORDER BY g.Ho_ten", New SqlParameter("@ID_bm", ID_bm))
        End Function

        ''' <summary>
        ''' This is the complement of DanhSachGiangVien for the same ID_bm. It returns every
        ''' lecturer with no link to this department, including those linked only to other
        ''' departments.
        ''' </summary>
        Public Function DanhSachGiangVienChuaGanBoMon(ByVal ID_bm As Integer) As DataTable
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, g.ID_cb, g.Ma_cb, g.Ho_ten FROM tkbGiaoVien g" &
                " WHERE NOT EXISTS (SELECT 1 FROM tkbBoMonGiangVien b WHERE b.ID_cb = g.ID_cb AND b.ID_bm = @ID_bm) ORDER BY g.Ho_ten", New SqlParameter("@ID_bm", ID_bm))
        End Function

        ''' <summary>
        ''' The code is matched exactly across all departments. When a department is edited without
        ''' changing its code, it finds itself and reports True.
        ''' </summary>
        Public Function CheckExist_Bomon(ByVal Ma_bo_mon As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM tkbBoMon WHERE Ma_bo_mon = @Ma_bo_mon", New SqlParameter("@Ma_bo_mon", Ma_bo_mon))) > 0
        End Function

        ''' <summary>
        ''' When no row matches, the result is a new BoMon with its default field values rather than
        ''' Nothing, so a miss cannot be spotted by a Nothing test.
        ''' </summary>
        Public Function Load_BoMon(ByVal ID_bm As Integer) As BoMon
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM tkbBoMon WHERE ID_bm = @ID_bm", New SqlParameter("@ID_bm", ID_bm))
            Dim obj As New BoMon
            If dt.Rows.Count > 0 Then
                obj.ID_bm = dt.Rows(0)("ID_bm")
                ' The text fields go through ToString, so a NULL cell becomes an empty string.
                obj.Ma_bo_mon = dt.Rows(0)("Ma_bo_mon").ToString
                obj.Bo_mon = dt.Rows(0)("Bo_mon").ToString
                obj.ID_khoa = dt.Rows(0)("ID_khoa")
            End If
            Return obj
        End Function

        Public Function Insert_BoMon(ByVal obj As BoMon) As Integer
            ' ID_bm is not sent; the table supplies the new key.
            Return UDB.Execute("INSERT INTO tkbBoMon (Ma_bo_mon, Bo_mon, ID_khoa) VALUES (@Ma_bo_mon, @Bo_mon, @ID_khoa)",
                New SqlParameter("@Ma_bo_mon", obj.Ma_bo_mon), New SqlParameter("@Bo_mon", obj.Bo_mon), New SqlParameter("@ID_khoa", obj.ID_khoa))
        End Function

        Public Function Update_BoMon(ByVal obj As BoMon) As Integer
            ' The row is chosen by obj.ID_bm, and that key is never rewritten; only code, name and
            ' faculty change.
            Return UDB.Execute("UPDATE tkbBoMon SET Ma_bo_mon = @Ma_bo_mon, Bo_mon = @Bo_mon, ID_khoa = @ID_khoa WHERE ID_bm = @ID_bm",
                New SqlParameter("@Ma_bo_mon", obj.Ma_bo_mon), New SqlParameter("@Bo_mon", obj.Bo_mon), New SqlParameter("@ID_khoa", obj.ID_khoa), New SqlParameter("@ID_bm", obj.ID_bm))
        End Function

        ''' <summary>A department that still owns subjects or lecturers stays: 1 deleted, 0 kept.</summary>
        Public Function Delete_BoMon(ByVal ID_bm As Integer) As Integer
            ' The two NOT EXISTS guards sit in the same statement as the delete. No separate check
            ' call is needed, and nothing can slip in between a check and the delete.
            Return UDB.Execute("DELETE FROM tkbBoMon WHERE ID_bm = @ID_bm AND NOT EXISTS (SELECT 1 FROM svMonHoc WHERE ID_bm = @ID_bm)" &
                " AND NOT EXISTS (SELECT 1 FROM tkbBoMonGiangVien WHERE ID_bm = @ID_bm)", New SqlParameter("@ID_bm", ID_bm))
        End Function
    End Class
End Namespace
