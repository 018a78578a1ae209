Imports System.Data.SqlClient
Imports GarviLin.Machine
Imports GarviLin.Entity.Entity

Namespace GarviLin.BLL.Business
    ''' <summary>Certificates: the subjects of a certificate in the curricula (svLoaiChungChiDanhSachMon, svChuongTrinhDaoTaoChiTiet.ID_chung_chi) and the certificates granted to students (svChungChiSinhVien).</summary>
    Partial Public Class LoaiChungChiDanhSachMon_BLL
        ''' <summary>
        ''' Manages which curriculum subjects count toward a certificate, and which certificates
        ''' students hold. A subject is attached by a certificate id on svChuongTrinhDaoTaoChiTiet,
        ''' and detaching it sets that id back to 0; the curriculum query skips id 0. Every read of
        ''' granted certificates starts from the shared CapSinhVien text and adds its own WHERE and
        ''' ORDER BY. P turns Nothing into DBNull so that empty fields are written as NULL.
        ''' </summary>
        Private Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        ''' <summary>
        ''' Ends with a space so callers can append "WHERE ..." directly. The inner join on
        ''' svSinhVien keeps only certificates whose student exists, while the left joins keep rows
        ''' that lack a class, kind or grade. A gender id of 1 shows 'Nữ' and any other value, NULL
        ''' included, shows 'Nam'. A missing grade shows as ''.
        ''' </summary>
        Private Const CapSinhVien As String = "SELECT 0 AS Chon, c.*, k.Loai_chung_chi, s.Ma_sv, s.Ho_ten, s.Ngay_sinh, CASE s.ID_gioi_tinh WHEN 1 THEN 'Nữ' ELSE 'Nam' END AS Gioi_tinh, l.Ten_lop," &
            " COALESCE(x.Xep_loai, '') AS Xep_hang FROM svChungChiSinhVien c INNER JOIN svSinhVien s ON s.ID_sv = c.ID_sv LEFT JOIN svLop l ON l.ID_lop = s.ID_lop" &
            " LEFT JOIN svLoaiChungChi k ON k.ID_chung_chi = c.ID_chung_chi LEFT JOIN svXepLoaiChungChi x ON x.ID_xep_loai_chung_chi = c.ID_xep_loai "

        ''' <summary>The subjects of the certificate in the curricula (certificate 0: of every certificate).</summary>
        Public Function Load_LoaiChungChiDSChuongTrinhDaoTao(ByVal dsID_dt As String, ByVal ID_chung_chi As Integer) As DataTable
            ' Lists only subjects attached to some certificate (id above 0). A certificate
            ' argument of 0 matches all of them. For example, dsID_dt "4,9" with 0 gives every
            ' certificate subject of curricula 4 and 9, ordered by curriculum and then subject
            ' name.
            Return UDB.SelectTable("SELECT 0 AS Chon, c.ID_chung_chi, k.Loai_chung_chi, c.ID_dt, c.ID_mon, m.Ky_hieu, m.Ten_mon, h.Ten_he, kh.Ten_khoa, d.Khoa_hoc, cn.Chuyen_nganh, d.So" &
                " FROM svChuongTrinhDaoTaoChiTiet c INNER JOIN svChuongTrinhDaoTao d ON d.ID_dt = c.ID_dt INNER JOIN svMonHoc m ON m.ID_mon = c.ID_mon" &
                " LEFT JOIN svLoaiChungChi k ON k.ID_chung_chi = c.ID_chung_chi LEFT JOIN svHe h ON h.ID_he = d.ID_he LEFT JOIN svKhoa kh ON kh.ID_khoa = d.ID_khoa" &
                " LEFT JOIN svChuyenNganh cn ON cn.ID_chuyen_nganh = d.ID_chuyen_nganh WHERE c.ID_chung_chi > 0 AND (@ID_chung_chi = 0 OR c.ID_chung_chi = @ID_chung_chi)" &
                " AND c.ID_dt = ANY (string_to_array(@dsID_dt, ',')::int[]) ORDER BY d.ID_dt, m.Ten_mon", P("@dsID_dt", dsID_dt), P("@ID_chung_chi", ID_chung_chi))
        End Function

        ''' <summary>The subject no longer counts for the certificate in the curriculum, and counts in the average again.</summary>
        Public Function Delete_LoaiChungChiDanhSachMon(ByVal ID_chung_chi As Integer, ByVal ID_mon As Integer, ByVal ID_dt As Integer) As Integer
            ' Removes the list entry first, then detaches the curriculum row. The update only
            ' touches a row still tied to this certificate, and also sets Khong_tinh_TBCHT to 0.
            ' Only the second statement's result is returned.
            UDB.Execute("DELETE FROM svLoaiChungChiDanhSachMon WHERE ID_chung_chi = @ID_chung_chi AND ID_mon = @ID_mon AND ID_dt = @ID_dt",
                P("@ID_chung_chi", ID_chung_chi), P("@ID_mon", ID_mon), P("@ID_dt", ID_dt))
            Return UDB.Execute("UPDATE svChuongTrinhDaoTaoChiTiet SET ID_chung_chi = 0, Khong_tinh_TBCHT = 0 WHERE ID_chung_chi = @ID_chung_chi AND ID_mon = @ID_mon AND ID_dt = @ID_dt",
                P("@ID_chung_chi", ID_chung_chi), P("@ID_mon", ID_mon), P("@ID_dt", ID_dt))
        End Function

        ''' <summary>The certificates granted to the students of the classes.</summary>
        Public Function Load_Danhsach_Chungchi_List(ByVal dsID_lop As String) As DataTable
            ' Rows are ordered by class name and then student code.
            Return UDB.SelectTable(CapSinhVien & "WHERE s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) ORDER BY l.Ten_lop, s.Ma_sv", P("@dsID_lop", dsID_lop))
        End Function

        Public Function Load_danhsach_chungchi_sinhvien(ByVal ID_sv As Integer) As DataTable
            ' One student's certificates, ordered by school year and then kind.
            Return UDB.SelectTable(CapSinhVien & "WHERE c.ID_sv = @ID_sv ORDER BY c.Nam_hoc, k.Loai_chung_chi", P("@ID_sv", ID_sv))
        End Function

        Public Function Load_danhsach_chungchi_ID_sv(ByVal ID_sv As Integer) As DataTable
            ' Returns the same rows as Load_danhsach_chungchi_sinhvien.
            Return Load_danhsach_chungchi_sinhvien(ID_sv)
        End Function

        ''' <summary>The certificates of a kind granted in a review round to the students of the selection (Nganh 2: of the second-major selection).</summary>
        Public Function Load_danhsach_chungchi_sinhvien_dacap(ByVal objLop As Lop, ByVal objLop2 As Lop, ByVal ID_chung_chi As Integer, ByVal Lan_xet As String, ByVal Nganh As Integer) As DataTable
            ' For Nganh 2 the class and curriculum lists come from objLop2; any other value uses
            ' objLop.
            Dim l As Lop = If(Nganh = 2, objLop2, objLop)
            ' A blank or Nothing Lan_xet matches every round, and otherwise it is compared against
            ' the round as text. For Nganh 2, a certificate also matches when its curriculum is in
            ' dsID_dt, even if the student's class is not in the list. Lists that are Nothing are
            ' passed as "".
            Return UDB.SelectTable(CapSinhVien & "WHERE c.ID_chung_chi = @ID_chung_chi AND (@Lan_xet = '' OR c.Lan_xet::text = @Lan_xet) AND c.Nganh = @Nganh" &
                " AND (s.ID_lop = ANY (string_to_array(@dsID_lop, ',')::int[]) OR (@Nganh = 2 AND c.ID_dt = ANY (string_to_array(@dsID_dt, ',')::int[]))) ORDER BY l.Ten_lop, s.Ma_sv",
                P("@ID_chung_chi", ID_chung_chi), P("@Lan_xet", If(Lan_xet, "")), P("@Nganh", Nganh), P("@dsID_lop", If(l.dsID_lop, "")), P("@dsID_dt", If(l.dsID_dt, "")))
        End Function

        Public Function Insert_ChungChiTheoSinhVien(ByVal obj As LoaiChungChiDanhSachMon) As Integer
            ' Properties that are Nothing go through P and are stored as NULL.
            Return UDB.Execute("INSERT INTO svChungChiSinhVien (ID_sv, ID_dt, ID_chung_chi, Lan_xet, Nam_hoc, Tu_ngay, Den_ngay, ID_xep_loai, TBCHT, TBCHT4, Ghi_chu, Noi_dung_hoc_phan, Nganh)" &
                " VALUES (@ID_sv, @ID_dt, @ID_chung_chi, @Lan_xet, @Nam_hoc, @Tu_ngay, @Den_ngay, @ID_xep_loai, @TBCHT, @TBCHT4, @Ghi_chu, @Noi_dung_hoc_phan, @Nganh)",
                P("@ID_sv", obj.ID_sv), P("@ID_dt", obj.ID_dt), P("@ID_chung_chi", obj.ID_chung_chi), P("@Lan_xet", obj.Lan_xet), P("@Nam_hoc", obj.Nam_hoc),
                P("@Tu_ngay", obj.Tu_ngay), P("@Den_ngay", obj.Den_ngay), P("@ID_xep_loai", obj.ID_xep_loai), P("@TBCHT", obj.TBCHT), P("@TBCHT4", obj.TBCHT4),
                P("@Ghi_chu", obj.Ghi_chu), P("@Noi_dung_hoc_phan", obj.Noi_dung_hoc_phan), P("@Nganh", obj.Nganh))
        End Function

        Public Function Delete_ChungChiTheoSinhVien(ByVal obj As LoaiChungChiDanhSachMon) As Integer
            ' A row is identified by student, curriculum, certificate kind and review round
            ' together. Deleting one round leaves the student's other rounds of the same
            ' certificate in place.
            Return UDB.Execute("DELETE FROM svChungChiSinhVien WHERE ID_sv = @ID_sv AND ID_dt = @ID_dt AND ID_chung_chi = @ID_chung_chi AND Lan_xet = @Lan_xet",
                P("@ID_sv", obj.ID_sv), P("@ID_dt", obj.ID_dt), P("@ID_chung_chi", obj.ID_chung_chi), P("@Lan_xet", obj.Lan_xet))
        End Function

        Public Function Update_ChungChiTheoSinhVien_Ghichu(ByVal ID_sv As Integer, ByVal Ghi_chu As String) As Integer
            ' Matches on the student alone, so the note is written onto every certificate row that
            ' student has.
            Return UDB.Execute("UPDATE svChungChiSinhVien SET Ghi_chu = @Ghi_chu WHERE ID_sv = @ID_sv", P("@Ghi_chu", Ghi_chu), P("@ID_sv", ID_sv))
        End Function
    End Class
End Namespace
