Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Teachers (tkbGiaoVien), their portal accounts and the classes they teach each subject to.</summary>
    Partial Public Class GiangVien_BLL
        ''' <summary>The teachers with their accounts, as read (unchanged rows): the caller saves those edited since.</summary>
        Public Function DanhSachGiaoVienList() As DataTable
            ' CASE gives 'Nữ' for ID_gioi_tinh 1 and 'Nam' for any other value, null included. The
            ' LEFT JOIN to tkbBoMonGiangVien yields one row per department link, so a teacher with
            ' two links appears twice, and one with none appears once with ID_bm null.
            Dim dt As DataTable = UDB.SelectTable("SELECT g.ID_cb, g.Ma_cb, g.Ten, g.Ho_ten, g.Ngay_sinh, g.ID_gioi_tinh, CASE g.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh, " & _
                "g.So_dien_thoai, g.Dia_chi_lien_he, k.Ten_khoa, g.ID_hoc_ham, hh.Hoc_ham, g.ID_hoc_vi, hv.Hoc_vi, g.ID_chuc_danh, cd.Chuc_danh, g.ID_chuc_vu, cv.Chuc_vu, " & _
                "g.Not_active, g.Co_huu, g.Thinh_giang, g.Kiem_giang, " & _
                "g.Ten_dang_nhap, g.Mat_khau, g.Locked, g.Email, g.ID_khoa, bg.ID_bm FROM tkbGiaoVien g " & _
                "LEFT JOIN svKhoa k ON k.ID_khoa = g.ID_khoa LEFT JOIN tkbBoMonGiangVien bg ON bg.ID_cb = g.ID_cb LEFT JOIN svHocHam hh ON hh.ID_hoc_ham = g.ID_hoc_ham " & _
                "LEFT JOIN svHocVi hv ON hv.ID_hoc_vi = g.ID_hoc_vi LEFT JOIN svChucDanh cd ON cd.ID_chuc_danh = g.ID_chuc_danh " & _
                "LEFT JOIN svChucVu cv ON cv.ID_chuc_vu = g.ID_chuc_vu ORDER BY g.Ho_ten")
            ' Rows become Unchanged, so after the user edits the grid, the rows whose RowState is
            ' Modified are the ones to save.
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function Load_GiangVienMonDay(ByVal ID_cb As Integer) As DataTable
            ' Chon is a boolean column, false on each row, that the grid can tick. Only subjects
            ' already linked to the teacher come back, ordered by name.
            Return UDB.SelectTable("SELECT FALSE AS Chon, m.ID_mon, m.Ky_hieu, m.Ten_mon, gm.ID_bm FROM tkbGiaoVienMonDay gm " & _
                "JOIN svMonHoc m ON m.ID_mon = gm.ID_mon WHERE gm.ID_cb = @ID_cb ORDER BY m.Ten_mon", New SqlParameter("@ID_cb", ID_cb))
        End Function

        Public Function Load_GiangVienMonLop(ByVal ID_cb As Integer, ByVal ID_mon As Integer) As DataView
            ' The classes the teacher has for one subject, with term and school year. The table's
            ' DefaultView is returned so the caller can sort or filter it.
            Return UDB.SelectTable("SELECT FALSE AS Chon, l.ID_lop, l.Ten_lop, gl.Hoc_ky, gl.Nam_hoc FROM tkbGiaoVienMonLop gl " & _
                "JOIN svLop l ON l.ID_lop = gl.ID_lop WHERE gl.ID_cb = @ID_cb AND gl.ID_mon = @ID_mon ORDER BY l.Ten_lop", _
                New SqlParameter("@ID_cb", ID_cb), New SqlParameter("@ID_mon", ID_mon)).DefaultView
        End Function

        Public Function Delete_GiangVienMonLop_Mon(ByVal ID_cb As Integer, ByVal ID_mon As Integer) As Integer
            ' Clears every class of that subject for the teacher; the next method removes a single
            ' class.
            Return UDB.Execute("DELETE FROM tkbGiaoVienMonLop WHERE ID_cb = @ID_cb AND ID_mon = @ID_mon", _
                New SqlParameter("@ID_cb", ID_cb), New SqlParameter("@ID_mon", ID_mon))
        End Function

        Public Function Delete_GiangVienMonLop_lop(ByVal ID_cb As Integer, ByVal ID_mon As Integer, ByVal ID_lop As Integer) As Integer
            ' Removes one class of the subject; teacher, subject and class together identify it.
            Return UDB.Execute("DELETE FROM tkbGiaoVienMonLop WHERE ID_cb = @ID_cb AND ID_mon = @ID_mon AND ID_lop = @ID_lop", _
                New SqlParameter("@ID_cb", ID_cb), New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@ID_lop", ID_lop))
        End Function

        Public Function Insert_GiangVienMonLop(ByVal ID_cb As Integer, ByVal ID_mon As Integer, ByVal ID_lop As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            ' Hoc_ky is passed as an integer and Nam_hoc as text, as given. The call does not look
            ' for an existing row with the same teacher, subject and class.
            Return UDB.Execute("INSERT INTO tkbGiaoVienMonLop (ID_cb, ID_mon, ID_lop, Hoc_ky, Nam_hoc) VALUES (@ID_cb, @ID_mon, @ID_lop, @Hoc_ky, @Nam_hoc)", _
                New SqlParameter("@ID_cb", ID_cb), New SqlParameter("@ID_mon", ID_mon), New SqlParameter("@ID_lop", ID_lop), _
                New SqlParameter("@Hoc_ky", Hoc_ky), New SqlParameter("@Nam_hoc", Nam_hoc))
        End Function

        Public Function Update_GiangVien_User(ByVal ID_cb As Integer, ByVal Ten_dang_nhap As String, ByVal Mat_khau As String) As Integer
            ' The login name and password are written exactly as passed to the teacher with that
            ' ID; the result is 0 rows when no teacher has it.
            Return UDB.Execute("UPDATE tkbGiaoVien SET Ten_dang_nhap = @Ten_dang_nhap, Mat_khau = @Mat_khau WHERE ID_cb = @ID_cb", _
                New SqlParameter("@Ten_dang_nhap", Ten_dang_nhap), New SqlParameter("@Mat_khau", Mat_khau), New SqlParameter("@ID_cb", ID_cb))
        End Function

        ''' <summary>The ID of the teacher with code Ma_cb, or 0.</summary>
        Public Function GetID_CB(ByVal Ma_cb As String) As Integer
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_cb FROM tkbGiaoVien WHERE Ma_cb = @Ma_cb", New SqlParameter("@Ma_cb", Ma_cb))
            ' No teacher with that code gives 0; if several teachers share the code, the first row
            ' read wins.
            If dt.Rows.Count = 0 Then Return 0
            Return CInt(dt.Rows(0)("ID_cb"))
        End Function

        Public Function Insert_GiangVien(ByVal obj As GiangVien) As Integer
            ' RETURNING ID_cb lets ExecuteScalar hand back the new teacher's key.
            Return CInt(UDB.ExecuteScalar("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten, Ngay_sinh, ID_gioi_tinh, So_dien_thoai, Email, ID_khoa, Co_huu, Thinh_giang, Kiem_giang, Not_active) " & _
                "VALUES (@Ma_cb, @Ho_ten, @Ngay_sinh, @ID_gioi_tinh, @So_dien_thoai, @Email, @ID_khoa, @Co_huu, @Thinh_giang, @Kiem_giang, @Not_active) RETURNING ID_cb", Params(obj)))
        End Function

        Public Function Update_GiangVien(ByVal obj As GiangVien) As Integer
            ' Params lacks the key, so its array is copied into a list and @ID_cb is appended for
            ' the WHERE clause.
            Dim p As New List(Of SqlParameter)(Params(obj))
            p.Add(New SqlParameter("@ID_cb", obj.ID_cb))
            Return UDB.Execute("UPDATE tkbGiaoVien SET Ma_cb = @Ma_cb, Ho_ten = @Ho_ten, Ngay_sinh = @Ngay_sinh, ID_gioi_tinh = @ID_gioi_tinh, " & _
                "So_dien_thoai = @So_dien_thoai, Email = @Email, ID_khoa = @ID_khoa, Co_huu = @Co_huu, Thinh_giang = @Thinh_giang, Kiem_giang = @Kiem_giang, Not_active = @Not_active WHERE ID_cb = @ID_cb", p.ToArray)
        End Function

        Private Shared Function Params(ByVal obj As GiangVien) As SqlParameter()
            ' When the text form of Ngay_sinh is empty, the parameter is DBNull and the date is
            ' stored as NULL. CObj gives both branches of If the type Object, so either value
            ' fits.
            Return New SqlParameter() {New SqlParameter("@Ma_cb", obj.Ma_cb), New SqlParameter("@Ho_ten", obj.Ho_ten), _
                New SqlParameter("@Ngay_sinh", If(obj.Ngay_sinh.ToString() = "", CObj(DBNull.Value), obj.Ngay_sinh)), _
                New SqlParameter("@ID_gioi_tinh", obj.ID_gioi_tinh), New SqlParameter("@So_dien_thoai", obj.So_dien_thoai), _
                New SqlParameter("@Email", obj.Email), New SqlParameter("@ID_khoa", obj.ID_khoa), New SqlParameter("@Co_huu", obj.Co_huu), _
                New SqlParameter("@Thinh_giang", obj.Thinh_giang), New SqlParameter("@Kiem_giang", obj.Kiem_giang), New SqlParameter("@Not_active", obj.Not_active)}
        End Function
    End Class
End Namespace
