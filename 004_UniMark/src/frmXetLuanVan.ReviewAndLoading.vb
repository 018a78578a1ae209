' Partial form logic that reads thesis and graduation-exam eligibility criteria from the form's
' text boxes and check boxes and hands them to a core routine, which evaluates the class chosen in
' HeKhoaKhoaLop1. It then reloads three grids (thesis, graduation exam, and students not sitting
' the exam) and narrows all three with one shared row filter. The Load handler fills the year and
' semester combos, sets up the grids and permissions, and applies unit-specific defaults. It sets
' Loader to True only at the very end, and the loading routine checks Loader before it queries.
' The worker methods rethrow any exception to their caller.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms
Imports GarviLin.BLL
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports GarviLin.MarkCore.Business
Partial Class frmXetLuanVan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when gDon_vi_su_dung equals "CDVNSING". It shows the exam-attempt combo, which the
    ''' filter reads later, and pre-ticks six no-debt boxes across the exam and thesis groups. Those
    ''' conditions are therefore sent as checked unless the user clears them. Any other value leaves
    ''' the form as designed.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        If gDon_vi_su_dung = "CDVNSING" Then
            lblLan_thi.Visible = True
            cmbLan_thi.Visible = True
            chkKhong_no_giay_to_thi_tot_nghiep.Checked = True
            chkKhong_no_hoc_phi_thi_tot_nghiep.Checked = True
            chkKhong_no_khac_thi_tot_nghiep.Checked = True
            chkKhong_no_giay_to_do_an_khoa_luan.Checked = True
            chkKhong_no_hoc_phi_do_an_khoa_luan.Checked = True
            chkKhong_no_khac_do_an_khoa_luan.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fills one DoAnKhoaLuan and one ThiTotNghiep criteria object from the form controls. It
    ''' passes both objects, with the selected class and the current user name, to
    ''' clsDiemCore.XetDieuKienKhoaLuanThiTotNghiep.
    ''' </summary>
    Private Sub Xet_DanhSachSinhVien_LuanVanThiNoTotNghiep()
        Try
            Dim objTotNghiep As New GarviLin.BLL.Business.DanhSachTotNghiep_BLL
            Dim objDoAnKhoaLuan As New GarviLin.MarkCore.Business.DiemHocVu.DoAnKhoaLuan
            Dim objThiTotNghiep As New GarviLin.MarkCore.Business.DiemHocVu.ThiTotNghiep

            ' A numeric field is copied only when its box is non-empty and IsNumeric accepts it.
            ' Otherwise the property is left untouched on the new object. For example, "7.5"
            ' becomes 7.5, while "abc" or an empty box is skipped.
            If txtTBCHT10_do_an_khoa_luan.Text <> "" AndAlso IsNumeric(txtTBCHT10_do_an_khoa_luan.Text) Then objDoAnKhoaLuan.TBCHT10_do_an_khoa_luan = CDbl(txtTBCHT10_do_an_khoa_luan.Text)
            If txtTBCHT4_do_an_khoa_luan.Text <> "" AndAlso IsNumeric(txtTBCHT4_do_an_khoa_luan.Text) Then objDoAnKhoaLuan.TBCHT4_do_an_khoa_luan = CDbl(txtTBCHT4_do_an_khoa_luan.Text)
            If txtTBCHT10_do_an_khoa_luan_chuyen_nganh.Text <> "" AndAlso IsNumeric(txtTBCHT10_do_an_khoa_luan_chuyen_nganh.Text) Then objDoAnKhoaLuan.TBCHT10_do_an_khoa_luan_chuyen_nganh = CDbl(txtTBCHT10_do_an_khoa_luan_chuyen_nganh.Text)
            If txtTBCHT4_do_an_khoa_luan_chuyen_nganh.Text <> "" AndAlso IsNumeric(txtTBCHT4_do_an_khoa_luan_chuyen_nganh.Text) Then objDoAnKhoaLuan.TBCHT4_do_an_khoa_luan_chuyen_nganh = CDbl(txtTBCHT4_do_an_khoa_luan_chuyen_nganh.Text)
            If txtSo_tin_chi_dat_do_an_khoa_luan.Text <> "" AndAlso IsNumeric(txtSo_tin_chi_dat_do_an_khoa_luan.Text) Then objDoAnKhoaLuan.So_tin_chi_dat_do_an_khoa_luan = CDbl(txtSo_tin_chi_dat_do_an_khoa_luan.Text)
            If txtSo_tin_chi_thi_lai_do_an_khoa_luan.Text <> "" AndAlso IsNumeric(txtSo_tin_chi_thi_lai_do_an_khoa_luan.Text) Then objDoAnKhoaLuan.So_tin_chi_thi_lai_do_an_khoa_luan = CDbl(txtSo_tin_chi_thi_lai_do_an_khoa_luan.Text)
            If txtTong_so_tin_chi_duoc_no_do_an_khoa_luan.Text <> "" AndAlso IsNumeric(txtTong_so_tin_chi_duoc_no_do_an_khoa_luan.Text) Then objDoAnKhoaLuan.Tong_so_tin_chi_duoc_no_do_an_khoa_luan = CDbl(txtTong_so_tin_chi_duoc_no_do_an_khoa_luan.Text)
            If txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan.Text <> "" AndAlso IsNumeric(txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan.Text) Then objDoAnKhoaLuan.Tong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan = CDbl(txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan.Text)
            If txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan.Text <> "" AndAlso IsNumeric(txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan.Text) Then objDoAnKhoaLuan.Phan_tram_hoc_phan_chua_dat_do_an_khoa_luan = CDbl(txtPhan_tram_hoc_phan_chua_dat_do_an_khoa_luan.Text)

            If txtTBCHP.Text <> "" AndAlso IsNumeric(txtTBCHP.Text) Then objDoAnKhoaLuan.TBCHP = CDbl(txtTBCHP.Text)
            If txtDiem_ren_luyen_toan_khoa.Text <> "" AndAlso IsNumeric(txtDiem_ren_luyen_toan_khoa.Text) Then objDoAnKhoaLuan.Diem_ren_luyen_toan_khoa = CDbl(txtDiem_ren_luyen_toan_khoa.Text)
            ' CInt rounds rather than truncates, so "33.6" becomes 34. The statement after the
            ' colon belongs to the single-line If, so Tinh_theo_sosv_du_dieu_kien is copied only
            ' when the percentage box holds a number.
            If txtPhan_tram_sv_lam_do_an.Text <> "" AndAlso IsNumeric(txtPhan_tram_sv_lam_do_an.Text) Then objDoAnKhoaLuan.Phan_tram_sv_lam_do_an = CInt(txtPhan_tram_sv_lam_do_an.Text) : objDoAnKhoaLuan.Tinh_theo_sosv_du_dieu_kien = chkTinh_theo_sosv_du_dieu_kien.Checked

            objDoAnKhoaLuan.Khong_no_hoc_phan_do_an_khoa_luan = chkKhong_no_hoc_phan_do_an_khoa_luan.Checked
            objDoAnKhoaLuan.Khong_no_hoc_phi_do_an_khoa_luan = chkKhong_no_hoc_phi_do_an_khoa_luan.Checked
            objDoAnKhoaLuan.Khong_no_giay_to_do_an_khoa_luan = chkKhong_no_giay_to_do_an_khoa_luan.Checked
            objDoAnKhoaLuan.Khong_no_khac_do_an_khoa_luan = chkKhong_no_khac_do_an_khoa_luan.Checked
            objDoAnKhoaLuan.Khong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan = chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan.Checked

            objThiTotNghiep.Khong_no_hoc_phan_thi_tot_nghiep = chkKhong_no_hoc_phan_thi_tot_nghiep.Checked
            objThiTotNghiep.Khong_no_hoc_phi_thi_tot_nghiep = chkKhong_no_hoc_phi_thi_tot_nghiep.Checked
            objThiTotNghiep.Khong_no_giay_to_thi_tot_nghiep = chkKhong_no_giay_to_thi_tot_nghiep.Checked
            objThiTotNghiep.Khong_no_khac_thi_tot_nghiep = chkKhong_no_khac_thi_tot_nghiep.Checked
            objThiTotNghiep.Khong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep = chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep.Checked

            If txtTBCHT10_thi_tot_nghiep.Text <> "" AndAlso IsNumeric(txtTBCHT10_thi_tot_nghiep.Text) Then objThiTotNghiep.TBCHT10_thi_tot_nghiep = CDbl(txtTBCHT10_thi_tot_nghiep.Text)
            If txtTBCHT4_thi_tot_nghiep.Text <> "" AndAlso IsNumeric(txtTBCHT4_thi_tot_nghiep.Text) Then objThiTotNghiep.TBCHT4_thi_tot_nghiep = CDbl(txtTBCHT4_thi_tot_nghiep.Text)
            If txtTong_so_tin_chi_duoc_no_thi_tot_nghiep.Text <> "" AndAlso IsNumeric(txtTong_so_tin_chi_duoc_no_thi_tot_nghiep.Text) Then objThiTotNghiep.Tong_so_tin_chi_duoc_no_thi_tot_nghiep = CDbl(txtTong_so_tin_chi_duoc_no_thi_tot_nghiep.Text)
            If txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep.Text <> "" AndAlso IsNumeric(txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep.Text) Then objThiTotNghiep.Tong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep = CDbl(txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep.Text)
            objThiTotNghiep.Khong_vuot_thoi_gian_hoc_thi_tot_nghiep = chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep.Checked

            ' Combo indexes are zero-based, so adding 1 turns them into 1-based attempt and
            ' semester numbers. The second item of cmbLan_thu gives 2. With nothing selected,
            ' SelectedIndex is -1 and the call receives 0.
            clsDiemCore.XetDieuKienKhoaLuanThiTotNghiep(Me.cmbNam_hoc.Text, Me.cmbLan_thu.SelectedIndex + 1, Me.cmbHoc_ky_xet.SelectedIndex + 1, Me.cmbNam_hoc_xet.Text, HeKhoaKhoaLop1.objLop, objDoAnKhoaLuan, objThiTotNghiep, gobjUser.UserName)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the three student lists for the selected academic year and class. It proceeds only
    ''' after Load has set Loader and a training system with ID_he above zero is chosen. Otherwise
    ''' it only shows a message asking the user to pick one.
    ''' </summary>
    Private Sub Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
        Try
            If Loader And HeKhoaKhoaLop1.ID_he > 0 Then
                grdViewLuanVan.DataSource = clsXetKLTN.Load_DanhSachSinhVien_DoAnKhoaLuan(Me.cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1)
                ' Count is read late-bound from DataSource, so the label shows the number of rows
                ' in the freshly loaded list, before any filter is applied.
                labSo_sv_DA_KL.Text = grdViewLuanVan.DataSource.Count
                grdViewThiTotNghiep.DataSource = clsXetKLTN.Load_DanhSachSinhVien_ThiTotNghiep(Me.cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1)
                labSo_sv_ThiTN.Text = grdViewThiTotNghiep.DataSource.Count
                grdViewNoThiTotNghiep.DataSource = clsXetKLTN.Load_DanhSachSinhVien_KhongThiTotNghiep(Me.cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1)
                labSo_sv_No_thiTN.Text = grdViewNoThiTotNghiep.DataSource.Count
                ' Both select-all boxes are unticked after every reload, so their state always
                ' starts cleared against the new rows.
                chkAllKhoaLuan.Checked = False : chkAllTN.Checked = False
            Else
                Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds a single filter string and applies it to all three grids. It starts from "1=1" so
    ''' that each condition can simply be appended with " AND ".
    ''' </summary>
    Private Sub Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
        Try
            ' Each grid's DataSource is taken as a DataView. A grid with no source is skipped
            ' below.
            Dim viewLuanVan As DataView = grdViewLuanVan.DataSource, viewThiTotNghiep As DataView = grdViewThiTotNghiep.DataSource, viewNoTotNghiep As DataView = grdViewNoThiTotNghiep.DataSource, fillter As String = "1=1"

            ' Tracing an example: with the second attempt selected and "An" typed, the filter
            ' becomes "1=1 AND Lan_xet=2 AND (Ma_sv='An' Or Ho_ten Like '%An%')". This matches an
            ' exact student code or any name containing the text.
            If Me.cmbLan_thu.SelectedIndex >= 0 Then fillter &= " AND Lan_xet=" & (Me.cmbLan_thu.SelectedIndex + 1).ToString()
            ' Single quotes are doubled so a name containing an apostrophe does not break the
            ' DataView filter expression.
            If txtMa_ho_ten.Text <> "" Then fillter &= " AND (Ma_sv='" & txtMa_ho_ten.Text.Replace("'", "''") & "' Or Ho_ten Like '%" & txtMa_ho_ten.Text.Replace("'", "''") & "%')"

            If viewLuanVan IsNot Nothing Then
                With viewLuanVan
                    .RowFilter = fillter
                End With
            End If
            If viewThiTotNghiep IsNot Nothing Then
                With viewThiTotNghiep
                    .RowFilter = fillter
                    ' Only the exam grid gets the So_lan_thi condition. It comes from cmbLan_thi,
                    ' the combo that TuyBienTheoDonViSuDung makes visible, and uses the same index
                    ' + 1 mapping.
                    If Me.cmbLan_thi.SelectedIndex >= 0 Then
                        .RowFilter &= " AND So_lan_thi=" & (Me.cmbLan_thi.SelectedIndex + 1).ToString()
                    End If
                End With
            End If
            If viewNoTotNghiep IsNot Nothing Then
                With viewNoTotNghiep
                    .RowFilter = fillter
                End With
            End If

            KhoaDuLieu(False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Setup order matters. The combos and grids are prepared first, TuyBienTheoDonViSuDung then
    ''' applies its defaults, and Loader is set last. Until that point,
    ''' Load_DanhSachSinhVien_LuanVanThiNoTotNghiep shows its message instead of querying.
    ''' </summary>
    Private Sub frmXetLuanVan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        SetUpDataGridView(grdViewLuanVan)
        SetUpDataGridView(grdViewThiTotNghiep)
        Add_Namhoc(Me.cmbNam_hoc)
        Add_Hocky(Me.cmbHoc_ky_xet)
        Add_Namhoc(Me.cmbNam_hoc_xet)
        ' Preselects the first attempt, so both the filter and the evaluation start with attempt
        ' number 1.
        Me.cmbLan_thu.SelectedIndex = 0
        SetUpDataGridView(grdViewNoThiTotNghiep)

        SetQuyenTruyCap(Nothing, cmdXetTuDong, cmdRemoveToDoAn_KhoaLuan, Nothing)
        SetQuyenTruyCap(Nothing, Nothing, cmdRemoveToThiTotNghiep, Nothing)
        SetQuyenTruyCap(Nothing, Nothing, cmdMoKhoaDuLieu, cmdDelete)
        ThietLapHienThiBaoCao(cmdPrint, Nothing)
        TuyBienTheoDonViSuDung()
        Loader = True
    End Sub

    Private Sub frmXetLuanVan_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle
        Dim brush As Brush
        ' The rectangle covers the whole window size, including the border area, so the gradient
        ' spans the full height.
        rect = New Rectangle(0, 0, Me.Width, Me.Height)

        ' fill the rectangle from top to bottom
        brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)

        ' draw
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on every Paint, so it is disposed here to release its GDI
        ' resources each time.
        brush.Dispose()
    End Sub

End Class
