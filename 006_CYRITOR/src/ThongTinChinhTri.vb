' Loads one HoSoChinhTri record into a form, lets the user edit it, and writes it back.
' Load_ThongTinChinhTri is the entry point: it fetches rows for an ID through HoSoChinhTri_BLL,
' maps the first row to an entity with Converting, copies that entity into the controls and keeps
' the ID in mID_can_bo. The CheckedChanged handlers then turn dependent fields on and off as boxes
' are ticked. cmdSave_Click validates through CheckInputData, reads every control back into a new
' entity, and either inserts or updates, depending on whether a record already exists for the
' stored ID.
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Public Class ThongTinChinhTri
  ''' <summary>
  ''' ID of the record on screen. Only Load_ThongTinChinhTri sets it. cmdSave_Click uses it three
  ''' times: in the existence check, as the entity's ID_can_bo, and as the update key. Until a load
  ''' runs it stays 0, so a save at that point works against ID 0.
  ''' </summary>
  Dim mID_can_bo As Integer = 0

#Region "Method"

  ''' <summary>
  ''' Each call passes a combo box and three names to Danh_muc. Load_ThongTinChinhTri runs this
  ''' before it assigns SelectedValue to cmbHoc_ham, cmbHoc_vi and cmbChuc_danh, so those
  ''' assignments act on combos that have already been set up.
  ''' </summary>
  Private Sub Load_danh_muc()
    Danh_muc(cmbHoc_ham, "hrHocHam", "ID_hoc_ham", "Ten_hoc_ham")
    Danh_muc(cmbHoc_vi, "hrHocVi", "ID_hoc_vi", "Ten_hoc_vi")
    Danh_muc(cmbChuc_danh, "hrChucDanh", "ID_chuc_danh", "Ten_chuc_danh")
  End Sub
  ''' <summary>
  ''' Fills every control from the stored record for ID_can_bo and records that ID for the next
  ''' save. With no stored row, the controls take the values of a freshly constructed entity, and
  ''' the later save goes down the insert path. Any exception is shown in a message box and not
  ''' rethrown, so the form can be left partly filled.
  ''' </summary>
  Public Sub Load_ThongTinChinhTri(ByVal ID_can_bo As Integer)
    Try
      '*******PHÂN QUYỀN
      SetQuyenTruyCap(Me.cmdSave, Nothing, Nothing, Nothing)

      Dim objHoSoChinhTri As New HoSoChinhTri_BLL
      Dim dtHoSoChinhTri As DataTable
      dtHoSoChinhTri = objHoSoChinhTri.Load_HoSoChinhTri(ID_can_bo)
      Dim oHoSoChinhTri As New GarviLin.Entity.Entity.HoSoChinhTri


      Load_danh_muc()


      ' Only the first row is used. When there are no rows, oHoSoChinhTri keeps the values of a
      ' new entity.
      If dtHoSoChinhTri.Rows.Count > 0 Then
        oHoSoChinhTri = Converting(dtHoSoChinhTri.Rows(0))
      End If

      Can_nang.text = oHoSoChinhTri.Can_nang
      Chieu_cao.Text = oHoSoChinhTri.Chieu_cao
      ' For a non-member these fields are cleared here, since cmdSave_Click still saves whatever
      ' they hold.
      If oHoSoChinhTri.Dang_vien Then
        txtSo_the_dang_vien.Text = oHoSoChinhTri.So_the_dang_vien

        ' Setting Checked here can raise chkDang_vien_CheckedChanged, which calls Enable_control
        ' on the same group box before the explicit call further down.
        chkDang_vien.Checked = oHoSoChinhTri.Dang_vien
        ' The literal is midnight of 1 January of year 1, which is the default Date value. A date
        ' that Converting never assigned therefore compares equal to it, and the picker is left
        ' unchecked instead of showing that value.
        If oHoSoChinhTri.Ngay_vao_dang <> #12:00:00 AM# Then
          dtpNgay_vao_dang.Checked = True
          dtpNgay_vao_dang.Value = oHoSoChinhTri.Ngay_vao_dang
        Else
          dtpNgay_vao_dang.Checked = False
        End If
        If oHoSoChinhTri.Ngay_vao_dang_chinh_thuc <> #12:00:00 AM# Then

          dtpNgay_vao_dang_chinh_thuc.Checked = True
          dtpNgay_vao_dang_chinh_thuc.Value = oHoSoChinhTri.Ngay_vao_dang_chinh_thuc
        Else
          dtpNgay_vao_dang_chinh_thuc.Checked = False
        End If

        txtNoi_ket_nap_dang.Text = oHoSoChinhTri.Noi_ket_nap_dang
        Enable_control(GroupBox_DangVien, True)
      Else
        Clear_value_control(GroupBox_DangVien)
        Enable_control(GroupBox_DangVien, False)
        ' The checkbox is set Enabled after the group-wide call, so the user can still tick it
        ' whatever that call did.
        chkDang_vien.Enabled = True
      End If
      If oHoSoChinhTri.Doan_vien Then
        chkDoan_vien.Checked = oHoSoChinhTri.Doan_vien

        txtNoi_vao_doan.Text = oHoSoChinhTri.Noi_vao_doan
        If oHoSoChinhTri.Ngay_vao_doan <> #12:00:00 AM# Then
          dtpNgay_vao_doan.Checked = True
          dtpNgay_vao_doan.Value = oHoSoChinhTri.Ngay_vao_doan
        Else
          dtpNgay_vao_doan.Checked = False
        End If
        Enable_control(GroupBox_Doan_vien, True)
      Else
        Clear_value_control(GroupBox_Doan_vien)
        Enable_control(GroupBox_Doan_vien, False)
        chkDoan_vien.Enabled = True
      End If
      txtDanh_hieu_phong_tang.Text = oHoSoChinhTri.Danh_hieu_phong_tang
      cmbChuc_danh.SelectedValue = oHoSoChinhTri.ID_chuc_danh

      cmbHoc_ham.SelectedValue = oHoSoChinhTri.ID_hoc_ham
      cmbHoc_vi.SelectedValue = oHoSoChinhTri.ID_hoc_vi

      txtKien_thuc_an_ninh_quoc_phong.Text = oHoSoChinhTri.Kien_thuc_an_ninh_quoc_phong
      txtNam_phong_tang_hoc_ham.Text = oHoSoChinhTri.Nam_phong_tang_hoc_ham
      cmbNhom_mau.Text = oHoSoChinhTri.Nhom_mau
      txtSo_truong_cong_tac.Text = oHoSoChinhTri.So_truong_cong_tac

      ' Same pattern for the military fields, but with per-control Enabled settings instead of a
      ' group call. When the flag is false, the text boxes are blanked and the pickers unchecked,
      ' so a later save sends empty text and leaves those dates unassigned.
      If oHoSoChinhTri.Tham_gia_quan_doi Then
        chkTham_gia_quan_doi.Checked = oHoSoChinhTri.Tham_gia_quan_doi
        txtCap_bac_quan_doi.text = oHoSoChinhTri.Cap_bac
        txtChuc_vu_quan_doi.text = oHoSoChinhTri.Chuc_vu_quan_doi
        txtLy_do_xuat_ngu.text = oHoSoChinhTri.Ly_do_xuat_ngu
        If oHoSoChinhTri.Ngay_nhap_ngu <> #12:00:00 AM# Then
          dtpNgay_nhap_ngu.Checked = True
          dtpNgay_nhap_ngu.Value = oHoSoChinhTri.Ngay_nhap_ngu
        Else
          dtpNgay_nhap_ngu.Checked = False
        End If
        If oHoSoChinhTri.Ngay_tham_gia_CM <> #12:00:00 AM# Then
          dtpNgay_tham_gia_CM.Checked = True
          dtpNgay_tham_gia_CM.Value = oHoSoChinhTri.Ngay_tham_gia_CM
        Else
          dtpNgay_tham_gia_CM.Checked = False
        End If
        If oHoSoChinhTri.Ngay_xuat_ngu <> #12:00:00 AM# Then
          dtpNgay_xuat_ngu.Checked = True
          dtpNgay_xuat_ngu.Value = oHoSoChinhTri.Ngay_xuat_ngu
        Else
          dtpNgay_xuat_ngu.Checked = False
        End If
        txtCap_bac_quan_doi.Enabled = True
        txtChuc_vu_quan_doi.Enabled = True
        txtLy_do_xuat_ngu.Enabled = True
        dtpNgay_nhap_ngu.Enabled = True
        dtpNgay_xuat_ngu.Enabled = True
        dtpNgay_tham_gia_CM.Enabled = True
      Else
        txtCap_bac_quan_doi.Enabled = False
        txtChuc_vu_quan_doi.Enabled = False
        txtLy_do_xuat_ngu.Enabled = False
        dtpNgay_nhap_ngu.Enabled = False
        dtpNgay_xuat_ngu.Enabled = False
        dtpNgay_tham_gia_CM.Enabled = False
        ' If this changes the box's state, chkTham_gia_quan_doi_CheckedChanged runs and applies
        ' the same Enabled values that are set here.
        chkTham_gia_quan_doi.Checked = False
        txtCap_bac_quan_doi.Text = ""
        txtChuc_vu_quan_doi.Text = ""
        txtLy_do_xuat_ngu.Text = ""
        dtpNgay_nhap_ngu.Checked = False
        dtpNgay_tham_gia_CM.Checked = False
        dtpNgay_xuat_ngu.Checked = False
      End If
      ' When Thuong_tat is false, both text fields are emptied. cmdSave_Click then skips
      ' Phan_tram_thuong_tat, because it only assigns it when the text is non-empty.
      If oHoSoChinhTri.Thuong_tat Then
        chkThuong_tat.Checked = oHoSoChinhTri.Thuong_tat
        txtPhan_tram_thuong_tat.Text = oHoSoChinhTri.Phan_tram_thuong_tat
        txtMuc_do_thuong_tat.text = oHoSoChinhTri.Muc_do_thuong_tat
        txtPhan_tram_thuong_tat.Enabled = True
        txtMuc_do_thuong_tat.Enabled = True
      Else
        txtPhan_tram_thuong_tat.Enabled = False
        txtMuc_do_thuong_tat.Enabled = False
        chkThuong_tat.Checked = False
        txtPhan_tram_thuong_tat.Text = ""
        txtMuc_do_thuong_tat.Text = ""
      End If

      chkGia_dinh_liet_si.Checked = oHoSoChinhTri.Gia_dinh_liet_si

      cboTrinh_do_ly_luan_chinh_tri.Text = oHoSoChinhTri.Trinh_do_ly_luan_chinh_tri
      cboTrinh_do_quan_ly_nha_nuoc.Text = oHoSoChinhTri.Trinh_do_quan_ly_nha_nuoc
      cboTrinh_do_ngoai_ngu.Text = oHoSoChinhTri.Trinh_do_ngoai_ngu

      txtHuan_huy_chuong.Text = oHoSoChinhTri.Huan_huy_chuong
      txtTham_gia_to_chuc_chinh_tri_xa_hoi.Text = oHoSoChinhTri.Tham_gia_to_chuc_chinh_tri_xa_hoi
      txtTinh_trang_suc_khoe.Text = oHoSoChinhTri.Tinh_trang_suc_khoe
      txtTrinh_do_giao_duc_pho_thong.Text = oHoSoChinhTri.Trinh_do_giao_duc_pho_thong
      ' Stored only after the controls are filled, so if an exception occurs earlier, mID_can_bo
      ' keeps the previous ID.
      mID_can_bo = ID_can_bo

      If oHoSoChinhTri.Ngay_bo_nhiem_chuc_danh <> #12:00:00 AM# Then
        dtpNgay_bo_nhiem_chuc_danh.Value = oHoSoChinhTri.Ngay_bo_nhiem_chuc_danh


        dtpNgay_bo_nhiem_chuc_danh.Checked = True
      Else
        dtpNgay_bo_nhiem_chuc_danh.Checked = False
      End If

      cboHang_vien_chuc.Text = oHoSoChinhTri.Hang_vien_chuc
      cboTrinh_do_tin_hoc.Text = oHoSoChinhTri.Trinh_do_tin_hoc
      cboLinh_vuc_cong_tac.Text = oHoSoChinhTri.Linh_vuc_cong_tac
      cboTieng_dan_toc.Text = oHoSoChinhTri.Tieng_dan_toc
      cboTrinh_do_ngoai_ngu.Text = oHoSoChinhTri.Trinh_do_ngoai_ngu
      cboTrinh_do_tin_hoc.Text = oHoSoChinhTri.Trinh_do_tin_hoc
      ' For an ID of 0 or below, all dependent fields are disabled after the data-driven branches
      ' above have run, and only the two membership checkboxes stay usable.
      If mID_can_bo <= 0 Then
        Enable_control(GroupBox_DangVien, False)
        Enable_control(GroupBox_Doan_vien, False)
        chkDang_vien.Enabled = True
        chkDoan_vien.Enabled = True
        txtCap_bac_quan_doi.Enabled = False
        txtChuc_vu_quan_doi.Enabled = False
        txtLy_do_xuat_ngu.Enabled = False
        dtpNgay_nhap_ngu.Enabled = False
        dtpNgay_xuat_ngu.Enabled = False
        dtpNgay_tham_gia_CM.Enabled = False
        txtPhan_tram_thuong_tat.Enabled = False
        txtMuc_do_thuong_tat.Enabled = False
      End If

      SetQuyenTruyCap(Me.cmdSave, Nothing, Nothing, Nothing)
    Catch ex As Exception
      ' Errors are reported to the user here rather than passed to the caller.
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try


  End Sub
  ''' <summary>
  ''' Validates first. Dates are copied only from checked pickers; an unchecked picker leaves that
  ''' property at the new entity's value. Both user-name fields take the current user on every save.
  ''' CheckExist_hrHoSoChinhTri(mID_can_bo) then chooses between Insert_HoSoChinhTri and
  ''' Update_HoSoChinhTri, and the success message is shown only if neither throws.
  ''' </summary>
  Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
    Try
      ' A failed check returns without touching the store; CheckInputData has already shown its
      ' message and moved focus.
      If Not CheckInputData() Then Exit Sub
      Dim oHoSoChinhTri As New GarviLin.Entity.Entity.HoSoChinhTri
      Dim objHoSoChinhTri As New HoSoChinhTri_BLL

      oHoSoChinhTri.Can_nang = Can_nang.Text
      oHoSoChinhTri.Cap_bac = txtCap_bac_quan_doi.Text
      oHoSoChinhTri.Chieu_cao = Chieu_cao.Text
      oHoSoChinhTri.Chuc_vu_quan_doi = txtChuc_vu_quan_doi.Text
      oHoSoChinhTri.Dang_vien = chkDang_vien.Checked
      oHoSoChinhTri.Danh_hieu_phong_tang = txtDanh_hieu_phong_tang.Text
      oHoSoChinhTri.Doan_vien = chkDoan_vien.Checked
      ' The ID comes from the last load, not from any control, so the save always targets the
      ' record that was last loaded.
      oHoSoChinhTri.ID_can_bo = mID_can_bo
      ' For a combo cleared with the Delete key, SelectedValue no longer refers to a list item
      ' when it is read here.
      oHoSoChinhTri.ID_chuc_danh = cmbChuc_danh.SelectedValue

      oHoSoChinhTri.ID_hoc_ham = cmbHoc_ham.SelectedValue
      oHoSoChinhTri.ID_hoc_vi = cmbHoc_vi.SelectedValue
      oHoSoChinhTri.Kien_thuc_an_ninh_quoc_phong = txtKien_thuc_an_ninh_quoc_phong.Text
      oHoSoChinhTri.Ly_do_xuat_ngu = txtLy_do_xuat_ngu.Text
      oHoSoChinhTri.Muc_do_thuong_tat = txtMuc_do_thuong_tat.Text
      ' CheckInputData has already rejected non-numeric text here. A value such as "1995.6" still
      ' passes IsNumeric, and CInt rounds it to 1996.
      If txtNam_phong_tang_hoc_ham.Text <> "" Then
        oHoSoChinhTri.Nam_phong_tang_hoc_ham = CInt(txtNam_phong_tang_hoc_ham.Text)
      End If

      If dtpNgay_nhap_ngu.Checked Then
        oHoSoChinhTri.Ngay_nhap_ngu = dtpNgay_nhap_ngu.Value
      End If

      If dtpNgay_tham_gia_CM.Checked Then
        oHoSoChinhTri.Ngay_tham_gia_CM = dtpNgay_tham_gia_CM.Value
      End If

      If dtpNgay_vao_dang.Checked Then
        oHoSoChinhTri.Ngay_vao_dang = dtpNgay_vao_dang.Value
      End If

      If dtpNgay_vao_dang_chinh_thuc.Checked Then
        oHoSoChinhTri.Ngay_vao_dang_chinh_thuc = dtpNgay_vao_dang_chinh_thuc.Value
      End If


      If dtpNgay_vao_doan.Checked Then
        oHoSoChinhTri.Ngay_vao_doan = dtpNgay_vao_doan.Value
      End If

      If dtpNgay_xuat_ngu.Checked Then
        oHoSoChinhTri.Ngay_xuat_ngu = dtpNgay_xuat_ngu.Value
      End If

      oHoSoChinhTri.Nhom_mau = cmbNhom_mau.Text
      oHoSoChinhTri.Noi_ket_nap_dang = txtNoi_ket_nap_dang.Text
      oHoSoChinhTri.Noi_vao_doan = txtNoi_vao_doan.Text
      ' Only assigned when non-empty, so clearing the field leaves the entity's initial value
      ' rather than assigning an empty string.
      If txtPhan_tram_thuong_tat.Text <> "" Then oHoSoChinhTri.Phan_tram_thuong_tat = txtPhan_tram_thuong_tat.Text
      oHoSoChinhTri.So_the_dang_vien = txtSo_the_dang_vien.Text
      oHoSoChinhTri.So_truong_cong_tac = txtSo_truong_cong_tac.Text
      oHoSoChinhTri.Tham_gia_quan_doi = chkTham_gia_quan_doi.Checked
      oHoSoChinhTri.Tham_gia_to_chuc_chinh_tri_xa_hoi = txtTham_gia_to_chuc_chinh_tri_xa_hoi.Text
      oHoSoChinhTri.Thuong_tat = chkThuong_tat.Checked
      oHoSoChinhTri.Tinh_trang_suc_khoe = txtTinh_trang_suc_khoe.Text
      oHoSoChinhTri.Trinh_do_giao_duc_pho_thong = txtTrinh_do_giao_duc_pho_thong.Text
      ' Both names are set on insert and update alike; any distinction between creator and
      ' modifier is left to the business layer.
      oHoSoChinhTri.CreateUserName = gobjUser.UserName
      oHoSoChinhTri.ModifyUserName = gobjUser.UserName
      If dtpNgay_bo_nhiem_chuc_danh.Checked Then
        oHoSoChinhTri.Ngay_bo_nhiem_chuc_danh = dtpNgay_bo_nhiem_chuc_danh.Value
      End If
      oHoSoChinhTri.Gia_dinh_liet_si = chkGia_dinh_liet_si.Checked
      oHoSoChinhTri.Trinh_do_ly_luan_chinh_tri = cboTrinh_do_ly_luan_chinh_tri.Text
      oHoSoChinhTri.Trinh_do_quan_ly_nha_nuoc = cboTrinh_do_quan_ly_nha_nuoc.Text
      oHoSoChinhTri.Trinh_do_ngoai_ngu = cboTrinh_do_ngoai_ngu.Text

      oHoSoChinhTri.Huan_huy_chuong = txtHuan_huy_chuong.Text.Trim
      oHoSoChinhTri.Hang_vien_chuc = cboHang_vien_chuc.Text.Trim

      oHoSoChinhTri.Trinh_do_tin_hoc = cboTrinh_do_tin_hoc.Text
      oHoSoChinhTri.Linh_vuc_cong_tac = cboLinh_vuc_cong_tac.Text
      oHoSoChinhTri.Tieng_dan_toc = cboTieng_dan_toc.Text

      ' An existing record is updated by ID; otherwise a new one is inserted, with the same entity
      ' either way.
      If objHoSoChinhTri.CheckExist_hrHoSoChinhTri(mID_can_bo) = False Then
        objHoSoChinhTri.Insert_HoSoChinhTri(oHoSoChinhTri)
      Else
        objHoSoChinhTri.Update_HoSoChinhTri(oHoSoChinhTri, mID_can_bo)
      End If

      Thongbao("Bạn đã cập nhật thành công thông tin nhân sự !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub
  ''' <summary>
  ''' Maps one data row to a new entity by column name, so a missing column raises an error that is
  ''' rethrown to the caller. Empty or DBNull values become "" via ToString. Nullable dates and
  ''' integers are then skipped, leaving the entity's defaults, and the flag columns become False.
  ''' </summary>
  Private Function Converting(ByVal drHoSoChinhTri As DataRow) As GarviLin.Entity.Entity.HoSoChinhTri
    Try
      Dim oHoSoChinhTri As New GarviLin.Entity.Entity.HoSoChinhTri

      ' Integer columns are parsed from their text only when non-empty. For example "7" gives 7,
      ' while DBNull gives "" and the assignment is skipped.
      If drHoSoChinhTri("ID_can_bo").ToString <> "" Then
        oHoSoChinhTri.ID_can_bo = CInt(drHoSoChinhTri("ID_can_bo").ToString)
      End If
      ' An empty value yields False; otherwise the text, such as "True" or "False", is converted
      ' to Boolean on assignment. The same rule is applied to Doan_vien, Tham_gia_quan_doi and
      ' Thuong_tat.
      oHoSoChinhTri.Dang_vien = IIf(drHoSoChinhTri("Dang_vien").ToString = "", False, drHoSoChinhTri("Dang_vien").ToString)
      oHoSoChinhTri.So_the_dang_vien = drHoSoChinhTri("So_the_dang_vien").ToString
      ' Dates are assigned from their string form, so the conversion follows the current culture's
      ' date format.
      If drHoSoChinhTri("Ngay_vao_dang").ToString <> "" Then
        oHoSoChinhTri.Ngay_vao_dang = (drHoSoChinhTri("Ngay_vao_dang").ToString)
      End If
      If drHoSoChinhTri("Ngay_vao_dang_chinh_thuc").ToString <> "" Then
        oHoSoChinhTri.Ngay_vao_dang_chinh_thuc = (drHoSoChinhTri("Ngay_vao_dang_chinh_thuc").ToString)
      End If
      oHoSoChinhTri.Noi_ket_nap_dang = drHoSoChinhTri("Noi_ket_nap_dang").ToString
      oHoSoChinhTri.Doan_vien = IIf(drHoSoChinhTri("Doan_vien").ToString = "", False, drHoSoChinhTri("Doan_vien").ToString)
      If drHoSoChinhTri("Ngay_vao_doan").ToString <> "" Then
        oHoSoChinhTri.Ngay_vao_doan = (drHoSoChinhTri("Ngay_vao_doan").ToString)
      End If
      oHoSoChinhTri.Noi_vao_doan = drHoSoChinhTri("Noi_vao_doan").ToString
      oHoSoChinhTri.Tinh_trang_suc_khoe = drHoSoChinhTri("Tinh_trang_suc_khoe").ToString
      oHoSoChinhTri.Chieu_cao = drHoSoChinhTri("Chieu_cao").ToString
      oHoSoChinhTri.Can_nang = drHoSoChinhTri("Can_nang").ToString
      oHoSoChinhTri.Nhom_mau = drHoSoChinhTri("Nhom_mau").ToString
      oHoSoChinhTri.Tham_gia_quan_doi = IIf(drHoSoChinhTri("Tham_gia_quan_doi").ToString = "", False, drHoSoChinhTri("Tham_gia_quan_doi").ToString)
      If drHoSoChinhTri("Ngay_nhap_ngu").ToString <> "" Then
        oHoSoChinhTri.Ngay_nhap_ngu = (drHoSoChinhTri("Ngay_nhap_ngu").ToString)
      End If
      If drHoSoChinhTri("Ngay_tham_gia_CM").ToString <> "" Then
        oHoSoChinhTri.Ngay_tham_gia_CM = (drHoSoChinhTri("Ngay_tham_gia_CM").ToString)
      End If
      oHoSoChinhTri.Cap_bac = drHoSoChinhTri("Cap_bac").ToString
      oHoSoChinhTri.Chuc_vu_quan_doi = drHoSoChinhTri("Chuc_vu_quan_doi").ToString
      If drHoSoChinhTri("Ngay_xuat_ngu").ToString <> "" Then
        oHoSoChinhTri.Ngay_xuat_ngu = (drHoSoChinhTri("Ngay_xuat_ngu").ToString)
      End If

      oHoSoChinhTri.Ly_do_xuat_ngu = drHoSoChinhTri("Ly_do_xuat_ngu").ToString
      oHoSoChinhTri.Thuong_tat = IIf(drHoSoChinhTri("Thuong_tat").ToString = "", False, drHoSoChinhTri("Thuong_tat").ToString)
      oHoSoChinhTri.Muc_do_thuong_tat = drHoSoChinhTri("Muc_do_thuong_tat").ToString
      oHoSoChinhTri.Phan_tram_thuong_tat = drHoSoChinhTri("Phan_tram_thuong_tat").ToString
      oHoSoChinhTri.Trinh_do_giao_duc_pho_thong = drHoSoChinhTri("Trinh_do_giao_duc_pho_thong").ToString
      oHoSoChinhTri.Kien_thuc_an_ninh_quoc_phong = drHoSoChinhTri("Kien_thuc_an_ninh_quoc_phong").ToString
      If drHoSoChinhTri("ID_hoc_ham").ToString <> "" Then
        oHoSoChinhTri.ID_hoc_ham = CInt(drHoSoChinhTri("ID_hoc_ham").ToString)
      End If
      If drHoSoChinhTri("Nam_phong_tang_hoc_ham").ToString <> "" Then
        oHoSoChinhTri.Nam_phong_tang_hoc_ham = CInt(drHoSoChinhTri("Nam_phong_tang_hoc_ham").ToString)
      End If
      If drHoSoChinhTri("ID_hoc_vi").ToString <> "" Then
        oHoSoChinhTri.ID_hoc_vi = CInt(drHoSoChinhTri("ID_hoc_vi").ToString)
      End If
      If drHoSoChinhTri("ID_chuc_danh").ToString <> "" Then
        oHoSoChinhTri.ID_chuc_danh = CInt(drHoSoChinhTri("ID_chuc_danh").ToString)
      End If
      oHoSoChinhTri.So_truong_cong_tac = drHoSoChinhTri("So_truong_cong_tac").ToString
      oHoSoChinhTri.Tham_gia_to_chuc_chinh_tri_xa_hoi = drHoSoChinhTri("Tham_gia_to_chuc_chinh_tri_xa_hoi").ToString
      oHoSoChinhTri.Danh_hieu_phong_tang = drHoSoChinhTri("Danh_hieu_phong_tang").ToString
      ' Read here but not shown or saved by this form.
      oHoSoChinhTri.Lich_su_ban_than1 = drHoSoChinhTri("Lich_su_ban_than1").ToString
      oHoSoChinhTri.Lich_su_ban_than2 = drHoSoChinhTri("Lich_su_ban_than2").ToString
      oHoSoChinhTri.Lich_su_ban_than3 = drHoSoChinhTri("Lich_su_ban_than3").ToString
      oHoSoChinhTri.CreateUserName = drHoSoChinhTri("CreateUserName").ToString
      oHoSoChinhTri.ModifyUserName = drHoSoChinhTri("ModifyUserName").ToString
      If drHoSoChinhTri("CreateDate").ToString <> "" Then
        oHoSoChinhTri.CreateDate = (drHoSoChinhTri("CreateDate").ToString)
      End If
      If drHoSoChinhTri("ModifyDate").ToString <> "" Then
        oHoSoChinhTri.ModifyDate = (drHoSoChinhTri("ModifyDate").ToString)
      End If
      If drHoSoChinhTri("Ngay_bo_nhiem_chuc_danh").ToString <> "" Then
        oHoSoChinhTri.Ngay_bo_nhiem_chuc_danh = (drHoSoChinhTri("Ngay_bo_nhiem_chuc_danh").ToString)
      End If
      ' Converted with CBool only when present; an empty value leaves the entity's default.
      If drHoSoChinhTri("Gia_dinh_liet_si").ToString <> "" Then
        oHoSoChinhTri.Gia_dinh_liet_si = CBool(drHoSoChinhTri("Gia_dinh_liet_si").ToString)
      End If
      oHoSoChinhTri.Huan_huy_chuong = drHoSoChinhTri("Huan_huy_chuong").ToString
      oHoSoChinhTri.Trinh_do_ly_luan_chinh_tri = drHoSoChinhTri("Trinh_do_ly_luan_chinh_tri").ToString

      oHoSoChinhTri.Trinh_do_quan_ly_nha_nuoc = drHoSoChinhTri("Trinh_do_quan_ly_nha_nuoc").ToString
      oHoSoChinhTri.Hang_vien_chuc = drHoSoChinhTri("Hang_vien_chuc").ToString
      oHoSoChinhTri.Linh_vuc_cong_tac = drHoSoChinhTri("Linh_vuc_cong_tac").ToString

      oHoSoChinhTri.Trinh_do_ly_luan_chinh_tri = drHoSoChinhTri("Trinh_do_ly_luan_chinh_tri").ToString

      oHoSoChinhTri.Trinh_do_quan_ly_nha_nuoc = drHoSoChinhTri("Trinh_do_quan_ly_nha_nuoc").ToString
      oHoSoChinhTri.Trinh_do_ngoai_ngu = drHoSoChinhTri("Trinh_do_ngoai_ngu").ToString

      oHoSoChinhTri.Trinh_do_tin_hoc = drHoSoChinhTri("Trinh_do_tin_hoc").ToString
      oHoSoChinhTri.Tieng_dan_toc = drHoSoChinhTri("Tieng_dan_toc").ToString

      Return oHoSoChinhTri
    Catch ex As Exception
      Throw ex
    End Try

  End Function

  ''' <summary>
  ''' Validates the inputs and returns True when there is nothing to correct. oControlFocus holds
  ''' the first control that failed, so with several checks the earliest failure gets focus. Today
  ''' only Nam_phong_tang_hoc_ham is checked: empty text passes, and text IsNumeric rejects, such as
  ''' "19x5", fails.
  ''' </summary>
  Private Function CheckInputData() As Boolean
    Dim oControlFocus As Control = Nothing
    If ErrorProvider1 IsNot Nothing Then
      ErrorProvider1.Dispose()
    End If

    If txtNam_phong_tang_hoc_ham.Text <> "" Then
      If Not IsNumeric(txtNam_phong_tang_hoc_ham.Text) Then
        SetErrPro(txtNam_phong_tang_hoc_ham, ErrorProvider1, "Bạn hãy nhập năm phong tặng kiểu số !", ErrorIconAlignment.MiddleLeft)
        If oControlFocus Is Nothing Then oControlFocus = txtNam_phong_tang_hoc_ham
      End If
    End If


    ' On failure the user hears a beep, gets one summary message and has focus moved to the first
    ' marked control before False is returned.
    If Not oControlFocus Is Nothing Then
      Beep()
      Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
      oControlFocus.Focus()
      Return False
    Else
      Return True
    End If
  End Function
#End Region

#Region " Form "
  ''' <summary>
  ''' Ticking the box turns the group on; clearing it turns the group off but keeps the checkbox
  ''' itself usable. Field values are not cleared here, so they are still saved.
  ''' </summary>
  Private Sub chkDang_vien_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDang_vien.CheckedChanged
    Try
      If chkDang_vien.Checked = True Then
        Enable_control(GroupBox_DangVien, True)
      Else
        Enable_control(GroupBox_DangVien, False)
        chkDang_vien.Enabled = True
      End If
    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

  ''' <summary>
  ''' Same rule as for Dang_vien, applied to the Doan_vien group.
  ''' </summary>
  Private Sub chkDoan_vien_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDoan_vien.CheckedChanged
    Try
      If chkDoan_vien.Checked = True Then
        Enable_control(GroupBox_Doan_vien, True)
      Else
        Enable_control(GroupBox_Doan_vien, False)
        chkDoan_vien.Enabled = True
      End If
    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

  ''' <summary>
  ''' Toggles the six military fields one by one. Their contents stay in place when disabled and are
  ''' still read by cmdSave_Click.
  ''' </summary>
  Private Sub chkTham_gia_quan_doi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTham_gia_quan_doi.CheckedChanged
    Try
      If chkTham_gia_quan_doi.Checked = True Then
        txtCap_bac_quan_doi.Enabled = True
        txtChuc_vu_quan_doi.Enabled = True
        txtLy_do_xuat_ngu.Enabled = True
        dtpNgay_nhap_ngu.Enabled = True
        dtpNgay_xuat_ngu.Enabled = True
        dtpNgay_tham_gia_CM.Enabled = True
      Else
        txtCap_bac_quan_doi.Enabled = False
        txtChuc_vu_quan_doi.Enabled = False
        txtLy_do_xuat_ngu.Enabled = False
        dtpNgay_nhap_ngu.Enabled = False
        dtpNgay_xuat_ngu.Enabled = False
        dtpNgay_tham_gia_CM.Enabled = False
      End If
    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

  ''' <summary>
  ''' Also bound to chkGia_dinh_liet_si, but it only reads chkThuong_tat, so ticking that box just
  ''' reapplies the current injury-field state.
  ''' </summary>
  Private Sub chkThuong_tat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThuong_tat.CheckedChanged, chkGia_dinh_liet_si.CheckedChanged
    Try
      If chkThuong_tat.Checked = True Then
        txtPhan_tram_thuong_tat.Enabled = True
        txtMuc_do_thuong_tat.Enabled = True
      Else
        txtPhan_tram_thuong_tat.Enabled = False
        txtMuc_do_thuong_tat.Enabled = False
      End If
    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

  ''' <summary>
  ''' One handler for four combos; the sender's Name decides which one is cleared.
  ''' </summary>
  Private Sub cmbHoc_ham_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHoc_ham.KeyDown, _
   cmbHoc_vi.KeyDown, cmbChuc_danh.KeyDown, cmbNhom_mau.KeyDown
    Try
      ' Delete clears both the selection and the text, so the save reads an unselected combo;
      ' other keys do nothing here.
      If e.KeyCode = Keys.Delete Then
        ' The match is on the control's Name string, so renaming a combo in the designer silently
        ' stops Delete from clearing it.
        If CType(sender, Control).Name.ToString = "cmbHoc_ham" Then
          cmbHoc_ham.SelectedIndex = -1
          cmbHoc_ham.Text = ""
        ElseIf CType(sender, Control).Name.ToString = "cmbChuc_danh" Then
          cmbChuc_danh.SelectedIndex = -1
          cmbChuc_danh.Text = ""
        ElseIf CType(sender, Control).Name.ToString = "cmbHoc_vi" Then
          cmbHoc_vi.SelectedIndex = -1
          cmbHoc_vi.Text = ""
        ElseIf CType(sender, Control).Name.ToString = "cmbNhom_mau" Then
          cmbNhom_mau.SelectedIndex = -1
          cmbNhom_mau.Text = ""
        End If


      End If
    Catch ex As Exception
      Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
    End Try
  End Sub

#End Region

End Class
