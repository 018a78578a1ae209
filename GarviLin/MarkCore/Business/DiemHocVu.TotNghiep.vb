Imports System.Data.SqlClient
Imports System.Globalization
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Entity

Namespace GarviLin.MarkCore.Business
    ''' <summary>Thesis or graduation exam, certificates, graduation.</summary>
    Partial Public Class DiemHocVu
#Region "Thesis or graduation exam"
        ''' <summary>
        ''' Each student's accumulated averages up to the term reviewed decide: a thesis when the
        ''' averages reach the thesis marks and the failed credits stay within what the thesis
        ''' allows (none when Khong_no_hoc_phan), limited to the best Phan_tram_sv_lam_do_an
        ''' percent when Tinh_theo_sosv_du_dieu_kien; else the graduation exam when its marks and
        ''' debt limits are met; else not admitted to the exam.
        ''' </summary>
        Public Sub XetDieuKienKhoaLuanThiTotNghiep(ByVal Nam_hoc As String, ByVal Lan_xet As Integer, ByVal Hoc_ky_xet As Integer, ByVal Nam_hoc_xet As String, ByVal objLop As Lop, ByVal objDoAn As DoAnKhoaLuan, ByVal objThi As ThiTotNghiep, ByVal UserName As String)
            ' Both passes below read TBCTL, TBCTL10, Tong_so_tin_chi_no and ID_sv from each row
            ' that Tinh_hoc_vu returns, so those rows must carry all four.
            Dim dt As DataTable = Tinh_hoc_vu(Hoc_ky_xet, Nam_hoc_xet, objLop, False)
            ' When Khong_no is set the allowed failed credits drop to 0, so any debt rules the
            ' student out of that path.
            Dim tc_no_do_an As Double = If(objDoAn.Khong_no_hoc_phan_do_an_khoa_luan, 0, objDoAn.Tong_so_tin_chi_duoc_no_do_an_khoa_luan)
            Dim tc_no_thi As Double = If(objThi.Khong_no_hoc_phan_thi_tot_nghiep, 0, objThi.Tong_so_tin_chi_duoc_no_thi_tot_nghiep)
            Dim do_an As New List(Of DataRow)
            For Each r As DataRow In dt.Rows
                Dim tb10 As Double = TBC_tich_luy10(r)
                ' A thesis candidate must meet all three: the 4-scale average, the 10-scale
                ' average and the debt limit.
                If CDbl(r("TBCTL")) >= objDoAn.TBCHT4_do_an_khoa_luan AndAlso tb10 >= objDoAn.TBCHT10_do_an_khoa_luan AndAlso CDbl(r("Tong_so_tin_chi_no")) <= tc_no_do_an Then do_an.Add(r)
            Next
            ' Sorts by best TBCTL first, so the cut below keeps the strongest students. List.Sort
            ' is not stable, so the order among equal averages is not fixed.
            do_an.Sort(Function(a, b) CDbl(b("TBCTL")).CompareTo(CDbl(a("TBCTL"))))
            If objDoAn.Tinh_theo_sosv_du_dieu_kien AndAlso objDoAn.Phan_tram_sv_lam_do_an > 0 Then
                ' The quota rounds down. For example, 7 candidates at 30 percent keep floor(2.1) =
                ' 2; 5 candidates at 10 percent keep 0, so nobody gets a thesis.
                Dim so As Integer = CInt(Math.Floor(do_an.Count * objDoAn.Phan_tram_sv_lam_do_an / 100.0))
                If do_an.Count > so Then do_an.RemoveRange(so, do_an.Count - so)
            End If
            For Each r As DataRow In dt.Rows
                ' Each student's unlocked entries in both lists are removed before the new one is
                ' written, so a rerun replaces the earlier result; Locked entries stay.
                Delete_DanhSachLuanVan(CInt(r("ID_sv")))
                Delete_DanhSachThiTotNghiep(CInt(r("ID_sv")))
                ' Contains compares row references, which works because do_an holds rows of this
                ' same table.
                If do_an.Contains(r) Then
                    Ghi_danh_sach("svDanhSachLuanVan", r, Nam_hoc, Lan_xet, 1, "", UserName)
                ElseIf CDbl(r("TBCTL")) >= objThi.TBCHT4_thi_tot_nghiep AndAlso TBC_tich_luy10(r) >= objThi.TBCHT10_thi_tot_nghiep AndAlso CDbl(r("Tong_so_tin_chi_no")) <= tc_no_thi Then
                    Ghi_danh_sach("svDanhSachThiTotNghiep", r, Nam_hoc, Lan_xet, 1, "", UserName)
                Else
                    ' Refused students are also written into the exam list, with Du_dieu_kien 0.
                    ' Debt over the limit is reported first, so with 6 credits owed against a
                    ' limit of 4 the reason is the debt even if the average is also short.
                    Ghi_danh_sach("svDanhSachThiTotNghiep", r, Nam_hoc, Lan_xet, 0, If(CDbl(r("Tong_so_tin_chi_no")) > tc_no_thi, "Nợ " & r("Tong_so_tin_chi_no").ToString() & " tín chỉ", "Điểm trung bình chưa đạt"), UserName)
                End If
            Next
        End Sub

        Protected Function TBC_tich_luy10(ByVal r As DataRow) As Double
            ' A DBNull TBCTL10 makes CDbl throw, which stops the whole review.
            Return CDbl(r("TBCTL10"))
        End Function

        Protected Sub Ghi_danh_sach(ByVal Bang As String, ByVal r As DataRow, ByVal Nam_hoc As String, ByVal Lan_xet As Integer, ByVal Du_dieu_kien As Integer, ByVal Ly_do As String, ByVal UserName As String)
            ' Bang goes into the SQL text rather than a parameter; the shown callers pass only the
            ' two list table names. Xep_loai4 is graded from TBCTL on the 4 scale and Xep_hang
            ' from TBCTL10 on the 10 scale.
            UDB.Execute("INSERT INTO " & Bang & " (ID_sv, Nam_hoc, Lan_xet, TBCHT10, TBCHT4, Xep_loai4, Xep_hang, So_tin_chi_no, Du_dieu_kien, Ly_do, CreateUserName, CreateDate) " & _
                "VALUES (@ID_sv, @Nam_hoc, @Lan_xet, @TBCHT10, @TBCHT4, @Xep_loai4, @Xep_hang, @No, @Du, @Ly_do, @UserName, now())", _
                P("@ID_sv", r("ID_sv")), P("@Nam_hoc", Nam_hoc), P("@Lan_xet", Lan_xet), P("@TBCHT10", r("TBCTL10")), P("@TBCHT4", r("TBCTL")), _
                P("@Xep_loai4", mQuyChe.Xep_loai(CDbl(r("TBCTL")), 4)), P("@Xep_hang", mQuyChe.Xep_loai(CDbl(r("TBCTL10")), 10)), P("@No", r("Tong_so_tin_chi_no")), _
                P("@Du", Du_dieu_kien), P("@Ly_do", Ly_do), P("@UserName", UserName))
        End Sub

        Public Function Delete_DanhSachLuanVan(ByVal ID_sv As Integer) As Integer
            ' Removes only unlocked entries and returns how many it removed.
            Return UDB.Execute("DELETE FROM svDanhSachLuanVan WHERE ID_sv=@ID_sv AND Locked=0", P("@ID_sv", ID_sv))
        End Function

        Public Function Delete_DanhSachThiTotNghiep(ByVal ID_sv As Integer) As Integer
            Return UDB.Execute("DELETE FROM svDanhSachThiTotNghiep WHERE ID_sv=@ID_sv AND Locked=0", P("@ID_sv", ID_sv))
        End Function

        Protected Sub Chuyen(ByVal Tu As String, ByVal Den As String, ByVal r As DataRow, ByVal Nam_hoc As String, ByVal Lan_xet As Integer, ByVal Du_dieu_kien As Integer, ByVal UserName As String)
            ' The DELETE's RETURNING * clause hands the removed row back through SelectTable. When
            ' Tu holds no unlocked entry, nothing is moved and Den stays as it was.
            Dim dt As DataTable = UDB.SelectTable("DELETE FROM " & Tu & " WHERE ID_sv=@ID_sv AND Locked=0 RETURNING *", P("@ID_sv", r("ID_sv")))
            If dt.Rows.Count = 0 Then Exit Sub
            ' Clears the student's unlocked entry in Den so he is not listed there twice; a Locked
            ' entry stays.
            UDB.Execute("DELETE FROM " & Den & " WHERE ID_sv=@ID_sv AND Locked=0", P("@ID_sv", r("ID_sv")))
            With dt.Rows(0)
                ' Copies only the first returned row, keeping its averages, grades and debt, with
                ' the new Nam_hoc, Lan_xet and Du_dieu_kien and an empty Ly_do.
                UDB.Execute("INSERT INTO " & Den & " (ID_sv, Nam_hoc, Lan_xet, TBCHT10, TBCHT4, Xep_loai4, Xep_hang, So_tin_chi_no, Du_dieu_kien, Ly_do, CreateUserName, CreateDate) " & _
                    "VALUES (@ID_sv, @Nam_hoc, @Lan_xet, @TBCHT10, @TBCHT4, @Xep_loai4, @Xep_hang, @No, @Du, '', @UserName, now())", _
                    P("@ID_sv", .Item("ID_sv")), P("@Nam_hoc", Nam_hoc), P("@Lan_xet", Lan_xet), P("@TBCHT10", .Item("TBCHT10")), P("@TBCHT4", .Item("TBCHT4")), _
                    P("@Xep_loai4", .Item("Xep_loai4")), P("@Xep_hang", .Item("Xep_hang")), P("@No", .Item("So_tin_chi_no")), P("@Du", Du_dieu_kien), P("@UserName", UserName))
            End With
        End Sub

        Public Sub RemoveFromDoAnKhoaLuanToThiTotNghiep(ByVal r As DataRow, ByVal Nam_hoc As String, ByVal Lan_xet As Integer, ByVal UserName As String)
            ' Moves a student from the thesis list to the exam list as admitted, with Du_dieu_kien
            ' 1.
            Chuyen("svDanhSachLuanVan", "svDanhSachThiTotNghiep", r, Nam_hoc, Lan_xet, 1, UserName)
        End Sub

        Public Sub RemoveFromDoAnKhoaLuanToNoThiTotNghiep(ByVal r As DataRow, ByVal Nam_hoc As String, ByVal Lan_xet As Integer, ByVal UserName As String)
            ' Makes the same move as RemoveFromDoAnKhoaLuanToThiTotNghiep, but writes the student
            ' as not admitted, with Du_dieu_kien 0.
            Chuyen("svDanhSachLuanVan", "svDanhSachThiTotNghiep", r, Nam_hoc, Lan_xet, 0, UserName)
        End Sub

        Public Sub RemoveFromThiTotNghiepToDoAnKhoaLuan(ByVal r As DataRow, ByVal Nam_hoc As String, ByVal Lan_xet As Integer, ByVal UserName As String)
            ' Makes the reverse move, into the thesis list with Du_dieu_kien 1; the thesis
            ' criteria and quota are not checked here.
            Chuyen("svDanhSachThiTotNghiep", "svDanhSachLuanVan", r, Nam_hoc, Lan_xet, 1, UserName)
        End Sub
