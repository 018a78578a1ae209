Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Business

Namespace GarviLin.BLL.Business
    ''' <summary>The thesis and graduation exam lists a review wrote (svDanhSachLuanVan, svDanhSachThiTotNghiep).</summary>
    Partial Public Class XetDoAnKhoaLuanVaThiTotNghiep_BLL
        ''' <summary>
        ''' Bang and Dieu_kien are pasted into the SQL text, so they must be the fixed table names
        ''' and conditions passed by the three loaders below. The year and the class go only as
        ''' parameters.
        ''' </summary>
        Protected Function Danh_sach(ByVal Bang As String, ByVal Dieu_kien As String, ByVal Nam_hoc As String, ByVal objLop As Object) As DataView
            ' The parameters that DiemMonHoc builds for the chosen class start the list, and
            ' @Nam_hoc is added after them.
            Dim l As New List(Of SqlParameter)(DiemMonHoc.P_Lop(DiemMonHoc.Lop_chon(objLop)))
            l.Add(New SqlParameter("@Nam_hoc", Nam_hoc))
            ' Chon is a constant false bit column for tick boxes, and Locked<>0 turns the stored
            ' number into a boolean. The INNER JOIN drops students who have no row in the table
            ' for that year. A DataView is returned, so callers can sort or filter without another
            ' query.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, sv.ID_sv, sv.Ma_sv, sv.Ho_ten, sv.Ngay_sinh, sv.Ten_lop, x.Nam_hoc, x.Lan_xet, x.TBCHT10, x.TBCHT4, x.Xep_loai4, x.Xep_hang, " & _
                "x.So_tin_chi_no, x.So_lan_thi, x.Ly_do, x.Ghi_chu, x.Locked<>0 AS Locked, x.CreateUserName, x.CreateDate FROM (" & DiemMonHoc.SQL_SinhVienLop & ") sv " & _
                "INNER JOIN " & Bang & " x ON x.ID_sv=sv.ID_sv WHERE x.Nam_hoc=@Nam_hoc" & Dieu_kien & " ORDER BY sv.Ma_sv", l.ToArray()).DefaultView
        End Function

        Public Function Load_DanhSachSinhVien_DoAnKhoaLuan(ByVal Nam_hoc As String, ByVal objLop As Object) As DataView
            ' With no extra condition, every thesis-list row of the year is returned for the
            ' class.
            Return Danh_sach("svDanhSachLuanVan", "", Nam_hoc, objLop)
        End Function

        Public Function Load_DanhSachSinhVien_ThiTotNghiep(ByVal Nam_hoc As String, ByVal objLop As Object) As DataView
            ' Only exam-list rows with Du_dieu_kien 1 are kept. A NULL matches neither this list
            ' nor the one below.
            Return Danh_sach("svDanhSachThiTotNghiep", " AND x.Du_dieu_kien=1", Nam_hoc, objLop)
        End Function

        Public Function Load_DanhSachSinhVien_KhongThiTotNghiep(ByVal Nam_hoc As String, ByVal objLop As Object) As DataView
            ' This reads the same table as the loader above, with Du_dieu_kien 0, so the two split
            ' the exam list between them.
            Return Danh_sach("svDanhSachThiTotNghiep", " AND x.Du_dieu_kien=0", Nam_hoc, objLop)
        End Function

        Public Function Update_DanhSachLuanVan_Locked(ByVal ID_sv As Integer, ByVal Locked As Boolean) As Integer
            ' The row is found by ID_sv alone, with no year, so every thesis-list row of that
            ' student is locked or unlocked. True is stored as 1 and False as 0.
            Return UDB.Execute("UPDATE svDanhSachLuanVan SET Locked=@Locked WHERE ID_sv=@ID_sv", New SqlParameter("@Locked", If(Locked, 1, 0)), New SqlParameter("@ID_sv", ID_sv))
        End Function

        Public Function Update_DanhSachThiTotNghiep_Locked(ByVal ID_sv As Integer, ByVal Locked As Boolean) As Integer
            ' As above, every exam-list row of the student is changed, whatever its Nam_hoc.
            Return UDB.Execute("UPDATE svDanhSachThiTotNghiep SET Locked=@Locked WHERE ID_sv=@ID_sv", New SqlParameter("@Locked", If(Locked, 1, 0)), New SqlParameter("@ID_sv", ID_sv))
        End Function
    End Class
End Namespace
