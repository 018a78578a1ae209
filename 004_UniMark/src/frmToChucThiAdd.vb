' Runs a modal dialog that sets up, edits and commits one exam sitting per subject, attempt and
' round. ShowDialog stores the caller's context in fields. The Load handler fills the controls,
' then either reloads a stored sitting or prepares a new one in clsTCThi. The combo handler
' repeats that lookup whenever the subject, attempt or round changes. Several add handlers merge
' chosen students into entry 0 of clsTCThi, the delete handlers prune it, and cmdToChucThi_Click
' validates, writes and numbers it. The Loader flag keeps the change handlers idle until Load has
' finished.
Imports System.Data
Imports System.Drawing.Drawing2D
Imports System.Drawing
Public Class frmToChucThiAdd
    ''' <summary>
    ''' Semester and year of the sitting; the change handlers look nothing up until the semester is
    ''' above 0 and the year is non-empty.
    ''' </summary>
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    ''' <summary>
    ''' Scope of the sitting. The plain fields follow the selector control and, in edit mode, the
    ''' stored sitting. The copies ending in 1 keep the caller's original values, so Load can push
    ''' them back into the selector at its end.
    ''' </summary>
    Dim mID_he As Integer
    Dim mID_he1 As Integer
    Dim mID_khoa As Integer
    Dim mID_khoa1 As Integer
    Dim mKhoa_hoc As Integer
    Dim mKhoa_hoc1 As Integer

    Dim mID_chuyen_nganh As Integer
    Dim mID_chuyen_nganh1 As Integer

    ''' <summary>
    ''' Attempt and round numbers, 1-based: the handlers derive them as combo index + 1, so attempt
    ''' index 0 gives mLan_thi = 1, and Load maps them back with - 1.
    ''' </summary>
    Dim mLan_thi As Integer = 0
    Dim mDot_thi As Integer = 0
    Dim mID_mon As Integer = 0
    Dim mTen_mon As String = ""
    Dim mID_mon_tc As Integer = 0
    Dim mID_lop_tc As Integer = 0
    Dim mTen_lop_tc As String = ""
    ''' <summary>
    ''' Id lists read from the selector control; dsID_dt picks the training programs whose subjects
    ''' Add_MonHoc lists, and it is also passed to the multi-subject dialog.
    ''' </summary>
    Dim dsID_lop As String = "0"
    Dim dsID_dt As String = "0"

    ''' <summary>
    ''' False until the last line of Load. The change handlers and
    ''' Add_DanhSach_ToChucThi_ChonNhieuMon do nothing while it is False, so filling combos during
    ''' Load does not trigger lookups or reset the sitting.
    ''' </summary>
    Dim Loader As Boolean = False

    Dim clsCTDT As GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Business object holding the sitting being built; the code always works on its entry 0. It is
    ''' replaced by a fresh instance whenever a stored sitting is reloaded by id.
    ''' </summary>
    Dim clsTCThi As New GarviLin.BLL.Business.TochucThi_BLL
    Dim clsLop As GarviLin.BLL.Business.DanhSach_BLL
    ''' <summary>
    ''' Room table with a Chon column, set by DanhSachPhongThi or returned by the room dialog.
    ''' CheckValidate refuses to commit while it is Nothing.
    ''' </summary>
    Dim dt_phong_chon As DataTable

    ''' <summary>
    ''' Room count returned by the room dialog; a nonzero value lets CheckValidate pass even when no
    ''' row of dt_phong_chon is ticked.
    ''' </summary>
    Dim mSo_phong_to_chuc As Integer = 0
    Dim clsPhongHoc As New GarviLin.BLL.Business.PhongHoc_BLL
    ''' <summary>
    ''' Passed to DanhSachPhongThi and to the room dialog alongside the student count.
    ''' </summary>
    Dim So_sv_da_xep As Integer = 0
    ''' <summary>
    ''' Id of the stored sitting, or -1 after a lookup finds none; it also decides the button states
    ''' when the multi-subject box is toggled.
    ''' </summary>
    Dim mID_thi As Integer

    ''' <summary>
    ''' Subjects chosen in the multi-subject dialog. A non-empty table switches add, validate and
    ''' commit to multi-subject behaviour, and two or more rows set a flag on the room dialog.
    ''' </summary>
    Dim mdtMonChonNhieu As New DataTable
    ''' <summary>
    ''' Students returned by the last add dialog; Add_DanhSachThiChiTiet merges this same table
    ''' again for each subject of a multi-subject commit.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Starting candidate number as typed text, "1" by default; kept so Add_DanhSachThiChiTiet can
    ''' renumber with the same start.
    ''' </summary>
    Dim mSo_dau As String = "1"
    ''' <summary>
    ''' Plan mode: hides the student add, delete and numbering buttons, skips the student-count
    ''' check in CheckValidate and lets the room dialog use the typed planned count.
    ''' </summary>
    Dim mTo_chuc_thi_theo_ke_hoach As Boolean = True
    ''' <summary>
    ''' Supplies the ineligible-student views that every add path consults for symbols and notes.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc
    ''' <summary>
    ''' True when opened for an existing sitting; it stops the combo handler from replacing mID_thi
    ''' or building a new entity.
    ''' </summary>
    Dim mEdit As Boolean = False
    Dim mMon_chung As Boolean
    ''' <summary>
    ''' Stores the caller's context and then opens the form modally. Every field read by the Load
    ''' handler is set here first, because Load runs inside the Me.ShowDialog call. Edit with ID_thi
    ''' reopens a stored sitting; otherwise the sitting is looked up or created from the attempt,
    ''' round and scope. After a successful commit the form's Tag is 1.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal Hoc_ky As Integer, ByVal Nam_hoc As String, ByVal Dot_thi As Integer, ByVal Lan_thi As Integer, ByVal To_chuc_thi_theo_ke_hoach As Boolean, ByVal Edit As Boolean, ByVal ID_thi As Integer, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mLan_thi = Lan_thi
        mDot_thi = Dot_thi
        mTo_chuc_thi_theo_ke_hoach = To_chuc_thi_theo_ke_hoach
        mID_thi = ID_thi
        mID_he = ID_he
        mID_he1 = ID_he
        mID_khoa = ID_khoa
        mID_khoa1 = ID_khoa
        mKhoa_hoc = Khoa_hoc
        mKhoa_hoc1 = Khoa_hoc
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_chuyen_nganh1 = ID_chuyen_nganh

        mEdit = Edit
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Configures the form in a fixed order: unit-specific visibility, combo contents, caller
    ''' selections, then either the edit-mode reload or the new-sitting setup, then plan-mode
    ''' hiding. Loader stays False for most of this, so the change handlers fired by these
    ''' assignments return at once.
    ''' </summary>
    Private Sub frmToChucThiAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Tham so cau hinh he thong
        Dim clsCauHinh As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        ' The configured unit value is compared with literal codes to show or hide unit-specific
        ' controls; a value that matches none of them leaves the designer defaults.
        Dim Don_vi_su_dung As String = clsCauHinh.Doc_tham_so("Don_vi_su_dung")
        If Don_vi_su_dung = "PELVILIO" Then
            optTinChi.Checked = True
            optNienChe.Visible = False
        End If
        If Don_vi_su_dung = "RALVILIO" Then
            cmdAdd_SVHL1.Visible = True
        End If

        If Don_vi_su_dung = "TALTENOR" Then
            cmbLan_hoc.Visible = True
            lblLan_hoc.Visible = True
        End If
        SetUpDataGridView(grdViewDanhSachThi)
        LoadComboBox()
        cmbHoc_ky.SelectedValue = mHoc_ky
        cmbNam_hoc.Text = mNam_hoc
        cmbOrder.SelectedIndex = 0
        cmbLan_hoc.SelectedIndex = 0
        ' For one configured value cmdXep_phong's selection is left as designed; its SelectedIndex
        ' is later passed to TocChucThi.
        If Not Don_vi_su_dung = "BRIDELIN" Then cmdXep_phong.SelectedIndex = 0
        ' The selector loads its lists before any of its combos are given values below.
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        ' A business object built from the caller's mID_he supplies So_lan_thi_lai, which decides
        ' how many attempts the attempt combo offers; in edit mode it is replaced right after.
        clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(mID_he, optNienChe.Checked, 0)

        Add_LanThi(cmbLan_thi, clsTCThi.So_lan_thi_lai)
        If mEdit Then
            ' Edit mode: reload the stored sitting by id and copy its fields into the controls;
            ' entry 0 is that sitting.
            clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(mID_thi, False, 0)


            grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(clsTCThi.ToChucThi(0).ID_thi).DefaultView
            ' The count box shows the bound view's row count; CheckValidate later reads it.
            txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count
            mID_he = clsTCThi.ToChucThi(0).ID_he
            HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he
            mID_khoa = clsTCThi.ToChucThi(0).ID_khoa
            HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = mID_khoa
            mKhoa_hoc = clsTCThi.ToChucThi(0).Khoa_hoc
            HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = mKhoa_hoc
            mID_chuyen_nganh = clsTCThi.ToChucThi(0).ID_chuyen_nganh
            HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue = mID_chuyen_nganh
            mID_mon = clsTCThi.ToChucThi(0).ID_mon
            dtpNgay_thi.Value = clsTCThi.ToChucThi(0).Ngay_thi
            cmbCa.SelectedIndex = clsTCThi.ToChucThi(0).Ca_thi
            cmbDot_thi.Text = clsTCThi.ToChucThi(0).Dot_thi
            cmbTu_tiet.Text = clsTCThi.ToChucThi(0).Tu_tiet
            cmbDen_tiet.Text = clsTCThi.ToChucThi(0).Den_tiet
            txtGio_thi.Text = clsTCThi.ToChucThi(0).Gio_thi
            ' Lan_thi is stored 1-based, so Lan_thi 2 selects combo index 1; the combo is then
            ' locked so the attempt cannot change.
            cmbLan_thi.SelectedIndex = clsTCThi.ToChucThi(0).Lan_thi - 1
            cmbLan_thi.Enabled = False

            Dim clsDanhMuc As New GarviLin.BLL.Business.DanhMuc_BLL
            ' The full subject table is used instead of the program filter, so the stored subject
            ' can be shown even when it lies outside the currently listed subjects.
            Dim dvChuyenNganh As DataView = clsDanhMuc.LoadDanhMuc("SELECT * FROM svMonHoc").DefaultView

            ' Loader is held False while the subject combo is filled and set, so its
            ' SelectedIndexChanged does not rerun the lookup. It is raised here and raised again
            ' at the end of Load.
            Loader = False
            FillCombo(cmbID_mon, dvChuyenNganh, "ID_mon", "Ten_mon")
            cmbID_mon.SelectedValue = clsTCThi.ToChucThi(0).ID_mon
            cmbID_mon.Enabled = False
            Loader = True
            cmdAdd_sinh_vien.Visible = Not Me.Enabled
            cmdDelete_sinh_vien.Visible = False
            cmdLap_so_bao_danh.Visible = False
            cmdChon_phongthi.Visible = False
            cmdToChucThi.Visible = False
            HeKhoaKhoaLop1.Enabled = False
            optNienChe.Enabled = False
            optTinChi.Enabled = False
        Else
            ' New sitting: preselect the caller's attempt and round as index = number - 1, so
            ' attempt 1 gives index 0. Loader is still False, so these selections do not run the
            ' lookup yet.
            If cmbLan_thi.Items.Count >= 1 Then
                cmbLan_thi.SelectedIndex = mLan_thi - 1
            End If

            If cmbDot_thi.Items.Count >= 1 Then
                cmbDot_thi.SelectedIndex = mDot_thi - 1
            End If
            ' Called directly to copy the selector's scope into the fields; it skips Add_MonHoc
            ' here because Loader is False.
            HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_()

            ' cmdUpdate_LichThi only rewrites an existing sitting by mID_thi, so it is shown only
            ' in edit mode.
            cmdUpdate_LichThi.Visible = False
        End If
        If mTo_chuc_thi_theo_ke_hoach Then
            lblSo_sv_ke_hoach.Visible = True
            txtSo_sv_ke_hoach_thi.Visible = True
            cmdAdd_sinh_vien.Visible = False
            cmdAdd_SVHL1.Visible = False
            cmdDelete_sinh_vien.Visible = False
            cmdLap_so_bao_danh.Visible = False
        End If

        ' Reapplies the caller's original scope to the selector, since the edit branch may have
        ' changed it, then rereads mID_he from the selector.
        HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he1
        HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = mID_khoa1
        HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = mKhoa_hoc1
        HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue = mID_chuyen_nganh1
        mID_he = HeKhoaKhoaLop1.ID_he

        Loader = True
    End Sub

    ''' <summary>
    ''' Fills the whole form with a vertical (90 degree) linear gradient from gBgColor1 to
    ''' gBgColor2. A brush is created on each paint and disposed at the end of it.
    ''' </summary>
    Private Sub frmToChucThiAdd_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gradientBrush As Brush
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        gradientBrush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(gradientBrush, 0, 0, Me.Width, Me.Height)
        gradientBrush.Dispose()
    End Sub

    Private Sub frmToChucThiAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Sets Chon on each row of the bound view. Rows hidden by the view's RowFilter, such as K or
    ''' K1 rows after room selection, are not counted in dvDanhSach.Count and keep their value.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim dvDanhSach As DataView = grdViewDanhSachThi.DataSource
        If dvDanhSach IsNot Nothing Then
            Dim i As Integer
            For i = 0 To dvDanhSach.Count - 1
                dvDanhSach(i)("Chon") = chkAll.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Presets the period range from the shift, by combo index: shift 0 gives indexes 0 to 2, shift
    ''' 1 gives 5 to 7, shift 2 gives 9 to 11. Since periods are saved as index + 1, shift 1 is
    ''' saved as periods 6 to 8. Any other shift leaves the periods unchanged, and an index beyond
    ''' the period list is caught and ignored.
    ''' </summary>
    Private Sub cmbCa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCa.SelectedIndexChanged
        Try
            If cmbCa.SelectedIndex = 0 Then
                cmbTu_tiet.SelectedIndex = 0
                cmbDen_tiet.SelectedIndex = 2
            ElseIf cmbCa.SelectedIndex = 1 Then
                cmbTu_tiet.SelectedIndex = 5
                cmbDen_tiet.SelectedIndex = 7
            ElseIf cmbCa.SelectedIndex = 2 Then
                cmbTu_tiet.SelectedIndex = 9
                cmbDen_tiet.SelectedIndex = 11
            End If
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Shared by the subject, attempt and round combos. Once all keys are set, it clears clsTCThi
    ''' and asks CheckExist_svTochucThi for a stored sitting with the same semester, year, mID_he,
    ''' mID_khoa, subject, attempt and round. Outside edit mode, a found sitting is reloaded into
    ''' the form; otherwise a new unsaved sitting is built from the current controls and added as
    ''' entry 0. In edit mode neither branch runs after the clearing.
    ''' </summary>
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_mon.SelectedIndexChanged, cmbLan_thi.SelectedIndexChanged, cmbDot_thi.SelectedIndexChanged
        If Loader Then
            ' An empty subject selection converts to 0 and fails the check below.
            mID_mon = cmbID_mon.SelectedValue
            If (mHoc_ky > 0) And (mNam_hoc <> "") And (mID_mon > 0) And (cmbLan_thi.SelectedIndex + 1 > 0) And (cmbDot_thi.SelectedIndex >= 0) And (cmbID_mon.SelectedValue > 0) Then
                Dim ID_thi As Integer
                mLan_thi = cmbLan_thi.SelectedIndex + 1

                mDot_thi = cmbDot_thi.SelectedIndex + 1
                If clsTCThi.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To clsTCThi.Count - 1
                        clsTCThi.Remove(i)
                    Next
                End If
                Dim dt As DataTable
                dt = clsTCThi.CheckExist_svTochucThi(mHoc_ky, mNam_hoc, mID_he, mID_khoa, mID_mon, mLan_thi, mDot_thi)

                ' The first matching row supplies the id; -1 marks that none is stored.
                If dt.Rows.Count > 0 Then
                    ID_thi = dt.Rows(0)("ID_thi")
                Else
                    ID_thi = -1
                End If

                ' In edit mode the sitting opened by ShowDialog keeps its id, even when the keys
                ' now match another one.
                If mEdit = False Then
                    mID_thi = ID_thi
                End If

                If mID_thi > 0 And mEdit = False Then
                    clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(mID_thi, False, 0)

                    grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(clsTCThi.ToChucThi(0).ID_thi).DefaultView
                    txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count


                    cmbID_mon.SelectedValue = clsTCThi.ToChucThi(0).ID_mon
                    dtpNgay_thi.Value = clsTCThi.ToChucThi(0).Ngay_thi
                    cmbCa.SelectedIndex = clsTCThi.ToChucThi(0).Ca_thi
                    cmbDot_thi.Text = clsTCThi.ToChucThi(0).Dot_thi
                    cmbTu_tiet.Text = clsTCThi.ToChucThi(0).Tu_tiet
                    cmbDen_tiet.Text = clsTCThi.ToChucThi(0).Den_tiet
                    txtGio_thi.Text = clsTCThi.ToChucThi(0).Gio_thi
                    ' Rebuilds the room list for the reloaded sitting, so CheckValidate finds
                    ' dt_phong_chon set.
                    dt_phong_chon = clsPhongHoc.DanhSachPhongThi(clsTCThi, So_sv_da_xep)

                Else
                    If mEdit = False Then
                        ' The new sitting takes its schedule from the controls as they stand; here
                        ' Tu_tiet and Den_tiet are set to the raw combo indexes.
                        Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
                        to_chuc_thi.Hoc_ky = mHoc_ky
                        to_chuc_thi.Nam_hoc = mNam_hoc
                        to_chuc_thi.ID_he = mID_he
                        to_chuc_thi.ID_khoa = mID_khoa
                        to_chuc_thi.Lan_thi = mLan_thi
                        to_chuc_thi.Dot_thi = mDot_thi
                        to_chuc_thi.ID_mon = mID_mon
                        to_chuc_thi.Ngay_thi = dtpNgay_thi.Value
                        to_chuc_thi.Ca_thi = cmbCa.SelectedIndex
                        to_chuc_thi.Gio_thi = txtGio_thi.Text.Trim
                        to_chuc_thi.Tu_tiet = cmbTu_tiet.SelectedIndex
                        to_chuc_thi.Den_tiet = cmbDen_tiet.SelectedIndex

                        clsTCThi.Add(to_chuc_thi)
                        ' The grid is bound to the list for id 0, the unsaved sitting, and the
                        ' count box is reset. Outside plan mode CheckValidate then asks for
                        ' students before it allows a commit.
                        grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(0).DefaultView
                        txtSo_sv.Text = 0
                        dt_phong_chon = clsPhongHoc.DanhSachPhongThi(clsTCThi, So_sv_da_xep)
                        cmdToChucThi.Enabled = True
                        cmdAdd_sinh_vien.Enabled = True
                        cmdDelete_sinh_vien.Enabled = True
                        cmdLap_so_bao_danh.Enabled = True
                    End If

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens frmToChucThiThemSinhVien with the current list and scope, then merges the students it
    ''' returns into the detail list of entry 0. In multi-subject optNienChe mode the dialog gets
    ''' the first chosen subject. If no subject has been chosen, the dialog is not opened and its
    ''' Tag stays unset, so the merge below is skipped.
    ''' </summary>
    Private Sub cmdAdd_sinh_vien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd_sinh_vien.Click
        ' The guard stops only when no subject is chosen and ID_he is also negative.
        If (cmbID_mon.SelectedValue <= 0) And (HeKhoaKhoaLop1.ID_he < 0) Then
            Thongbao("Bạn hãy chọn hệ đào tạo và môn học để thêm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            cmbID_mon.Focus()
            Exit Sub
        End If
        Dim dvDanhSach As DataView = grdViewDanhSachThi.DataSource
        Dim frm As New frmToChucThiThemSinhVien
        frm.Mon_chung = Mon_chung
        Dim ID_mon_add As Integer = 0
        If (chkChonNhieuMon.Checked = True) And (optNienChe.Checked = True) Then
            If mdtMonChonNhieu.Rows.Count > 0 Then
                ID_mon_add = mdtMonChonNhieu.Rows(0)("ID_mon")
                frm.ShowDialog(dvDanhSach, mHoc_ky, mNam_hoc, mLan_thi, ID_mon_add, optNienChe.Checked, grdViewDanhSachThi.DataSource, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
            Else
                Thongbao("Bạn phải chọn lại học phần để tổ chức thi!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Else
            frm.ShowDialog(dvDanhSach, mHoc_ky, mNam_hoc, mLan_thi, mID_mon, optNienChe.Checked, grdViewDanhSachThi.DataSource, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
        End If


        If frm.Tag = 1 Then

            Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
            ' The selection is read as the whole table behind the dialog's grid view.
            mdtDanhSachSinhVien = frm.grdViewDanhSachChon.DataSource.Table
            If clsTCThi.Count > 0 Then
                to_chuc_thi = clsTCThi.ToChucThi(0)
            End If

            Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
            Dim Nam_hoc As String = cmbNam_hoc.Text
            Dim obj As New GarviLin.MarkCore.Entity.Lop
            Dim dv As DataView
            ' Loads the ineligible-student view for the subject, keeps the approved rows for the
            ' chosen study attempt and sorts by ID_sv so Find can look students up. With
            ' cmbLan_hoc at index 0 the filter reads Duyet = 'True' AND Lan_hoc_kt=1.
            dv = clsDiemCore.Load_DanhSachHocPhanKhongDuDieuKienThiChiTietTungMon(gobjUser.ID_dv, mHoc_ky, mNam_hoc, mID_mon, obj) 'Sinh vien khong du dieu kien thi
            dv.RowFilter = "Duyet = 'True' AND Lan_hoc_kt=" & (cmbLan_hoc.SelectedIndex + 1).ToString
            dv.Sort = "ID_sv"
            Dim i, ID_sv_kk, dong As Integer
            For i = 0 To mdtDanhSachSinhVien.Rows.Count - 1
                ' Students already in the detail list are skipped, so a repeated selection never
                ' adds duplicates; Tim_sinh_vien gives a negative index when the student is
                ' absent.
                If to_chuc_thi.dsChiTietSinhVien.Tim_sinh_vien(mdtDanhSachSinhVien.Rows(i)("ID_sv")) < 0 Then
                    Dim to_chuc_thi_chi_tiet As New GarviLin.Entity.Entity.TochucThiChiTiet
                    dong = dv.Find(mdtDanhSachSinhVien.Rows(i)("ID_sv"))
                    to_chuc_thi_chi_tiet.ID_sv = mdtDanhSachSinhVien.Rows(i)("ID_sv")
                    to_chuc_thi_chi_tiet.Ma_sv = mdtDanhSachSinhVien.Rows(i)("Ma_sv")
                    to_chuc_thi_chi_tiet.Ho_ten = mdtDanhSachSinhVien.Rows(i)("Ho_ten")
                    ' A DBNull birth date becomes an empty string here and stays unset.
                    If mdtDanhSachSinhVien.Rows(i)("Ngay_sinh").ToString <> "" Then
                        to_chuc_thi_chi_tiet.Ngay_sinh = mdtDanhSachSinhVien.Rows(i)("Ngay_sinh")
                    End If
                    to_chuc_thi_chi_tiet.Ten_lop = mdtDanhSachSinhVien.Rows(i)("Ten_lop")
                    to_chuc_thi_chi_tiet.ID_lop = mdtDanhSachSinhVien.Rows(i)("ID_lop")
                    to_chuc_thi_chi_tiet.Hoc_ky_thi = mdtDanhSachSinhVien.Rows(i)("Hoc_ky_thi").ToString()
                    to_chuc_thi_chi_tiet.Nam_hoc_thi = mdtDanhSachSinhVien.Rows(i)("Nam_hoc_thi").ToString()

                    ' A student found in the ineligible view takes that view's symbol and Ly_do.
                    ' Any other student keeps the symbol from the dialog and gets an empty note.
                    If dong >= 0 Then
                        to_chuc_thi_chi_tiet.Ky_hieu_thi = dv(dong)("Ky_hieu_khong_thi")
                        to_chuc_thi_chi_tiet.Ghi_chu_thi = dv(dong)("Ly_do")
                    Else
                        to_chuc_thi_chi_tiet.Ky_hieu_thi = mdtDanhSachSinhVien.Rows(i)("Ky_hieu_thi").ToString()
                        to_chuc_thi_chi_tiet.Ghi_chu_thi = ""
                    End If

                    to_chuc_thi.dsChiTietSinhVien.Add(to_chuc_thi_chi_tiet)
                End If
            Next
            ' Rebinding from clsTCThi shows the merged detail list instead of the dialog's table,
            ' and the count box follows the new row count.
            grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(to_chuc_thi.ID_thi).DefaultView
            txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count

        End If

    End Sub

    ''' <summary>
    ''' Removes the ticked students from entry 0's detail list and rebinds the grid from clsTCThi.
    ''' Moving focus and calling EndEdit first commits a checkbox still being edited, so its Chon
    ''' value is read correctly. A ticked row whose student is not in the detail list is not
    ''' counted.
    ''' </summary>
    Private Sub cmdDelete_sinh_vien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete_sinh_vien.Click
        Try
            cmbHoc_ky.Focus()
            grdViewDanhSachThi.EndEdit()
            Dim dvDanhSach As DataView = grdViewDanhSachThi.DataSource
            If dvDanhSach IsNot Nothing Then
                Dim so_sv_xoa As Integer = 0
                Dim i, ID_sv_kiem_tra, dong As Integer
                If clsTCThi.Count > 0 Then
                    Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
                    to_chuc_thi = clsTCThi.ToChucThi(0)
                    For i = 0 To dvDanhSach.Count - 1
                        If dvDanhSach(i)("Chon") Then
                            dong = to_chuc_thi.dsChiTietSinhVien.Tim_sinh_vien(dvDanhSach(i)("ID_sv"))
                            If dong >= 0 Then
                                to_chuc_thi.dsChiTietSinhVien.Remove(dong)
                                so_sv_xoa = so_sv_xoa + 1
                            End If
                        End If
                    Next
                    grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(to_chuc_thi.ID_thi).DefaultView
                    txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count
                End If
                If so_sv_xoa > 0 Then
                    Thongbao("Đã xoá khỏi danh sách tổ chức thi " & so_sv_xoa.ToString & " sinh viên ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để xoá !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for the first candidate number, which must be numeric and above 0. LapSoBaoDanh then
    ''' numbers sitting 0 using the order combo, the prefix text and the exclusion box. CInt rounds
    ''' the text, so "12.6" starts at 13. The grid is rebound sorted by So_bao_danh.
    ''' </summary>
    Private Sub cmdLap_so_bao_danh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLap_so_bao_danh.Click
        Try
            If clsTCThi.Count > 0 Then
                ' mSo_dau is overwritten even when the input is then rejected; Cancel returns an
                ' empty string, which fails IsNumeric.
                mSo_dau = InputBox("Nhập số bắt đầu của số báo danh:", "", 1)
                If IsNumeric(mSo_dau) Then
                    If CDbl(mSo_dau) > 0 Then
                        Dim dvDanhSach As DataView
                        Dim i As Integer = 0
                        clsTCThi.LapSoBaoDanh(i, CInt(mSo_dau), cmbOrder.SelectedIndex, txtKy_hieu_SBD.Text, chkLoai_sv_khong_dudk_thi.Checked)
                        dvDanhSach = clsTCThi.DanhSachSinhVienTheoDotThi(clsTCThi.ToChucThi(i).ID_thi).DefaultView
                        dvDanhSach.Sort = "So_bao_danh"
                        grdViewDanhSachThi.DataSource = dvDanhSach
                    Else
                        Thongbao("Bạn phải nhập bắt đầu số báo danh lớn hơn 0", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Thongbao("Bạn phải nhập số báo danh là chữ số", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải có danh sách sinh viên để lập số báo danh", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Validates and writes the sitting. In single-subject mode it finds the stored sitting by key
    ''' and updates its schedule only when a field changed (As_update). It then fills notes from the
    ''' grid, hands the schedule, room choices and ordering to TocChucThi, and reads back the id. It
    ''' rebinds the list sorted by So_bao_danh, logs an edit or an add, and reruns the combo
    ''' handler. In multi-subject mode it repeats the write for each chosen subject and then closes
    ''' the form.
    ''' </summary>
    Private Sub cmdToChucThi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToChucThi.Click
        Dim dt As DataTable
        Dim dv As DataView
        Dim dvChon As DataView
        Dim As_update As Boolean
        Dim to_chuc_thi_mon As Integer
        Dim to_chuc_thi As Integer
        Dim Thay_doi_thong_tin_thi As String
        Dim Ghi_chu As String
        Dim flg As Boolean 'Kiem tra có update thong tin ton tai ngay thi, gio thi...hay ko
        Try
            If chkChonNhieuMon.Checked = False Then

                If CheckValidate = True Then

                    ' With no entry in clsTCThi nothing is written and no message is shown.
                    If clsTCThi.Count > 0 Then
                        Dim i As Integer
                        to_chuc_thi = 0
                        As_update = False
                        Ghi_chu = ""
                        dt = clsTCThi.CheckExist_svTochucThi(mHoc_ky, mNam_hoc, mID_he, mID_khoa, mID_mon, mLan_thi, mDot_thi)

                        If dt.Rows.Count > 0 Then
                            to_chuc_thi = dt.Rows(0)("ID_thi")
                            ' The stored schedule counts as changed if the time text, shift, start or
                            ' end period (its number, the combo index + 1) or date differs. A null
                            ' shift or period is compared as 0.
                            flg = (txtGio_thi.Text.Trim <> dt.Rows(0)("Gio_thi").ToString) Or ((cmbCa.SelectedIndex <> IIf(IsDBNull(dt.Rows(0)("Ca_thi")), 0, dt.Rows(0)("Ca_thi"))) Or (cmbTu_tiet.SelectedIndex + 1 <> IIf(IsDBNull(dt.Rows(0)("Tu_tiet")), 0, dt.Rows(0)("Tu_tiet"))) Or (cmbDen_tiet.SelectedIndex + 1 <> IIf(IsDBNull(dt.Rows(0)("Den_tiet")), 0, dt.Rows(0)("Den_tiet"))) Or (dtpNgay_thi.Value <> CDate(dt.Rows(0)("Ngay_thi").ToString)))
                            If flg = True Then
                                As_update = True
                                clsTCThi.Update(to_chuc_thi, cmbCa.SelectedIndex, dtpNgay_thi.Value, cmbTu_tiet.SelectedIndex + 1, cmbDen_tiet.SelectedIndex + 1, txtGio_thi.Text, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
                                Ghi_chu = "Cập nhật tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " môn thi :" & cmbID_mon.Text & " ngày thi " & dtpNgay_thi.Value.ToString & HeKhoaKhoaLop1.Tieu_de
                            End If
                        Else
                            ' No stored sitting: Update is still called, with id 0.
                            clsTCThi.Update(to_chuc_thi, cmbCa.SelectedIndex, dtpNgay_thi.Value, cmbTu_tiet.SelectedIndex + 1, cmbDen_tiet.SelectedIndex + 1, txtGio_thi.Text, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
                        End If

                        to_chuc_thi_mon = 0
                        dv = CType(grdViewDanhSachThi.DataSource, DataView)
                        Ghi_chu = "Thêm mới tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " môn thi :" & cmbID_mon.Text & " ngày thi " & dtpNgay_thi.Value.ToString & HeKhoaKhoaLop1.Tieu_de

                        clsTCThi.Fill_GhiChu(dv, to_chuc_thi)

                        ' Here to_chuc_thi_mon is the index of the entry in clsTCThi (0) and
                        ' to_chuc_thi is the stored id; the id of the written sitting is then read
                        ' back from that entry.
                        clsTCThi.TocChucThi(to_chuc_thi_mon, dtpNgay_thi.Value.Date, cmbCa.SelectedIndex, cmbTu_tiet.SelectedIndex + 1, txtGio_thi.Text, mSo_phong_to_chuc, txtSo_sv.Text, cmbOrder.SelectedIndex, to_chuc_thi, As_update, dt_phong_chon, cmdXep_phong.SelectedIndex, chkLoai_sv_khong_dudk_thi.Checked)
                        mID_thi = clsTCThi.ToChucThi(to_chuc_thi_mon).ID_thi

                        dv = clsTCThi.DanhSachSinhVienTheoDotThi(mID_thi).DefaultView
                        dv.Sort = "So_bao_danh"
                        grdViewDanhSachThi.DataSource = dv
                        Me.Tag = 1
                        If As_update Then
                            SaveLog(LoaiSuKien.Sua, Ghi_chu)
                        Else
                            SaveLog(LoaiSuKien.Them, Ghi_chu)
                        End If

                        Thongbao("Đã tổ chức thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        ' Rerunning the combo handler reloads the sitting just written, because
                        ' the lookup now finds it.
                        cmbLan_thi_SelectedIndexChanged(sender, e)
                    End If
                End If
            Else
                ' Multi-subject mode: each chosen subject is prepared, filled from
                ' mdtDanhSachSinhVien, numbered and written in turn. Every subject reuses the same
                ' schedule, room choices and student table.
                If CheckValidate() = True Then
                    If mdtMonChonNhieu.Rows.Count > 0 Then
                        Dim i As Integer
                        Dim ID_mon_to_chuc As Integer

                        For i = 0 To mdtMonChonNhieu.Rows.Count - 1
                            ID_mon_to_chuc = mdtMonChonNhieu.Rows(i)("ID_mon")
                            Add_DanhSach_ToChucThi_ChonNhieuMon(ID_mon_to_chuc) ' Them danh sach sinh vien
                            Add_DanhSachThiChiTiet()

                            If clsTCThi.Count > 0 Then
                                to_chuc_thi_mon = 0
                                As_update = False
                                dt = clsTCThi.CheckExist_svTochucThi(mHoc_ky, mNam_hoc, mID_he, mID_khoa, ID_mon_to_chuc, mLan_thi, mDot_thi)

                                If dt.Rows.Count > 0 Then
                                    to_chuc_thi_mon = dt.Rows(0)("ID_thi")
                                    flg = (txtGio_thi.Text.Trim <> dt.Rows(0)("Gio_thi").ToString) Or ((cmbCa.SelectedIndex <> IIf(IsDBNull(dt.Rows(0)("Ca_thi")), 0, dt.Rows(0)("Ca_thi"))) Or (cmbTu_tiet.SelectedIndex + 1 <> IIf(IsDBNull(dt.Rows(0)("Tu_tiet")), 0, dt.Rows(0)("Tu_tiet"))) Or (cmbDen_tiet.SelectedIndex + 1 <> IIf(IsDBNull(dt.Rows(0)("Den_tiet")), 0, dt.Rows(0)("Den_tiet"))) Or (dtpNgay_thi.Value <> CDate(dt.Rows(0)("Ngay_thi").ToString)))

                                    If flg = True Then
                                        As_update = True
                                        clsTCThi.Update(to_chuc_thi_mon, cmbCa.SelectedIndex, dtpNgay_thi.Value, cmbTu_tiet.SelectedIndex + 1, cmbDen_tiet.SelectedIndex + 1, txtGio_thi.Text, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)

                                    End If
                                Else
                                    clsTCThi.Update(to_chuc_thi_mon, cmbCa.SelectedIndex, dtpNgay_thi.Value, cmbTu_tiet.SelectedIndex + 1, cmbDen_tiet.SelectedIndex + 1, txtGio_thi.Text, HeKhoaKhoaLop1.ID_he, HeKhoaKhoaLop1.ID_khoa, HeKhoaKhoaLop1.Khoa_hoc, HeKhoaKhoaLop1.ID_chuyen_nganh)
                                End If

                                dvChon = CType(grdViewDanhSachThi.DataSource, DataView)
                                ' The two variables swap roles compared with the single-subject
                                ' path: to_chuc_thi is the entry index 0 and to_chuc_thi_mon is
                                ' the stored id.
                                to_chuc_thi = 0
                                clsTCThi.Fill_GhiChu(dvChon, to_chuc_thi_mon)
                                ' As in the single-subject path, the start period is passed as its
                                ' number, the combo index + 1.
                                clsTCThi.TocChucThi(to_chuc_thi, dtpNgay_thi.Value.Date, cmbCa.SelectedIndex, cmbTu_tiet.SelectedIndex + 1, txtGio_thi.Text, mSo_phong_to_chuc, txtSo_sv.Text, cmbOrder.SelectedIndex, to_chuc_thi_mon, As_update, dt_phong_chon, cmdXep_phong.SelectedIndex, chkLoai_sv_khong_dudk_thi.Checked)
                                mID_thi = clsTCThi.ToChucThi(to_chuc_thi).ID_thi

                                dvChon = clsTCThi.DanhSachSinhVienTheoDotThi(mID_thi).DefaultView
                                dvChon.Sort = "So_bao_danh"
                                grdViewDanhSachThi.DataSource = dvChon

                            End If
                        Next
                        ' Unlike single-subject mode, the form closes once all subjects are
                        ' written, and this path saves no log entry.
                        Me.Tag = 1
                        Thongbao("Đã tổ chức thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Me.Close()
                    End If
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the semester and year combos; a failure is shown to the user and Load carries on.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Refills the subject combo for the current mode. In optNienChe mode it lists the subjects of
    ''' the programs in dsID_dt: all of them, or only those of the term ID_ky_thu, which Ky2to10
    ''' derives from the semester, year and Nien_khoa. In the other mode it lists the subjects
    ''' offered for the scope, sorted by Ten_mon. The combo is refilled only when CompareData
    ''' reports a different list, so an unchanged list keeps the current selection.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            Dim dt As DataTable
            Dim ID_ky_thu As Integer = Ky2to10(mHoc_ky, mNam_hoc, HeKhoaKhoaLop1.Nien_khoa)
            If optNienChe.Checked Then 'Niên chế
                clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
                If chkHienThiAll.Checked Then
                    dt = clsCTDT.Load_MonHocTrongCTDT(dsID_dt, gobjUser.ID_Bomon, 0) 'Add tat ca mon hoc trong bang di diem
                    If CompareData(dt.DefaultView, cmbID_mon.DataSource) = False Then
                        FillCombo(cmbID_mon, dt.DefaultView, "ID_mon", "Ten_mon")
                    End If
                Else
                    dt = clsCTDT.Load_MonHocTrongCTDT_KyThu(dsID_dt, ID_ky_thu, gobjUser.ID_Bomon)  ' Chi add nhung mon hoc nam 
                    If CompareData(dt.DefaultView, cmbID_mon.DataSource) = False Then
                        FillCombo(cmbID_mon, dt.DefaultView, "ID_mon", "Ten_mon")
                    End If
                End If
            Else
                Dim clsMonTinChi As New GarviLin.BLL.Business.MonTinChi_BLL
                dt = clsMonTinChi.Load_DanhSachMonTinChiToChucThi(mHoc_ky, mNam_hoc, mID_he, mID_khoa, mKhoa_hoc, 0, mID_chuyen_nganh, gobjUser.ID_Bomon)
                dt.DefaultView.Sort = "Ten_mon"
                If CompareData(dt.DefaultView, cmbID_mon.DataSource) = False Then
                    FillCombo(cmbID_mon, dt.DefaultView, "ID_mon", "Ten_mon")
                End If

            End If


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only when both views hold the same ID_mon values in the same order. Either view
    ''' being Nothing counts as different, and order matters: ids 3, 5 against 5, 3 give False,
    ''' which causes a refill.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        Dim i As Integer
        If dv Is Nothing Or dv1 Is Nothing Then Return False
        If dv.Count <> dv1.Count Then Return False
        For i = 0 To dv.Count - 1
            If dv(i)("ID_mon") <> dv1(i)("ID_mon") Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Checks the fields needed to commit, marks each failing control through SetErrPro and
    ''' remembers the first one for focus. Rooms are checked last: no room table, or no ticked room
    ''' with mSo_phong_to_chuc at 0, shows a room message and fails. True is returned only when
    ''' rooms are chosen and no field failed. On any failure it beeps; if a field failed, it also
    ''' shows the red-mark message and focuses the first failing control.
    ''' </summary>
    Private Function CheckValidate() As Boolean
        Dim ctrlFocus As Control = Nothing

        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If HeKhoaKhoaLop1.ID_he <= 0 Then
            SetErrPro(HeKhoaKhoaLop1.cmbID_he, ErrorProvider1, "Bạn phải tối thiểu đến hệ để tổ chức thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = HeKhoaKhoaLop1.cmbID_he
        End If
        ' The student count is required only outside plan mode; an empty box or "0" fails.
        If (txtSo_sv.Text = "" Or txtSo_sv.Text = "0") And Not mTo_chuc_thi_theo_ke_hoach Then
            SetErrPro(txtSo_sv, ErrorProvider1, "Bạn phải bổ sung sinh viên trước !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = txtSo_sv
        End If
        If cmbCa.Text.Trim = "" Then
            SetErrPro(cmbCa, ErrorProvider1, "Bạn hãy chọn nhập Ca thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbCa
        End If
        If Not dtpNgay_thi.Checked Then
            SetErrPro(dtpNgay_thi, ErrorProvider1, "Bạn hãy chọn ngày thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = dtpNgay_thi
        End If
        ' A subject is not required once a multi-subject list has been chosen.
        If cmbID_mon.Text.Trim = "" And mdtMonChonNhieu.Rows.Count = 0 Then
            SetErrPro(cmbID_mon, ErrorProvider1, "Bạn hãy chọn học phần để tổ chức thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbID_mon
        End If

        If cmbTu_tiet.Text = "" Then
            SetErrPro(cmbTu_tiet, ErrorProvider1, "Bạn hãy chọn nhập từ tiết thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbTu_tiet
        End If
        If cmbDen_tiet.Text = "" Then
            SetErrPro(cmbDen_tiet, ErrorProvider1, "Bạn hãy chọn nhập đến tiết thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbDen_tiet
        End If
        If dt_phong_chon Is Nothing Then
            Thongbao("Bạn hãy chọn phòng thi!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            ' This filter stays on dt_phong_chon.DefaultView after the check.
            dt_phong_chon.DefaultView.RowFilter = "Chon='True'"
            If dt_phong_chon.DefaultView.Count <= 0 And (mSo_phong_to_chuc = 0) Then
                Thongbao("Bạn hãy chọn phòng thi!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ElseIf ctrlFocus Is Nothing Then
                Return True
            End If
        End If

        Beep()
        If ctrlFocus IsNot Nothing Then
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctrlFocus.Focus()
        End If
        Return False
    End Function
    ''' <summary>
    ''' Lighter validation for the clash check: only shift, date, subject and periods, with no
    ''' scope, count or room checks. It returns False after marking the fields, beeping and focusing
    ''' the first failing control.
    ''' </summary>
    Private Function CheckValidate_TheoSinhVIen() As Boolean
        Dim ctrlFocus As Control = Nothing

        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()

        If cmbCa.Text.Trim = "" Then
            SetErrPro(cmbCa, ErrorProvider1, "Bạn hãy chọn nhập Ca thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbCa
        End If
        If Not dtpNgay_thi.Checked Then
            SetErrPro(dtpNgay_thi, ErrorProvider1, "Bạn hãy chọn ngày thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = dtpNgay_thi
        End If
        If cmbID_mon.Text.Trim = "" Then
            SetErrPro(cmbID_mon, ErrorProvider1, "Bạn hãy chọn học phần !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbID_mon
        End If

        If cmbTu_tiet.Text = "" Then
            SetErrPro(cmbTu_tiet, ErrorProvider1, "Bạn hãy chọn nhập từ tiết thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbTu_tiet
        End If
        If cmbDen_tiet.Text = "" Then
            SetErrPro(cmbDen_tiet, ErrorProvider1, "Bạn hãy chọn nhập đến tiết thi !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbDen_tiet
        End If

        If Not ctrlFocus Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctrlFocus.Focus()
            Return False
        End If
        Return True
    End Function

    'Thêm môn học với số lượng nhiều học phần
    Private Sub Add_DanhSach_ToChucThi_ChonNhieuMon(ByVal ID_mon As Integer)
        ' Prepares clsTCThi for one subject of a multi-subject sitting, using the passed ID_mon
        ' instead of the combo. Unlike the combo handler, it always adopts the found id regardless
        ' of mEdit. For a new sitting it only adds the entity and leaves the grid and buttons
        ' alone. It does nothing until Loader is True.
        If Loader Then
            If (mHoc_ky > 0) And (mNam_hoc <> "") And (ID_mon > 0) And (cmbLan_thi.SelectedIndex + 1 > 0) And (cmbDot_thi.SelectedIndex >= 0) Then
                Dim ID_thi As Integer
                mLan_thi = cmbLan_thi.SelectedIndex + 1
                mDot_thi = cmbDot_thi.SelectedIndex + 1

                If clsTCThi.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To clsTCThi.Count - 1
                        clsTCThi.Remove(i)
                    Next
                End If
                Dim dt As DataTable
                dt = clsTCThi.CheckExist_svTochucThi(mHoc_ky, mNam_hoc, mID_he, mID_khoa, ID_mon, mLan_thi, mDot_thi)


                If dt.Rows.Count > 0 Then
                    ID_thi = dt.Rows(0)("ID_thi")
                Else
                    ID_thi = -1
                End If


                mID_thi = ID_thi
                ' A stored sitting for this subject is reloaded, and its schedule and room list
                ' are shown.
                If ID_thi > 0 Then
                    clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(ID_thi, False, 0)

                    grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(clsTCThi.ToChucThi(0).ID_thi).DefaultView
                    txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count
                    dtpNgay_thi.Value = clsTCThi.ToChucThi(0).Ngay_thi
                    cmbCa.SelectedIndex = clsTCThi.ToChucThi(0).Ca_thi
                    ' The periods are stored as their numbers, so they are restored by text, as
                    ' the single-subject path does.
                    cmbTu_tiet.Text = clsTCThi.ToChucThi(0).Tu_tiet
                    cmbDen_tiet.Text = clsTCThi.ToChucThi(0).Den_tiet
                    txtGio_thi.Text = clsTCThi.ToChucThi(0).Gio_thi
                    dt_phong_chon = clsPhongHoc.DanhSachPhongThi(clsTCThi, So_sv_da_xep)
                Else
                    Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
                    to_chuc_thi.Hoc_ky = mHoc_ky
                    to_chuc_thi.Nam_hoc = mNam_hoc
                    to_chuc_thi.ID_he = mID_he
                    to_chuc_thi.ID_khoa = mID_khoa
                    to_chuc_thi.Lan_thi = mLan_thi
                    to_chuc_thi.Dot_thi = mDot_thi
                    to_chuc_thi.ID_mon = ID_mon
                    to_chuc_thi.Ngay_thi = dtpNgay_thi.Value
                    to_chuc_thi.Ca_thi = cmbCa.SelectedIndex
                    to_chuc_thi.Gio_thi = txtGio_thi.Text.Trim
                    to_chuc_thi.Tu_tiet = cmbTu_tiet.SelectedIndex
                    to_chuc_thi.Den_tiet = cmbDen_tiet.SelectedIndex

                    clsTCThi.Add(to_chuc_thi)

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Merges mdtDanhSachSinhVien into the detail list of entry 0, skipping students already there,
    ''' then renumbers with the saved mSo_dau and rebinds the grid sorted by So_bao_danh. It needs
    ''' an entry in clsTCThi. Its ineligible view is filtered on approval only and uses mID_mon and
    ''' the selector's class object. A student found there takes that view's symbol and Ghi_chu_kt
    ''' note.
    ''' </summary>
    Public Sub Add_DanhSachThiChiTiet()

        Dim dv As DataView
        Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
        to_chuc_thi = clsTCThi.ToChucThi(0)
        Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
        Dim Nam_hoc As String = cmbNam_hoc.Text
        dv = clsDiemCore.Load_DanhSachHocPhanKhongDuDieuKienThiChiTietTungMon(gobjUser.ID_dv, Hoc_ky, Nam_hoc, mID_mon, HeKhoaKhoaLop1.objLop) 'Sinh vien khong du dieu kien thi
        dv.RowFilter = "Duyet = 'True'"
        dv.Sort = "ID_sv"
        Dim i, ID_sv_kk, dong As Integer
        For i = 0 To mdtDanhSachSinhVien.Rows.Count - 1
            If to_chuc_thi.dsChiTietSinhVien.Tim_sinh_vien(mdtDanhSachSinhVien.Rows(i)("ID_sv")) < 0 Then
                Dim to_chuc_thi_chi_tiet As New GarviLin.Entity.Entity.TochucThiChiTiet
                dong = dv.Find(mdtDanhSachSinhVien.Rows(i)("ID_sv"))
                to_chuc_thi_chi_tiet.ID_sv = mdtDanhSachSinhVien.Rows(i)("ID_sv")
                to_chuc_thi_chi_tiet.Ma_sv = mdtDanhSachSinhVien.Rows(i)("Ma_sv")
                to_chuc_thi_chi_tiet.Ho_ten = mdtDanhSachSinhVien.Rows(i)("Ho_ten")
                If mdtDanhSachSinhVien.Rows(i)("Ngay_sinh").ToString <> "" Then
                    to_chuc_thi_chi_tiet.Ngay_sinh = mdtDanhSachSinhVien.Rows(i)("Ngay_sinh")
                End If
                to_chuc_thi_chi_tiet.Ten_lop = mdtDanhSachSinhVien.Rows(i)("Ten_lop")
                to_chuc_thi_chi_tiet.ID_lop = mdtDanhSachSinhVien.Rows(i)("ID_lop")
                to_chuc_thi_chi_tiet.Hoc_ky_thi = mdtDanhSachSinhVien.Rows(i)("Hoc_ky_thi").ToString()
                to_chuc_thi_chi_tiet.Nam_hoc_thi = mdtDanhSachSinhVien.Rows(i)("Nam_hoc_thi").ToString()
                ' The dialog's symbol is assigned first and replaced only for students found in
                ' the ineligible view; for the others the note keeps the entity default.
                to_chuc_thi_chi_tiet.Ky_hieu_thi = mdtDanhSachSinhVien.Rows(i)("Ky_hieu_thi").ToString()
                If dong >= 0 Then
                    to_chuc_thi_chi_tiet.Ky_hieu_thi = dv(dong)("Ky_hieu_khong_thi")
                    to_chuc_thi_chi_tiet.Ghi_chu_thi = dv(dong)("Ghi_chu_kt")
                Else
                    to_chuc_thi_chi_tiet.Ky_hieu_thi = mdtDanhSachSinhVien.Rows(i)("Ky_hieu_thi").ToString()
                End If
                to_chuc_thi.dsChiTietSinhVien.Add(to_chuc_thi_chi_tiet)
            End If
        Next
        ' mSo_dau is the text from the last numbering prompt, "1" by default.
        clsTCThi.LapSoBaoDanh(0, mSo_dau, cmbOrder.SelectedIndex, txtKy_hieu_SBD.Text, chkLoai_sv_khong_dudk_thi.Checked)
        Dim dvDanhSach As DataView
        dvDanhSach = clsTCThi.DanhSachSinhVienTheoDotThi(clsTCThi.ToChucThi(0).ID_thi).DefaultView
        dvDanhSach.Sort = "So_bao_danh"
        grdViewDanhSachThi.DataSource = dvDanhSach
        txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count
    End Sub
    ''' <summary>
    ''' Empties the subject list and locks the semester, year, subject and show-all controls;
    ''' cmdLopHC_Click re-enables them without refilling the list.
    ''' </summary>
    Private Sub cmdLopTinChi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmbID_mon.DataSource = Nothing
        chkHienThiAll.Enabled = False
        cmbHoc_ky.Enabled = False
        cmbNam_hoc.Enabled = False
        cmbID_mon.Enabled = False
    End Sub

    Private Sub cmdLopHC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        chkHienThiAll.Enabled = True
        cmbHoc_ky.Enabled = True
        cmbNam_hoc.Enabled = True
        cmbID_mon.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks each listed student for a clash with the chosen date, shift and periods (index + 1)
    ''' against the stored sitting, collecting clashing Ma_sv values joined by ", "; for A01 and B02
    ''' the message lists A01, B02. If validation fails or no stored sitting is found, nothing is
    ''' collected and the no-clash message is shown.
    ''' </summary>
    Private Sub cmdKiemTraTrungLichSinhVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKiemTraTrungLichSinhVien.Click
        Dim dvDanhSach As DataView = grdViewDanhSachThi.DataSource
        Dim sv_trung_lich As String = ""
        If CheckValidate_TheoSinhVIen() Then
            Dim dt As DataTable
            If clsTCThi.Count > 0 Then
                ' mID_khoa is passed as 0 in this lookup, unlike the other lookups.
                dt = clsTCThi.CheckExist_svTochucThi(mHoc_ky, mNam_hoc, mID_he, 0, mID_mon, mLan_thi, mDot_thi)
                If dt.Rows.Count > 0 Then

                    Dim i As Integer
                    For i = 0 To dvDanhSach.Count - 1

                        Dim dtQuery As DataTable
                        dtQuery = clsTCThi.CheckExist_TheoSinhVien_svTochucThi(dt.Rows(0)("ID_thi"), cmbCa.SelectedIndex, cmbTu_tiet.SelectedIndex + 1, cmbDen_tiet.SelectedIndex + 1, dtpNgay_thi.Value, dvDanhSach(i)("ID_SV"))
                        If dtQuery.Rows.Count > 0 Then
                            If sv_trung_lich.Trim = "" Then
                                sv_trung_lich = dvDanhSach(i)("Ma_sv").ToString
                            Else
                                sv_trung_lich = sv_trung_lich & ", " & dvDanhSach(i)("Ma_sv").ToString
                            End If
                        End If
                    Next
                End If
            End If
        End If
        If sv_trung_lich.Trim = "" Then
            Thongbao("Đã kiểm tra thành công thông tin tổ chức thi, không có sinh viên trùng lịch thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Else
            Thongbao("Đã kiểm tra thành công thông tin tổ chức thi, những sinh viên trùng lịch thi:" & sv_trung_lich.Trim & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If


    End Sub

    ''' <summary>
    ''' Removes from entry 0's detail list each listed student who appears both in
    ''' DanhSachKDDK_DuThi for the sitting and in the detail list, then rebinds and reports the
    ''' count. The KDDK table is sorted by ID_SV so DefaultView.Find works. No message appears when
    ''' nobody is removed.
    ''' </summary>
    Private Sub cmdLoaiSVKDDK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dvDanhSach As DataView = grdViewDanhSachThi.DataSource
        If dvDanhSach IsNot Nothing Then
            Dim so_sv_xoa As Integer = 0
            Dim dtKhongDuDieuKien As DataTable
            Dim i, ID_sv_kt, dong As Integer
            If clsTCThi.Count > 0 Then
                Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
                to_chuc_thi = clsTCThi.ToChucThi(0)
                dtKhongDuDieuKien = clsTCThi.DanhSachKDDK_DuThi(to_chuc_thi.ID_thi)
                dtKhongDuDieuKien.DefaultView.Sort = "ID_SV"
                For i = 0 To dvDanhSach.Count - 1
                    Dim ket_qua, ID_sv_kk As Integer
                    If dtKhongDuDieuKien.DefaultView.Find(dvDanhSach.Item(i)("ID_sv")) < 0 OrElse to_chuc_thi.dsChiTietSinhVien.Tim_sinh_vien(dvDanhSach.Item(i)("ID_sv")) < 0 Then
                        ket_qua = 0
                    Else
                        ket_qua = 1
                    End If
                    ' ket_qua is 1 only when both lookups succeed; OrElse skips the second lookup
                    ' when the first one misses.
                    If ket_qua Then
                        dong = to_chuc_thi.dsChiTietSinhVien.Tim_sinh_vien(dvDanhSach(i)("ID_sv"))
                        If dong >= 0 Then
                            to_chuc_thi.dsChiTietSinhVien.Remove(dong)
                            so_sv_xoa = so_sv_xoa + 1
                        End If
                    End If
                Next
                grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(to_chuc_thi.ID_thi).DefaultView
                txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count
            End If
            If so_sv_xoa > 0 Then
                Thongbao("Đã loại khỏi danh sách sinh viên không đủ điều kiện dự thi " & so_sv_xoa.ToString & " sinh viên ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selector's scope and id lists into the fields. Once Loader is True and mID_he is
    ''' above 0, it also refreshes the subject list. Load calls it directly before Loader is set.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            mID_he = HeKhoaKhoaLop1.ID_he
            mID_khoa = HeKhoaKhoaLop1.ID_khoa
            mKhoa_hoc = HeKhoaKhoaLop1.Khoa_hoc
            mID_chuyen_nganh = HeKhoaKhoaLop1.ID_chuyen_nganh
            dsID_dt = HeKhoaKhoaLop1.ID_dt_list
            dsID_lop = HeKhoaKhoaLop1.ID_lop_list_new

            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems
            If (mID_he > 0) And Loader Then
                Add_MonHoc()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the room dialog for the sitting. It needs an entry in clsTCThi plus either listed
    ''' students or a numeric planned count. In plan mode the count passed is the planned number (0
    ''' if blank or not numeric); otherwise it is the visible row count, so with the K/K1 filter on,
    ''' 40 rows of which 3 are K give 37. Rooms the dialog confirms replace dt_phong_chon and
    ''' mSo_phong_to_chuc.
    ''' </summary>
    Private Sub cmdChon_phongthi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChon_phongthi.Click
        Dim dvDanhSachThi As DataView = grdViewDanhSachThi.DataSource
        ' Rows marked K or K1 are hidden before counting, once a list is bound. The filter stays on
        ' the grid's view afterwards.
        If chkLoai_sv_khong_dudk_thi.Checked AndAlso dvDanhSachThi IsNot Nothing Then
            dvDanhSachThi.RowFilter = "Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
        End If
        If Not (((dvDanhSachThi IsNot Nothing AndAlso dvDanhSachThi.Count > 0) Or (txtSo_sv_ke_hoach_thi.Text <> "" AndAlso IsNumeric(txtSo_sv_ke_hoach_thi.Text))) And clsTCThi.Count > 0) Then
            Thongbao("Bạn phải chọn học phần tổ chức thi và sinh viên để tổ chức thi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            If mTo_chuc_thi_theo_ke_hoach Then
                txtSo_sv_ke_hoach_thi.Focus()

            End If
            Exit Sub
        End If
        Dim frm As New frmToChucThiPhong
        Dim so_sv As Integer = 0
        If mTo_chuc_thi_theo_ke_hoach Then
            If (txtSo_sv_ke_hoach_thi.Text = "" OrElse Not (IsNumeric(txtSo_sv_ke_hoach_thi.Text))) Then
                so_sv = 0
            Else
                so_sv = txtSo_sv_ke_hoach_thi.Text
            End If
        Else
            so_sv = dvDanhSachThi.Count
        End If
        If mdtMonChonNhieu.Rows.Count >= 2 Then
            frm.flg_to_chuc_nhieu_mon = True
        End If
        frm.ShowDialog(dt_phong_chon, so_sv, So_sv_da_xep)
        Dim Result As Integer = 0
        If frm.Tag = 1 Then
            dt_phong_chon = frm.dtPhongHoc
            mSo_phong_to_chuc = frm.mSo_phong_to_chuc
        End If
    End Sub

    ''' <summary>
    ''' Shared by the show-all box and both mode options; subjects are relisted only after Load has
    ''' finished.
    ''' </summary>
    Private Sub chkHienThiAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHienThiAll.CheckedChanged, optNienChe.CheckedChanged, optTinChi.CheckedChanged
        If Loader Then
            Add_MonHoc()
        End If
    End Sub

    ''' <summary>
    ''' Opens the multi-subject dialog only when the multi-subject box is ticked, an ID_chuyen_nganh
    ''' entry is chosen in the selector, and optNienChe is on with attempt index 0 (attempt 1). On
    ''' confirmation the chosen subjects replace mdtMonChonNhieu, and the first of them prepares
    ''' clsTCThi. Exceptions are caught and ignored.
    ''' </summary>
    Private Sub btnChonNhieuMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChonNhieuMon.Click
        Try
            If chkChonNhieuMon.Checked Then
                If HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedIndex >= 0 Then
                    If optNienChe.Checked And cmbLan_thi.SelectedIndex = 0 Then
                        Dim frm As New frmToChucThiChonNhieuMon
                        frm.ShowDialog(mID_he, dsID_dt, mHoc_ky, mNam_hoc, mKhoa_hoc, mID_khoa, mID_chuyen_nganh)
                        If frm.Tag = 1 Then
                            mdtMonChonNhieu = frm.dtMonHoc
                            Dim ID_mon As Integer = 0
                            If mdtMonChonNhieu.Rows.Count > 0 Then
                                ID_mon = mdtMonChonNhieu.Rows(0)("ID_mon")
                                Add_DanhSach_ToChucThi_ChonNhieuMon(ID_mon)
                            End If
                        End If
                    Else
                        Thongbao("Chỉ tổ chức thi cho nhiều môn khi tổ chức thi theo niên chế và lần 1!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Thongbao("Bạn phải chọn đến chuyên ngành để chon danh sách môn học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn vào tổ chức thi nhiều môn!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets the button states for multi-subject mode. Ticking the box with a stored sitting locks
    ''' the subject combo and enables commit. Unticking it with a stored sitting disables commit,
    ''' add, delete and numbering. Without a stored sitting all four buttons are enabled either way.
    ''' </summary>
    Private Sub chkChonNhieuMon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChonNhieuMon.CheckedChanged
        Try
            If chkChonNhieuMon.Checked Then
                If mID_thi > 0 Then
                    cmbID_mon.Enabled = False
                    If cmdToChucThi.Enabled = False Then
                        cmdToChucThi.Enabled = True
                    End If
                Else
                    cmdToChucThi.Enabled = True
                    cmdAdd_sinh_vien.Enabled = True
                    cmdDelete_sinh_vien.Enabled = True
                    cmdLap_so_bao_danh.Enabled = True
                End If
            Else
                cmbID_mon.Enabled = True
                If mID_thi > 0 Then
                    cmdToChucThi.Enabled = False
                    cmdAdd_sinh_vien.Enabled = False
                    cmdDelete_sinh_vien.Enabled = False
                    cmdLap_so_bao_danh.Enabled = False
                Else
                    cmdToChucThi.Enabled = True
                    cmdAdd_sinh_vien.Enabled = True
                    cmdDelete_sinh_vien.Enabled = True
                    cmdLap_so_bao_danh.Enabled = True
                End If

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the stored sitting mID_thi from the controls and logs an edit. The shift is mapped
    ''' from its text: the three known labels give 0, 1 and 2, and any other text leaves the entity
    ''' default. Periods are parsed from the combo text with 1 as the fallback, so blank text stores
    ''' 1. The date is passed as dd/MM/yyyy text, and exceptions are rethrown to the caller.
    ''' </summary>
    Private Sub cmdUpdate_LichThi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate_LichThi.Click

        Try
            Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
            Dim ngay As Date = dtpNgay_thi.Value
            Dim ca As String = cmbCa.Text
            Dim tu_tiet As Integer = 1
            Dim den_tiet As Integer = 1
            Dim gio As String = txtGio_thi.Text
            Dim Noi_dung As String = ""
            Noi_dung = "Cập nhật tổ chức thi học kỳ " & cmbHoc_ky.Text & " năm học " & cmbNam_hoc.Text & " môn thi :" & cmbID_mon.Text & " ngày thi " & dtpNgay_thi.Value.ToString & HeKhoaKhoaLop1.Tieu_de
            If ca = "Sáng" Then
                to_chuc_thi.Ca_thi = 0
            End If
            If ca = "Chiều" Then
                to_chuc_thi.Ca_thi = 1
            End If
            If ca = "Tối" Then
                to_chuc_thi.Ca_thi = 2
            End If
            If cmbTu_tiet.Text <> "" AndAlso IsNumeric(cmbTu_tiet.Text) Then
                tu_tiet = cmbTu_tiet.Text
            End If
            If cmbDen_tiet.Text <> "" AndAlso IsNumeric(cmbDen_tiet.Text) Then
                den_tiet = cmbDen_tiet.Text
            End If
            to_chuc_thi.Hoc_ky = cmbHoc_ky.Text
            to_chuc_thi.Nam_hoc = cmbNam_hoc.Text
            to_chuc_thi.ID_he = HeKhoaKhoaLop1.ID_he
            to_chuc_thi.ID_khoa = HeKhoaKhoaLop1.ID_khoa
            to_chuc_thi.ID_chuyen_nganh = HeKhoaKhoaLop1.ID_chuyen_nganh
            to_chuc_thi.Khoa_hoc = HeKhoaKhoaLop1.Khoa_hoc
            to_chuc_thi.ID_mon = cmbID_mon.SelectedValue
            to_chuc_thi.Lan_thi = cmbLan_thi.SelectedIndex + 1
            to_chuc_thi.Dot_thi = cmbDot_thi.Text
            to_chuc_thi.Ngay_thi = Format(ngay, "dd/MM/yyyy")
            to_chuc_thi.Tu_tiet = tu_tiet
            to_chuc_thi.Den_tiet = den_tiet
            to_chuc_thi.Gio_thi = gio
            clsTCThi.Update_TochucThi(to_chuc_thi, mID_thi)
            SaveLog(LoaiSuKien.Sua, Noi_dung)
            Thongbao("Bạn đã cập nhật lịch thi thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds students from frmDanhSachDangKyHocLai, opened with the user's class list, semester and
    ''' year. Only rows with Chon = 1 that are not already listed are merged into entry 0, with
    ''' semester and year taken from the dialog. Students not found in the ineligible view get
    ''' symbol "HL" and an empty note. It needs an entry in clsTCThi, and exceptions are rethrown.
    ''' </summary>
    Private Sub cmdAdd_SVHL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd_SVHL.Click
        Try

            If (cmbID_mon.SelectedValue <= 0) And (mdtMonChonNhieu.Rows.Count = 0) Then
                Thongbao("Bạn hãy chọn môn học hoặc chọn danh sách nhiều môn để thêm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_mon.Focus()
                Exit Sub
            End If
            Dim dvDanhSach As DataView = grdViewDanhSachThi.DataSource
            Dim frm As New frmDanhSachDangKyHocLai
            frm.mID_mon = cmbID_mon.SelectedValue
            Dim ID_mon_add As Integer = 0
            frm.ShowDialog(gobjUser.dsID_lop, cmbHoc_ky.SelectedValue, cmbNam_hoc.Text)
            If frm.Tag = 1 Then
                Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
                ' Every row behind the dialog's grid is read here; the Chon test below then keeps
                ' the ticked ones.
                mdtDanhSachSinhVien = frm.grdDanhSachSinhVienHocLai.DataSource.Table
                to_chuc_thi = clsTCThi.ToChucThi(0)

                Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
                Dim Nam_hoc As String = cmbNam_hoc.Text
                Dim dv As DataView 'Sinh vien khong du dieu kien thi
                dv = clsDiemCore.Load_DanhSachHocPhanKhongDuDieuKienThiChiTietTungMon(gobjUser.ID_dv, Hoc_ky, Nam_hoc, mID_mon, HeKhoaKhoaLop1.objLop)
                dv.RowFilter = "Duyet = 'True'"
                dv.Sort = "ID_sv"
                Dim i, dong As Integer
                For i = 0 To mdtDanhSachSinhVien.Rows.Count - 1
                    If mdtDanhSachSinhVien.Rows(i)("Chon") = 1 Then
                        If to_chuc_thi.dsChiTietSinhVien.Tim_sinh_vien(mdtDanhSachSinhVien.Rows(i)("ID_sv")) < 0 Then
                            Dim to_chuc_thi_chi_tiet As New GarviLin.Entity.Entity.TochucThiChiTiet
                            dong = dv.Find(mdtDanhSachSinhVien.Rows(i)("ID_sv"))
                            to_chuc_thi_chi_tiet.ID_sv = mdtDanhSachSinhVien.Rows(i)("ID_sv")
                            to_chuc_thi_chi_tiet.Ma_sv = mdtDanhSachSinhVien.Rows(i)("Ma_sv")
                            to_chuc_thi_chi_tiet.Ho_ten = mdtDanhSachSinhVien.Rows(i)("Ho_ten")
                            If mdtDanhSachSinhVien.Rows(i)("Ngay_sinh").ToString <> "" Then
                                to_chuc_thi_chi_tiet.Ngay_sinh = mdtDanhSachSinhVien.Rows(i)("Ngay_sinh")
                            End If
                            to_chuc_thi_chi_tiet.Ten_lop = mdtDanhSachSinhVien.Rows(i)("Ten_lop")
                            to_chuc_thi_chi_tiet.ID_lop = mdtDanhSachSinhVien.Rows(i)("ID_lop")
                            to_chuc_thi_chi_tiet.Hoc_ky_thi = frm.mHoc_ky
                            to_chuc_thi_chi_tiet.Nam_hoc_thi = frm.mNam_hoc
                            If dong >= 0 Then
                                to_chuc_thi_chi_tiet.Ky_hieu_thi = dv(dong)("Ky_hieu_khong_thi")
                                to_chuc_thi_chi_tiet.Ghi_chu_thi = dv(dong)("Ghi_chu_kt")
                            Else
                                to_chuc_thi_chi_tiet.Ky_hieu_thi = "HL"
                                to_chuc_thi_chi_tiet.Ghi_chu_thi = ""
                            End If
                            to_chuc_thi.dsChiTietSinhVien.Add(to_chuc_thi_chi_tiet)
                        End If
                    End If
                Next
                grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(to_chuc_thi.ID_thi).DefaultView
                txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as cmdAdd_SVHL_Click, but it opens frmDanhSachDangKyThiCaiThien with the class
    ''' list only and gives "NC" as the default symbol.
    ''' </summary>
    Private Sub cmdAdd_SVTCT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd_SVTCT.Click
        Try

            If (cmbID_mon.SelectedValue <= 0) And (mdtMonChonNhieu.Rows.Count = 0) Then
                Thongbao("Bạn hãy chọn môn học hoặc chọn danh sách nhiều môn để thêm sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                cmbID_mon.Focus()
                Exit Sub
            End If
            Dim dvDanhSach As DataView = grdViewDanhSachThi.DataSource
            Dim frm As New frmDanhSachDangKyThiCaiThien
            frm.mID_mon = cmbID_mon.SelectedValue
            Dim ID_mon_add As Integer = 0
            frm.ShowDialog(gobjUser.dsID_lop)
            If frm.Tag = 1 Then
                Dim to_chuc_thi As New GarviLin.Entity.Entity.TochucThi
                mdtDanhSachSinhVien = frm.grdDanhSachSinhVienThiCaiThien.DataSource.Table
                to_chuc_thi = clsTCThi.ToChucThi(0)

                Dim Hoc_ky As Integer = cmbHoc_ky.SelectedValue
                Dim Nam_hoc As String = cmbNam_hoc.Text
                Dim dv As DataView 'Sinh vien khong du dieu kien thi
                dv = clsDiemCore.Load_DanhSachHocPhanKhongDuDieuKienThiChiTietTungMon(gobjUser.ID_dv, Hoc_ky, Nam_hoc, mID_mon, HeKhoaKhoaLop1.objLop)
                dv.RowFilter = "Duyet = 'True'"
                dv.Sort = "ID_sv"
                Dim i, dong As Integer
                For i = 0 To mdtDanhSachSinhVien.Rows.Count - 1
                    If mdtDanhSachSinhVien.Rows(i)("Chon") = 1 Then
                        If to_chuc_thi.dsChiTietSinhVien.Tim_sinh_vien(mdtDanhSachSinhVien.Rows(i)("ID_sv")) < 0 Then
                            Dim to_chuc_thi_chi_tiet As New GarviLin.Entity.Entity.TochucThiChiTiet
                            dong = dv.Find(mdtDanhSachSinhVien.Rows(i)("ID_sv"))
                            to_chuc_thi_chi_tiet.ID_sv = mdtDanhSachSinhVien.Rows(i)("ID_sv")
                            to_chuc_thi_chi_tiet.Ma_sv = mdtDanhSachSinhVien.Rows(i)("Ma_sv")
                            to_chuc_thi_chi_tiet.Ho_ten = mdtDanhSachSinhVien.Rows(i)("Ho_ten")
                            If mdtDanhSachSinhVien.Rows(i)("Ngay_sinh").ToString <> "" Then
                                to_chuc_thi_chi_tiet.Ngay_sinh = mdtDanhSachSinhVien.Rows(i)("Ngay_sinh")
                            End If
                            to_chuc_thi_chi_tiet.Ten_lop = mdtDanhSachSinhVien.Rows(i)("Ten_lop")
                            to_chuc_thi_chi_tiet.ID_lop = mdtDanhSachSinhVien.Rows(i)("ID_lop")
                            to_chuc_thi_chi_tiet.Hoc_ky_thi = frm.mHoc_ky
                            to_chuc_thi_chi_tiet.Nam_hoc_thi = frm.mNam_hoc
                            If dong >= 0 Then
                                to_chuc_thi_chi_tiet.Ky_hieu_thi = dv(dong)("Ky_hieu_khong_thi")
                                to_chuc_thi_chi_tiet.Ghi_chu_thi = dv(dong)("Ghi_chu_kt")
                            Else
                                to_chuc_thi_chi_tiet.Ky_hieu_thi = "NC"
                                to_chuc_thi_chi_tiet.Ghi_chu_thi = ""
                            End If
                            to_chuc_thi.dsChiTietSinhVien.Add(to_chuc_thi_chi_tiet)
                        End If
                    End If
                Next
                grdViewDanhSachThi.DataSource = clsTCThi.DanhSachSinhVienTheoDotThi(to_chuc_thi.ID_thi).DefaultView
                txtSo_sv.Text = grdViewDanhSachThi.DataSource.Count
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Passed to frmToChucThiThemSinhVien before it opens for adding students.
    ''' </summary>
    Public Property Mon_chung() As Boolean

        Get
            Return mMon_chung
        End Get
        Set(ByVal value As Boolean)
            mMon_chung = value
        End Set
    End Property


End Class