#End Region

#Region "Certificates"
        ''' <summary>
        ''' Students of the selection against the subjects of a certificate: each subject must be
        ''' passed with Diem_hoc_phan (when Tung_hoc_phan) and, when TBC_hoc_phan, the credit-weighted
        ''' mean of them must reach TBC_dat. Ly_do is empty for those who pass, "M" for those with a
        ''' subject still missing a mark, the reason otherwise.
        ''' </summary>
        Public Function XetCapChungChi(ByVal objLop As Lop, ByVal objLop2 As Lop, ByVal Nganh As Integer, ByVal ID_chung_chi As Integer, ByVal Tung_hoc_phan As Boolean, ByVal TBC_dat As Double, ByVal Diem_hoc_phan As Double, ByVal TBC_hoc_phan As Boolean, ByVal Xet_HK_hien_tai As Boolean) As DataTable
            ' Only Nganh 2 switches to the second-major selection objLop2 and its programmes
            ' (dsID_dt); any other value uses objLop.
            Dim nganh2 As Boolean = (Nganh = 2)
            Dim dtSV As DataTable = mTongHop.SinhVien(If(nganh2, objLop2, objLop), nganh2)
            Dim dtDiem As DataTable = mTongHop.DiemHocPhan(dtSV, 0, "", False, True, If(nganh2, objLop2.dsID_dt, ""))
            Dim dtMon As DataTable = UDB.SelectTable("SELECT ID_mon FROM svLoaiChungChiDanhSachMon WHERE ID_chung_chi=@ID", P("@ID", ID_chung_chi))
            ' Lists the certificate classes that have a threshold, highest first, so the first one
            ' the average reaches is the best class earned.
            Dim dtXL As DataTable = UDB.SelectTable("SELECT Xep_loai, Tu_diem FROM svXepLoaiChungChi WHERE Tu_diem IS NOT NULL ORDER BY Tu_diem DESC")
            Dim dt As New DataTable
            dt.Columns.Add("Chon", GetType(Boolean))
            dt.Columns.Add("ID_sv", GetType(Integer))
            For Each c As String In New String() {"Ma_sv", "Ho_ten", "Gioi_tinh", "Ten_lop", "Xep_hang", "Ly_do", "Ghi_chu"}
                dt.Columns.Add(c, GetType(String))
            Next
            dt.Columns.Add("Ngay_sinh", GetType(DateTime))
            dt.Columns.Add("TBCHT", GetType(Double))
            dt.Columns.Add("TBCHT4", GetType(Double))
            dt.Columns.Add("Lan_xet", GetType(Integer))
            For Each sv As DataRow In dtSV.Rows
                Dim ly_do As New List(Of String)
                Dim tong As Double = 0, tong4 As Double = 0, tc As Double = 0
                Dim thieu As Boolean = False
                For Each m As DataRow In dtMon.Rows
                    Dim d() As DataRow = dtDiem.Select("ID_sv=" & sv("ID_sv").ToString() & " AND ID_mon=" & m("ID_mon").ToString())
                    ' A subject without a mark flags the student M and is left out of both
                    ' averages, so the means cover only the marked subjects.
                    If d.Length = 0 Then
                        thieu = True
                        Continue For
                    End If
                    Dim hp As Double = CDbl(d(0)("TBCHP"))
                    ' A mark below Diem_hoc_phan becomes a reason only when Tung_hoc_phan is set;
                    ' it still counts in the averages either way.
                    If Tung_hoc_phan AndAlso hp < Diem_hoc_phan Then ly_do.Add(d(0)("Ky_hieu").ToString() & " < " & Diem_hoc_phan.ToString(CultureInfo.InvariantCulture))
                    tong += hp * CDbl(d(0)("So_hoc_trinh"))
                    ' Diem_so is read through its invariant text with Val, so a NULL counts as 0
                    ' in the 4-scale sum while its credits still count.
                    tong4 += Val(Convert.ToString(d(0)("Diem_so"), CultureInfo.InvariantCulture)) * CDbl(d(0)("So_hoc_trinh"))
                    tc += CDbl(d(0)("So_hoc_trinh"))
                Next
                ' Takes the credit-weighted mean and then rounds it by the regulation. Marks of 8
                ' on 3 credits and 6 on 2 credits give (24 + 12) / 5 = 7.2 before rounding; no
                ' credits at all gives 0.
                Dim tb As Double = If(tc > 0, QuyCheDiem.Lam_tron(tong / tc, mQuyChe.TBCHT_tot_nghiep_lam_tron), 0)
                If TBC_hoc_phan AndAlso tb < TBC_dat Then ly_do.Add("TBC " & tb.ToString(CultureInfo.InvariantCulture) & " < " & TBC_dat.ToString(CultureInfo.InvariantCulture))
                Dim xep_hang As String = ""
                For Each x As DataRow In dtXL.Rows
                    ' Xep_hang stays empty when the average is below every threshold.
                    If tb >= CDbl(x("Tu_diem")) Then xep_hang = x("Xep_loai").ToString() : Exit For
                Next
                Dim nr As DataRow = dt.NewRow()
                nr("Chon") = False : nr("ID_sv") = sv("ID_sv") : nr("Ma_sv") = sv("Ma_sv") : nr("Ho_ten") = sv("Ho_ten") : nr("Ngay_sinh") = sv("Ngay_sinh")
                nr("Ten_lop") = sv("Ten_lop") : nr("TBCHT") = tb : nr("TBCHT4") = If(tc > 0, QuyCheDiem.Lam_tron(tong4 / tc, mQuyChe.TBCHT_tot_nghiep_lam_tron), 0)
                nr("Xep_hang") = xep_hang : nr("Lan_xet") = 1
                ' A failure reason takes priority over M. M appears only for a student who has no
                ' reason but is missing a mark, and an empty Ly_do means the student passed.
                nr("Ly_do") = If(ly_do.Count > 0, String.Join("; ", ly_do.ToArray()), If(thieu, "M", ""))
                dt.Rows.Add(nr)
            Next
            dt.AcceptChanges()
            Return dt
        End Function
