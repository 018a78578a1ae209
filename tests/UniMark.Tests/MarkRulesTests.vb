Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity

''' <summary>The marks rules, computed from the regulation parameters (svThamSoQuyChe) and the scales.</summary>
Public Class MarkRulesTests
    Private Shared Function ThamSo(ByVal Ma As String, ByVal Gia_tri As String, ByVal Quy_che As Integer) As Integer
        Db.Exec("DELETE FROM svThamSoQuyChe WHERE Quy_che=@Q AND Ma_tham_so=@M", Db.P("@Q", Quy_che), Db.P("@M", Ma))
        Return Db.Exec("INSERT INTO svThamSoQuyChe (Quy_che, Ma_tham_so, Gia_tri) VALUES (@Q, @M, @G)", Db.P("@Q", Quy_che), Db.P("@M", Ma), Db.P("@G", Gia_tri))
    End Function

    Private Shared Function HocPhan(ByVal d As MarkData, ByVal i As Integer) As DataRow
        Return Db.Table("SELECT * FROM svDiem WHERE ID_sv=@S AND ID_mon=@M", Db.P("@S", d.ID_sv(i)), Db.P("@M", d.ID_mon(0))).Rows(0)
    End Function

    <Fact>
    Public Sub SubjectMarkWeighsComponentsAndExamByTheRegulation()
        Dim d As New MarkData("QC1", 2, 3)
        ' Catalogue weights CC 10, GK 30; the exam weighs Thi_he_so = 60 percent.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 6, 7)
        Dim r As DataRow = HocPhan(d, 0)
        ' TBCBP = (8*10 + 6*30) / 40 = 6.5; TBCHP = 6.5*0.4 + 7*0.6 = 6.8 -> C+, 2.5
        Assert.Equal(6.8, CDbl(r("TBCHP")), 2)
        Assert.Equal("C+", r("Diem_chu").ToString())
        Assert.Equal(2.5, CDbl(r("Diem_so")), 2)
        Assert.Equal(1, CInt(r("Dat")))
        ' A regulation of its own: the exam weighs 50 percent, a pass needs 5.
        Db.Exec("UPDATE svHe SET Quy_che=77 WHERE ID_he=@H", Db.P("@H", d.ID_he))
        ThamSo("Thi_he_so", "50", 77)
        ThamSo("Diem_hoc_phan_dat", "5", 77)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 2, 3, 6)
        r = HocPhan(d, 1)
        ' TBCBP = (20 + 90) / 40 = 2.75 -> 2.8; TBCHP = 2.8*0.5 + 6*0.5 = 4.4 < 5: failed, D
        Assert.Equal(4.4, CDbl(r("TBCHP")), 2)
        Assert.Equal(0, CInt(r("Dat")))
        Assert.Equal("D", r("Diem_chu").ToString())
    End Sub

    <Fact>
    Public Sub GroupWeightModeAndFormulaReplaceTheExamWeight()
        Dim d As New MarkData("QC2", 2, 2)
        Db.Exec("UPDATE svHe SET Quy_che=78 WHERE ID_he=@H", Db.P("@H", d.ID_he))
        ThamSo("Tinh_theo_ty_le_thanh_phan", "0", 78)
        ' Group weights: the components' Ty_le_nhom are stored with their marks.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 10, 10, 5)
        Db.Exec("UPDATE svDiemThanhPhan SET Ty_le_nhom=Ty_le WHERE ID_diem IN (SELECT ID_diem FROM svDiem WHERE ID_sv=@S)", Db.P("@S", d.ID_sv(0)))
        Dim c As New DiemMonHoc(d.ID_he, 1, 1, d.Nam_hoc, d.ID_mon(0), d.dsID_lop, d.DanhSach(), False)
        c.Tinh_diem_hoc_phan(CInt(HocPhan(d, 0)("ID_diem")))
        ' CC 10 and GK 30 percent of the subject mark, the exam the other 60: 10*0.4 + 5*0.6 = 7
        Assert.Equal(7.0, CDbl(HocPhan(d, 0)("TBCHP")), 2)
        ' A formula of the programme replaces the weights.
        Dim ID_cong_thuc As Integer = CInt(Db.Scalar("INSERT INTO svDiemCongThuc (Ten_cong_thuc, Cong_thuc_tinh_diem_TBCHP) VALUES ('QC2', '(CC+GK)/2*0.3+THI*0.7') RETURNING ID_cong_thuc"))
        Db.Exec("UPDATE svChuongTrinhDaoTaoChiTiet SET ID_cong_thuc=@F WHERE ID_dt=@DT", Db.P("@F", ID_cong_thuc), Db.P("@DT", d.ID_dt))
        c = New DiemMonHoc(d.ID_he, 1, 1, d.Nam_hoc, d.ID_mon(0), d.dsID_lop, d.DanhSach(), False)
        c.Tinh_diem_hoc_phan(CInt(HocPhan(d, 0)("ID_diem")))
        Assert.Equal(6.5, CDbl(HocPhan(d, 0)("TBCHP")), 2)
        ' The formula dialog's test: CC 10, GK 10, no exam mark.
        Dim dt As New DataTable
        dt.Columns.Add("Ky_hieu") : dt.Columns.Add("Du_lieu_test")
        dt.Rows.Add("CC", "10") : dt.Rows.Add("GK", "10")
        Assert.Equal(3.0, CDbl(New DiemCongThuc_BLL(d.ID_he).Test_DiemCongThuc("(CC+GK)/2*0.3+THI*0.7", dt.DefaultView)), 2)
    End Sub

    <Fact>
    Public Sub AbsenceBarsFromTheExamAndTheBestAttemptCounts()
        Dim d As New MarkData("QC3", 1, 3)
        Dim c As New DiemMonHoc(d.ID_he, 1, 1, d.Nam_hoc, d.ID_mon(0), d.dsID_lop, d.DanhSach(), False)
        Dim dm As New Diem With {.ID_sv = d.ID_sv(0), .ID_mon = d.ID_mon(0), .ID_dt = d.ID_dt, .Hoc_ky = 1, .Nam_hoc = d.Nam_hoc, .UserName = "admin"}
        ' 3 credits * 15 periods = 45; 10 periods absent = 22% > 20%: barred.
        c.Push_DiemDanh(-1, dm, -1, New DiemDanh With {.Lan_hoc_dd = 1, .Hoc_ky_dd = 1, .Nam_hoc_dd = d.Nam_hoc, .So_tiet_nghi = 10, .So_tiet_nghi_TH = -1, .UserName = "admin"})
        c.Cap_nhat_dieu_kien_du_thi = True
        c.Save_DiemThanhPhanVaDiemDanh()
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDanhSachKhongThi WHERE ID_sv=@S AND ID_mon=@M", Db.P("@S", d.ID_sv(0)), Db.P("@M", d.ID_mon(0)))))
        ' A barred student's exam counts 0: 9*0.4 + 0 = 3.6, failed.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 9)
        Assert.Equal(3.6, CDbl(HocPhan(d, 0)("TBCHP")), 2)
        ' The bar lifted, the exam counts again: 9*0.4 + 9*0.6 = 9.
        c.Duyet_DiemKhongThi(CInt(HocPhan(d, 0)("ID_diem")), 1, 1, d.Nam_hoc, False, "", "admin")
        Assert.Equal(9.0, CDbl(HocPhan(d, 0)("TBCHP")), 2)
        ' A second exam attempt (8.4) below the first: the best attempt stays the subject's mark.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 8, 1, 2)
        Assert.Equal(9.0, CDbl(HocPhan(d, 0)("TBCHP")), 2)
        Assert.Equal(8.4, CDbl(Db.Scalar("SELECT TBCHP FROM svDiemHocPhan WHERE ID_diem=@D AND Lan_thi=2", Db.P("@D", HocPhan(d, 0)("ID_diem")))), 2)
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemHocPhan WHERE ID_diem=@D", Db.P("@D", HocPhan(d, 0)("ID_diem")))))
    End Sub

    <Fact>
    Public Sub AveragesWeighCreditsOnBothScalesAndClassify()
        Dim d As New MarkData("QC4", 1, 2, 4)
        ' Subject 1 (2 credits): 9*0.4 + 9*0.6 = 9 (A, 4); subject 2 (4 credits): 6*0.4 + 6*0.6 = 6 (C, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 9, 9, 9)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 6, 6, 6)
        Dim th As New DiemTongHop(d.ID_he, "admin")
        th.TongHopDiemHocKy(1, d.Nam_hoc, d.Lop(), True)
        Dim r As DataRow = Db.Table("SELECT * FROM svTongHopDiem WHERE ID_sv=@S AND Loai='HK'", Db.P("@S", d.ID_sv(0))).Rows(0)
        ' (9*2 + 6*4) / 6 = 7.0; (4*2 + 2*4) / 6 = 2.67
        Assert.Equal(7.0, CDbl(r("TBCHT10")), 2)
        Assert.Equal(2.67, CDbl(r("TBCHT4")), 2)
        Assert.Equal("Khá", r("Xep_loai10").ToString())
        Assert.Equal("Khá", r("Xep_loai4").ToString())
        Assert.Equal(6.0, CDbl(r("Tong_so_tin_chi_tich_luy")), 2)
    End Sub

    <Fact>
    Public Sub WarningAndDismissalFollowTheLimits()
        Dim d As New MarkData("QC5", 2, 3)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 2, 2, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 9, 9, 9)
        Dim hv As New DiemHocVu(d.ID_he, "admin")
        Dim dv As DataView = hv.XetCanhBaoHocTapTinChi(1, d.Nam_hoc, d.Lop())
        ' Term average 0 on the 4 scale (< 1.0): only the first student is warned.
        Assert.Equal(1, dv.Count)
        Assert.Equal(d.ID_sv(0), CInt(dv(0)("ID_sv")))
        Assert.Contains("TBC học kỳ", dv(0)("Ly_do").ToString())
        ' Warned in the term before too: two in a row, dismissed.
        hv.Insert_TongHopXetThoiHocCanhBao(New TongHopXetThoiHocCanhBao With {.ID_sv = d.ID_sv(0), .Hoc_ky = 2, .Nam_hoc = "2023-2024", .Ly_do = "x"})
        Dim bt As DataView = hv.XetBuocThoiHocTinChi(1, d.Nam_hoc, d.Lop(), True)
        Assert.Equal(1, bt.Count)
        Assert.Contains("2 học kỳ liên tiếp", bt(0)("Ly_do").ToString())
    End Sub
End Class
