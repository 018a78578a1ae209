Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>Deleting, locking, moving and approving stored marks.</summary>
    Partial Public Class DiemMonHoc
#Region "Delete"
        ''' <summary>
        ''' Removes a whole mark record, its children before the svDiem row itself; none of these
        ''' statements filters on Locked, so locked rows are deleted as well.
        ''' </summary>
        Public Function Delete_Diem(ByVal ID_diem As Integer) As Integer
            ' Every child table is keyed by ID_diem, so one loop clears the component, attendance,
            ' exam, practical and subject-mark rows of the record.
            For Each t As String In New String() {"svDiemThanhPhan", "svDiemDanh", "svDiemThi", "svDiemThucHanh", "svDiemHocPhan"}
                UDB.Execute("DELETE FROM " & t & " WHERE ID_diem=@ID_diem", P("@ID_diem", ID_diem))
            Next
            ' The barred list has no ID_diem in its match; it is reached through svDiem by student
            ' and subject, so this must run while the svDiem row still exists.
            UDB.Execute("DELETE FROM svDanhSachKhongThi k USING svDiem d WHERE d.ID_sv=k.ID_sv AND d.ID_mon=k.ID_mon AND d.ID_diem=@ID_diem", P("@ID_diem", ID_diem))
            ' Only the count of svDiem rows removed is returned; the child deletions above are not
            ' counted.
            Return UDB.Execute("DELETE FROM svDiem WHERE ID_diem=@ID_diem", P("@ID_diem", ID_diem))
        End Function

        ''' <summary>
        ''' Deletes every subject-mark row of the record, across all attempts and terms, whether
        ''' locked or not.
        ''' </summary>
        Public Function Delete_DiemHocPhan(ByVal ID_diem As Integer) As Integer
            Dim n As Integer = UDB.Execute("DELETE FROM svDiemHocPhan WHERE ID_diem=@ID_diem", P("@ID_diem", ID_diem))
            ' Refreshes the svDiem summary from the rows that remain; Cap_nhat_diem_tong_ket
            ' clears TBCHP, Diem_so and Diem_chu and sets Dat to 0 when no row with Huy=0 is left.
            Cap_nhat_diem_tong_ket(ID_diem)
            Return n
        End Function

        ''' <summary>
        ''' Deletes the subject mark of one exam attempt of one study attempt in one term.
        ''' </summary>
        Public Function Delete_DiemHocPhan(ByVal ID_diem As Integer, ByVal Lan_thi As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            Dim n As Integer = UDB.Execute("DELETE FROM svDiemHocPhan WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@Lan_thi", Lan_thi), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
            ' The best of the remaining attempts goes back onto svDiem, so deleting the best
            ' attempt can lower the summary mark.
            Cap_nhat_diem_tong_ket(ID_diem)
            Return n
        End Function

        ''' <summary>
        ''' Deletes one component test mark unless it is locked, and logs each deleted value under
        ''' UserName.
        ''' </summary>
        Public Function Delete_DiemThanhPhan(ByVal ID_diem As Integer, ByVal ID_thanh_phan As Integer, ByVal Lan_kiem_tra As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal UserName As String) As Integer
            ' DELETE ... RETURNING run through SelectTable yields the deleted rows with their old
            ' Diem. Example: two rows match and one is locked; only one comes back.
            Dim dt As DataTable = UDB.SelectTable("DELETE FROM svDiemThanhPhan WHERE ID_diem=@ID_diem AND ID_thanh_phan=@ID_thanh_phan AND Lan_kiem_tra=@Lan_kiem_tra AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND COALESCE(Locked,0)=0 RETURNING Diem", _
                P("@ID_diem", ID_diem), P("@ID_thanh_phan", ID_thanh_phan), P("@Lan_kiem_tra", Lan_kiem_tra), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
            For Each r As DataRow In dt.Rows
                ' Each log entry records the old mark and Nothing as the new one.
                Ghi_log("ThanhPhan", "Xoa", ID_diem, ID_thanh_phan, Lan_kiem_tra, Lan_hoc, Hoc_ky, Nam_hoc, r("Diem"), Nothing, UserName)
            Next
            ' The result counts only rows actually deleted, so a locked mark gives 0.
            Return dt.Rows.Count
        End Function

        Public Function Delete_DiemDanh(ByVal ID_diem As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            ' Locked attendance rows are kept; the result is 0 when the only matching row is
            ' locked.
            Return UDB.Execute("DELETE FROM svDiemDanh WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND COALESCE(Locked,0)=0", _
                P("@ID_diem", ID_diem), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function

        ''' <summary>Takes the student off the barred list of the attempt.</summary>
        Public Function Delete_DiemKhongThi(ByVal ID_diem As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Integer
            ' Removes the bar for the student and subject in the given term and year, matched
            ' through svDiem.
            Return UDB.Execute("DELETE FROM svDanhSachKhongThi k USING svDiem d WHERE d.ID_sv=k.ID_sv AND d.ID_mon=k.ID_mon AND d.ID_diem=@ID_diem AND k.Hoc_ky=@Hoc_ky AND k.Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function

        Public Function Delete_DiemThi(ByVal ID_diem As Integer, ByVal Lan_thi As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal UserName As String) As Integer
            ' As with component marks, RETURNING yields the exam marks that were actually deleted,
            ' with locked rows left in place.
            Dim dt As DataTable = UDB.SelectTable("DELETE FROM svDiemThi WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND COALESCE(Locked,0)=0 RETURNING Diem_thi", _
                P("@ID_diem", ID_diem), P("@Lan_thi", Lan_thi), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
            For Each r As DataRow In dt.Rows
                ' Exam marks have no component, so 0 fills the ID_thanh_phan slot of the log, and
                ' Lan_thi takes the Lan_kiem_tra slot.
                Ghi_log("Thi", "Xoa", ID_diem, 0, Lan_thi, Lan_hoc, Hoc_ky, Nam_hoc, r("Diem_thi"), Nothing, UserName)
            Next
            Return dt.Rows.Count
        End Function

        ''' <summary>
        ''' Unlike exam and component deletion, this one writes no log entry.
        ''' </summary>
        Public Function Delete_DiemThucHanh(ByVal ID_diem As Integer, ByVal Lan_thi As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal UserName As String) As Integer
            Return UDB.Execute("DELETE FROM svDiemThucHanh WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc AND COALESCE(Locked,0)=0", _
                P("@ID_diem", ID_diem), P("@Lan_thi", Lan_thi), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
        End Function
#End Region

#Region "Lock"
        Public Function Locked_Diem(ByVal ID_diem As Integer, ByVal Locked As Boolean) As Integer
            ' Locked is stored as the integer 1 or 0.
            Return UDB.Execute("UPDATE svDiem SET Locked=@Locked WHERE ID_diem=@ID_diem", P("@ID_diem", ID_diem), P("@Locked", If(Locked, 1, 0)))
        End Function

        ''' <summary>Locks or unlocks every subject mark of a student (on graduating).</summary>
        Public Function Locked_Diem_TatCaMon(ByVal ID_sv As Integer, ByVal Locked As Boolean) As Integer
            ' Changes every svDiem row of the student at once, whatever the subject or term.
            Return UDB.Execute("UPDATE svDiem SET Locked=@Locked WHERE ID_sv=@ID_sv", P("@ID_sv", ID_sv), P("@Locked", If(Locked, 1, 0)))
        End Function

        Public Function Locked_DiemThanhPhan(ByVal ID_diem As Integer, ByVal ID_thanh_phan As Integer, ByVal Lan_kiem_tra As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Locked As Boolean) As Integer
            ' The result counts only the component rows changed.
            Dim n As Integer = UDB.Execute("UPDATE svDiemThanhPhan SET Locked=@Locked WHERE ID_diem=@ID_diem AND ID_thanh_phan=@ID_thanh_phan AND Lan_kiem_tra=@Lan_kiem_tra AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@ID_thanh_phan", ID_thanh_phan), P("@Lan_kiem_tra", Lan_kiem_tra), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Locked", If(Locked, 1, 0)))
            ' The attendance row of the same study attempt and term gets the same flag, matched
            ' without the component or test number.
            UDB.Execute("UPDATE svDiemDanh SET Locked=@Locked WHERE ID_diem=@ID_diem AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Locked", If(Locked, 1, 0)))
            Return n
        End Function

        Public Function Locked_DiemThi(ByVal ID_diem As Integer, ByVal Lan_thi As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Locked As Boolean) As Integer
            ' Changes only the lock flag of the exam row. The subject mark row is left as it is.
            Return UDB.Execute("UPDATE svDiemThi SET Locked=@Locked WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@Lan_thi", Lan_thi), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Locked", If(Locked, 1, 0)))
        End Function

        ''' <summary>
        ''' Lan_thi comes after Nam_hoc in this signature, unlike Locked_DiemThi, so callers must
        ''' pass the arguments in this order.
        ''' </summary>
        Public Function Locked_DiemThucHanh(ByVal ID_diem As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Lan_thi As Integer, ByVal Locked As Boolean) As Integer
            Return UDB.Execute("UPDATE svDiemThucHanh SET Locked=@Locked WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc", _
                P("@ID_diem", ID_diem), P("@Lan_thi", Lan_thi), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Locked", If(Locked, 1, 0)))
        End Function
#End Region

#Region "Move, approve, elective groups"
        ''' <summary>Moves a component mark to another term; False when the target already holds one.</summary>
        Public Function Chuyen_HocKyNamHocDiemThanhPhan(ByVal UserName As String, ByVal ID_diem As Integer, ByVal ID_thanh_phan As Integer, ByVal Lan_kiem_tra As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Hoc_ky_moi As Integer, ByVal Nam_hoc_moi As String) As Boolean
            ' The NOT EXISTS guard keeps at most one row per key in the target term. When the new
            ' term equals the old one, the guard finds the row itself, nothing is updated and the
            ' result is False.
            Return UDB.Execute("UPDATE svDiemThanhPhan SET Hoc_ky=@Hoc_ky_moi, Nam_hoc=@Nam_hoc_moi, UserName=@UserName, DateModify=now() WHERE ID_diem=@ID_diem AND ID_thanh_phan=@ID_thanh_phan AND Lan_kiem_tra=@Lan_kiem_tra AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc " & _
                "AND NOT EXISTS (SELECT 1 FROM svDiemThanhPhan WHERE ID_diem=@ID_diem AND ID_thanh_phan=@ID_thanh_phan AND Lan_kiem_tra=@Lan_kiem_tra AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky_moi AND Nam_hoc=@Nam_hoc_moi)", _
                P("@UserName", UserName), P("@ID_diem", ID_diem), P("@ID_thanh_phan", ID_thanh_phan), P("@Lan_kiem_tra", Lan_kiem_tra), P("@Lan_hoc", Lan_hoc), _
                P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Hoc_ky_moi", Hoc_ky_moi), P("@Nam_hoc_moi", Nam_hoc_moi)) > 0
        End Function

        ''' <summary>Moves an exam mark, its practical mark and subject mark to another term.</summary>
        Public Function Chuyen_HocKyNamHocDiemThi(ByVal UserName As String, ByVal ID_diem As Integer, ByVal Lan_hoc As Integer, ByVal Lan_thi As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Hoc_ky_moi As Integer, ByVal Nam_hoc_moi As String) As Boolean
            ' n sums the rows moved over all three tables.
            Dim n As Integer = 0
            ' The exam, practical and subject-mark rows share the key ID_diem, Lan_thi, Lan_hoc,
            ' term and year, so a single statement text serves each table.
            For Each t As String In New String() {"svDiemThi", "svDiemThucHanh", "svDiemHocPhan"}
                ' Each table is guarded on its own. A table whose target term already holds the
                ' row keeps it in the old term while the others still move.
                n += UDB.Execute("UPDATE " & t & " SET Hoc_ky=@Hoc_ky_moi, Nam_hoc=@Nam_hoc_moi WHERE ID_diem=@ID_diem AND Lan_thi=@Lan_thi AND Lan_hoc=@Lan_hoc AND Hoc_ky=@Hoc_ky AND Nam_hoc=@Nam_hoc " & _
                    "AND NOT EXISTS (SELECT 1 FROM " & t & " x WHERE x.ID_diem=@ID_diem AND x.Lan_thi=@Lan_thi AND x.Lan_hoc=@Lan_hoc AND x.Hoc_ky=@Hoc_ky_moi AND x.Nam_hoc=@Nam_hoc_moi)", _
                    P("@ID_diem", ID_diem), P("@Lan_thi", Lan_thi), P("@Lan_hoc", Lan_hoc), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@Hoc_ky_moi", Hoc_ky_moi), P("@Nam_hoc_moi", Nam_hoc_moi))
            Next
            ' True when at least one row in any of the three tables moved.
            Return n > 0
        End Function

        ''' <summary>
        ''' Confirms (True) or lifts (False) the exam bar of a student, then recomputes his subject
        ''' mark in the attempt.
        ''' </summary>
        Public Function Duyet_DiemKhongThi(ByVal ID_diem As Integer, ByVal Lan_hoc As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Duyet As Boolean, ByVal Ky_hieu_khong_thi As String, ByVal UserName As String) As Integer
            ' Duyet is stored as 1 or 0. Tinh_diem_hoc_phan counts a bar when Duyet is 1 or NULL,
            ' so setting 0 lifts it.
            Dim n As Integer = UDB.Execute("UPDATE svDanhSachKhongThi k SET Duyet=@Duyet, Ky_hieu_khong_thi=@Ky_hieu, UserName=@UserName FROM svDiem d WHERE d.ID_sv=k.ID_sv AND d.ID_mon=k.ID_mon AND d.ID_diem=@ID_diem AND k.Hoc_ky=@Hoc_ky AND k.Nam_hoc=@Nam_hoc", _
                P("@Duyet", If(Duyet, 1, 0)), P("@Ky_hieu", Ky_hieu_khong_thi), P("@UserName", UserName), P("@ID_diem", ID_diem), P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc))
            ' Tinh_diem_hoc_phan reads the attempt and term from the instance fields, so their
            ' current values are saved first.
            Dim sv As Integer = mLan_hoc, hk As Integer = mHoc_ky, nh As String = mNam_hoc
            mLan_hoc = Lan_hoc : mHoc_ky = Hoc_ky : mNam_hoc = Nam_hoc
            ' While the bar holds, each exam attempt is recomputed with exam mark 0. When it is
            ' lifted, the stored exam marks count again.
            Tinh_diem_hoc_phan(ID_diem)
            ' Restores the saved attempt, term and year, so the instance is left as the caller set
            ' it.
            mLan_hoc = sv : mHoc_ky = hk : mNam_hoc = nh
            Return n
        End Function

        ''' <summary>
        ''' Marks a subject taken beyond its elective group as not counted (Khong_tinh_TBCHT) with
        ''' the note given.
        ''' </summary>
        Public Function Update_DiemHocPhan_XuLyNhom_TuChon(ByVal ID_sv As Integer, ByVal ID_mon As Integer, ByVal ID_dt As Integer, ByVal Ghi_chu As String, ByVal UserName As String) As Integer
            ' Applies to every svDiem row of the student, subject and programme. The result is the
            ' count of rows changed.
            Return UDB.Execute("UPDATE svDiem SET Khong_tinh_TBCHT=1, Ghi_chu_hp=@Ghi_chu, UserName=@UserName WHERE ID_sv=@ID_sv AND ID_mon=@ID_mon AND ID_dt=@ID_dt", _
                P("@Ghi_chu", Ghi_chu), P("@UserName", UserName), P("@ID_sv", ID_sv), P("@ID_mon", ID_mon), P("@ID_dt", ID_dt))
        End Function

        ''' <summary>Re-examines exam eligibility of every mark of the classes that has attendance in the term.</summary>
        Public Sub TongHop_DuLieu_DiemDanhChiTiet(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal ID_lop_list As String, ByVal UserName As String)
            ' ID_lop_list is a comma-separated list of class IDs that the query casts to int.
            ' DISTINCT yields one row per mark and study attempt that has attendance in the term.
            Dim dt As DataTable = UDB.SelectTable("SELECT DISTINCT d.ID_diem, d.ID_mon, dd.Lan_hoc FROM svDiemDanh dd INNER JOIN svDiem d ON d.ID_diem=dd.ID_diem INNER JOIN svSinhVien s ON s.ID_sv=d.ID_sv " & _
                "WHERE dd.Hoc_ky=@Hoc_ky AND dd.Nam_hoc=@Nam_hoc AND s.ID_lop = ANY(string_to_array(@dsID_lop, ',')::int[])", P("@Hoc_ky", Hoc_ky), P("@Nam_hoc", Nam_hoc), P("@dsID_lop", ID_lop_list))
            For Each r As DataRow In dt.Rows
                ' Each mark gets its own DiemMonHoc with this instance's mID_he, so per-subject
                ' state never carries over from one row to the next.
                Dim c As New DiemMonHoc(mID_he)
                ' Xet_dieu_kien_du_thi takes its attempt, term and year from these fields, so they
                ' are set before the call.
                c.mLan_hoc = CInt(r("Lan_hoc")) : c.mHoc_ky = Hoc_ky : c.mNam_hoc = Nam_hoc : c.mID_mon = CInt(r("ID_mon"))
                ' Both loads run before the check, which reads per-subject state such as
                ' mSo_hoc_trinh and the component list mThanhPhan.
                c.Load_MonHoc()
                c.Load_ThanhPhanDiem()
                c.Xet_dieu_kien_du_thi(CInt(r("ID_diem")))
            Next
        End Sub
#End Region
    End Class
End Namespace