#End Region

#Region "Graduation"
        ''' <summary>
        ''' Graduation of the students of the selection (Nganh 2: of the second-major programmes):
        ''' every subject of the programme passed, the programme's credits reached, other debts
        ''' cleared, the average on the regulation's scale (Xep_loai_tot_nghiep_theo_thang_diem)
        ''' at least TBC_tot_nghiep. Graduates go to svDanhSachTotNghiep with their class, the
        ''' others to svDanhSachChuaTotNghiep with the reason.
        ''' </summary>
        Public Sub XetTotNghiepRaTruong(ByVal objLop As Lop, ByVal objLop2 As Lop, ByVal Nganh As Integer, ByVal UserName As String, ByVal Lan_xet As Integer, ByVal Nam_hoc As String)
            ' Any Nganh other than 1 uses the second-major selection, unlike XetCapChungChi, where
            ' only 2 does; Nganh is also stored as given.
            Dim nganh2 As Boolean = (Nganh <> 1)
            Dim dtSV As DataTable = mTongHop.SinhVien(If(nganh2, objLop2, objLop), nganh2)
            Dim dtDiem As DataTable = mTongHop.DiemHocPhan(dtSV, 0, "", False, True, If(nganh2, objLop2.dsID_dt, ""))
            ' Only a setting of exactly 10 grades on the 10 scale; every other value uses the 4
            ' scale.
            Dim thang As Integer = If(mQuyChe.Xep_loai_tot_nghiep_theo_thang_diem = 10, 10, 4)
            For Each sv As DataRow In dtSV.Rows
                Dim ly_do As New List(Of String)
                Dim ID_dt As Integer = CInt(Val(sv("ID_dt").ToString()))
                ' The main programme's review counts its own marks only, not a second major's.
                Dim diem() As DataRow = dtDiem.Select("ID_sv=" & sv("ID_sv").ToString() & If(nganh2, "", " AND ID_dt=" & ID_dt))
                ' The averages and debts come only from the student's selected marks, read through
                ' the keys TBCHT10, TBCHT4, So_tin_chi_no, So_mon_no and Tong_so_tin_chi_tich_luy.
                Dim kq As Dictionary(Of String, Object) = mTongHop.Tinh_trung_binh(diem)
                ' A NULL average reads as 0 through Val, which then fails the TBC_tot_nghiep
                ' check.
                Dim tb As Double = Val(Convert.ToString(kq(If(thang = 10, "TBCHT10", "TBCHT4")), CultureInfo.InvariantCulture))
                ' The test is on failed credits, while the message gives the number of failed
                ' subjects.
                If CDbl(kq("So_tin_chi_no")) > 0 Then ly_do.Add("Nợ " & kq("So_mon_no").ToString() & " học phần")
                ' Finds the programme's compulsory subjects (Tu_chon 0) that have no passed mark
                ' (Dat 1) for this student in svDiem, whatever programme that mark was recorded
                ' under.
                Dim dtThieu As DataTable = UDB.SelectTable("SELECT m.Ky_hieu FROM svChuongTrinhDaoTaoChiTiet c INNER JOIN svMonHoc m ON m.ID_mon=c.ID_mon WHERE c.ID_dt=@ID_dt AND c.Tu_chon=0 " & _
                    "AND NOT EXISTS (SELECT 1 FROM svDiem d WHERE d.ID_sv=@ID_sv AND d.ID_mon=c.ID_mon AND d.Dat=1)", P("@ID_dt", ID_dt), P("@ID_sv", sv("ID_sv")))
                If dtThieu.Rows.Count > 0 Then ly_do.Add("Chưa đạt " & dtThieu.Rows.Count & " học phần bắt buộc")
                ' A programme with no credit total, or a NULL one, reads as 0 and skips the credit
                ' check.
                Dim tc_ct As Double = Val(If(UDB.ExecuteScalar("SELECT So_tin_chi FROM svChuongTrinhDaoTao WHERE ID_dt=@ID_dt", P("@ID_dt", ID_dt)), 0).ToString())
                If tc_ct > 0 AndAlso CDbl(kq("Tong_so_tin_chi_tich_luy")) < tc_ct Then ly_do.Add("Tích luỹ " & kq("Tong_so_tin_chi_tich_luy").ToString() & "/" & tc_ct & " tín chỉ")
                ' Any row in svDanhSachNoTotNghiepKhac for the student blocks graduation, whatever
                ' that row holds.
                If CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svDanhSachNoTotNghiepKhac WHERE ID_sv=@ID_sv", P("@ID_sv", sv("ID_sv")))) > 0 Then ly_do.Add("Còn nợ khác")
                If tb < mQuyChe.ThamSo("TBC_tot_nghiep") Then ly_do.Add("TBC " & tb.ToString(CultureInfo.InvariantCulture) & " < " & mQuyChe.ThamSo("TBC_tot_nghiep").ToString(CultureInfo.InvariantCulture))
                ' Clears earlier results first: the not-graduated row of this same round
                ' regardless of any lock, and the unlocked graduated row of this programme from
                ' any round.
                UDB.Execute("DELETE FROM svDanhSachChuaTotNghiep WHERE ID_sv=@ID_sv AND ID_dt=@ID_dt AND Nam_hoc=@Nam_hoc AND Lan_xet=@Lan_xet", P("@ID_sv", sv("ID_sv")), P("@ID_dt", ID_dt), P("@Nam_hoc", Nam_hoc), P("@Lan_xet", Lan_xet))
                UDB.Execute("DELETE FROM svDanhSachTotNghiep WHERE ID_sv=@ID_sv AND ID_dt=@ID_dt AND Locked=0", P("@ID_sv", sv("ID_sv")), P("@ID_dt", ID_dt))
                If ly_do.Count = 0 Then
                    ' NOT EXISTS keeps a Locked graduated row from being doubled: a student whose
                    ' earlier graduation is locked keeps it and gets no new row. Xep_loai is
                    ' graded from tb on the chosen scale.
                    UDB.Execute("INSERT INTO svDanhSachTotNghiep (ID_sv, ID_dt, Nganh, Lan_xet, Nam_hoc, TBCHT10, TBCHT4, Xep_loai, Tong_so_tin_chi, UserName, Ngay_xet) " & _
                        "SELECT CAST(@ID_sv AS integer), CAST(@ID_dt AS integer), @Nganh, @Lan_xet, @Nam_hoc, @TBCHT10, @TBCHT4, @Xep_loai, @Tc, @UserName, now() WHERE NOT EXISTS (SELECT 1 FROM svDanhSachTotNghiep WHERE ID_sv=CAST(@ID_sv AS integer) AND ID_dt=CAST(@ID_dt AS integer))", _
                        P("@ID_sv", sv("ID_sv")), P("@ID_dt", ID_dt), P("@Nganh", Nganh), P("@Lan_xet", Lan_xet), P("@Nam_hoc", Nam_hoc), P("@TBCHT10", kq("TBCHT10")), P("@TBCHT4", kq("TBCHT4")), _
                        P("@Xep_loai", mQuyChe.Xep_loai(tb, thang)), P("@Tc", kq("Tong_so_tin_chi_tich_luy")), P("@UserName", UserName))
                Else
                    ' Joins the reasons with semicolons in the order they were checked: debt,
                    ' missing compulsory subjects, credits, other debts, average.
                    UDB.Execute("INSERT INTO svDanhSachChuaTotNghiep (ID_sv, ID_dt, Nganh, Lan_xet, Nam_hoc, TBCHT10, TBCHT4, So_tin_chi_no, Ly_do, UserName) VALUES (@ID_sv, @ID_dt, @Nganh, @Lan_xet, @Nam_hoc, @TBCHT10, @TBCHT4, @No, @Ly_do, @UserName)", _
                        P("@ID_sv", sv("ID_sv")), P("@ID_dt", ID_dt), P("@Nganh", Nganh), P("@Lan_xet", Lan_xet), P("@Nam_hoc", Nam_hoc), P("@TBCHT10", kq("TBCHT10")), P("@TBCHT4", kq("TBCHT4")), _
                        P("@No", kq("So_tin_chi_no")), P("@Ly_do", String.Join("; ", ly_do.ToArray())), P("@UserName", UserName))
                End If
            Next
        End Sub
#End Region
    End Class
End Namespace
