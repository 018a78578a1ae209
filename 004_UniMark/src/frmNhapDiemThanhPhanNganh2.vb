' Windows form for entering component marks, absence counts and two attendance flags for the
' students of the program node picked in TreeViewNganh2, for one subject and period at a time.
' Picking a tree node loads that node's subject list and student roster. Picking a subject or
' period builds a fresh clsDiemCore, and its component list drives the dynamic "TP"+ID grid
' columns, the lock pass and the save loop. Loader keeps the combo and tree handlers quiet while
' code changes selections. DataChange records unsaved grid edits, so every reload or close first
' offers to save. After each bind, KhoaDuLieu applies per-row lock state and decides which command
' buttons stay enabled.
Imports System.ComponentModel
Imports System.Threading
Imports System.Resources
Imports System.IO.Path
Imports System.Drawing.Drawing2D
Imports GarviLin.MarkCore.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.BLL
Imports GarviLin.Client.SecurityManagement
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary

Public Class frmNhapDiemThanhPhanNganh2
    ''' <summary>
    ''' Context for loading and saving. cmbMonHoc_SelectedIndexChanged fills these from the *_TP
    ''' period combos, cmbLan_hoc and cmbID_mon. mLan_kiem_tra is set in
    ''' Load_DanhSachDiem_ThanhPhan. Every object pushed by cmdSave_Click is stamped with these
    ''' values, not with values re-read from the combos.
    ''' </summary>
    Private mID_he As Integer = 0, mHoc_ky As Integer, mLan_hoc As Integer, mLan_kiem_tra As Integer, mID_mon As Integer
    ''' <summary>
    ''' mID_dt comes from the selected tree node. While it stays 0, Add_MonHoc leaves the subject
    ''' combo as it is.
    ''' </summary>
    Private mNam_hoc As String = "", mID_dt As Integer = 0
    ''' <summary>
    ''' Loader is False until form load finishes, and it is set False again around programmatic
    ''' combo changes, so SelectedIndexChanged handlers skip their reload. DataChange is True
    ''' whenever the grid holds edits that have not been saved.
    ''' </summary>
    Dim Loader As Boolean = False, DataChange As Boolean = False
    ''' <summary>
    ''' mdtDanhSachSinhVien is reloaded on every tree selection. The grid is only built when this
    ''' roster has rows and a subject is chosen.
    ''' </summary>
    Dim clsCTDT As ChuongTrinhDaoTao_BLL, mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' dtMon keeps the last subject list. cmdPrintBangDiemNhom_Click reads So_hoc_trinh from it for
    ''' the report header.
    ''' </summary>
    Dim dtMon As DataTable, Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Replaced with a new instance on each subject or period reload. Its component list, QuyChe
    ''' rounding rules and Cong_thuc_tinh_diem_TBCHP are read by column building, locking,
    ''' validation and saving alike.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc 'Biến này có sử dụng trong phần tính lại điểm TBCHP theo nhóm thành phần
    ''' <summary>
    ''' Upper bound used by grdViewDiem_CellEndEdit. It starts at 10, may be raised from a system
    ''' parameter, and is then overwritten by clsDiemCore.Thang_nhap_diem on every data load.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 10
    ''' <summary>
    ''' Reads the Thang_nhap_diem system parameter and shows the extra controls that belong to one
    ''' particular unit code.
    ''' </summary>
    Private Sub ThietLapTuyChinhTungTruong()
        Dim clsThamSo As New ThamSoHeThong_BLL, mCapnhat As String = clsThamSo.Doc_tham_so("Thang_nhap_diem")
        ' Only a numeric value above 10 replaces the default. For example, "20" sets the scale to
        ' 20, while "8", "abc" or an empty value leave it at 10.
        If mCapnhat <> "" AndAlso IsNumeric(mCapnhat) AndAlso CInt(mCapnhat) > 10 Then
            Thang_nhap_diem = CInt(mCapnhat)
        End If
        Don_vi_su_dung = gDon_vi_su_dung
        ' The default-attendance checkbox and the unlock button are hidden unless the global unit
        ' code matches this one literal.
        If Don_vi_su_dung = "PELVILIO" Then
            chkDefaultChuyenCan.Visible = True
            cmdUnLock.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the selection combos before Loader is set True, so none of their change events reload
    ''' data.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_KiemTra(cmbLan_kiem_tra)
            Add_Lanhoc(cmbLan_hoc)
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)
            ' The *_TP combos get the same lists as cmbHoc_ky and cmbNam_hoc.
            ' cmbHocKy_NamHoc_SelectedIndexChanged copies SelectedIndex across, and that copy only
            ' lands on the same item because the lists match.
            Add_Hocky(cmbHoc_ky_TP)
            Add_Namhoc(cmbNam_hoc_TP)
            cmbOrder.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the subjects of training program mID_dt into cmbID_mon. Callers set Loader False
    ''' around this call, so rebinding the combo does not trigger a grid reload.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            If mID_dt > 0 Then
                clsCTDT = New ChuongTrinhDaoTao_BLL()
                dtMon = clsCTDT.Load_MonHocTrongCTDT(mID_dt)
                ' The combo is rebound only when the ID_mon sequence differs. If the list is
                ' unchanged, the current binding and selection are not touched.
                If Not CompareData(cmbID_mon.DataSource, dtMon.DefaultView) Then
                    FillCombo(cmbID_mon, dtMon.DefaultView, "ID_mon", "Ten_mon")
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Compares two subject views position by position on ID_mon. Returns False if either is
    ''' Nothing (so the first fill always happens) or if the counts differ. For example, [3, 5]
    ''' against [5, 3] is False because order matters.
    ''' </summary>
    Private Function CompareData(ByVal dv As DataView, ByVal dv1 As DataView) As Boolean
        If dv Is Nothing Or dv1 Is Nothing Then
            Return False
        End If
        If dv.Count <> dv1.Count Then
            Return False
        End If
        Dim i As Integer
        For i = 0 To dv.Count - 1
            If dv(i)("ID_mon") <> dv1(i)("ID_mon") Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds every grid column from scratch. The fixed columns come first, then one column per
    ''' checked component, then the totals and hidden state columns. Clearing the columns also drops
    ''' per-cell read-only flags and icons, so KhoaDuLieu has to run again afterwards.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            grdViewDiem.Columns.Clear()
            ' Create an image column.
            Dim imageColumn = New DataGridViewImageColumn()
            With imageColumn
                .Name = "imgLock"
                .HeaderText = "Khóa điểm"
                .Width = 45
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(imageColumn)

            Dim Ma_sv = New DataGridViewTextBoxColumn()
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(Ma_sv)

            Dim Ho_ten = New DataGridViewTextBoxColumn()
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 170
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(Ho_ten)

            Dim Ngay_sinh = New DataGridViewTextBoxColumn()
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(Ngay_sinh)

            Dim So_tiet_nghi = New DataGridViewTextBoxColumn()
            With So_tiet_nghi
                .Name = "So_tiet_nghi"
                .DataPropertyName = "So_tiet_nghi"
                .HeaderText = "Số tiết nghỉ"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewDiem.Columns.Add(So_tiet_nghi)

            Dim Khong_thi_lan = New DataGridViewCheckBoxColumn()
            With Khong_thi_lan
                .Name = "Khong_thi_lan"
                .DataPropertyName = "Khong_thi_lan"
                .HeaderText = "Không thi lần 1"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With
            ' After Columns.Clear this test only matters if the name were already present. Most
            ' fixed columns are added without it.
            If Not grdViewDiem.Columns.Contains(Khong_thi_lan.Name) Then
                grdViewDiem.Columns.Add(Khong_thi_lan)
            End If

            Dim Thieu_bai_thuc_hanh = New DataGridViewCheckBoxColumn()
            With Thieu_bai_thuc_hanh
                .Name = "Thieu_bai_thuc_hanh"
                .DataPropertyName = "Thieu_bai_thuc_hanh"
                .HeaderText = "Thiếu bài TH"
                .Width = 55
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With
            grdViewDiem.Columns.Add(Thieu_bai_thuc_hanh)

            ' Tiêu đề 
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only checked components get a column. Each column is named and bound as "TP"
                ' plus the component ID, which is the same key that the save, delete,
                ' default-attendance and validation code builds to reach the value.
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                    Dim col As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)

                        ' The two branches differ only in which weight the header shows:
                        ' Ty_le_nhom when Tinh_theo_ty_le_thanh_phan is 0, otherwise Ty_le. For
                        ' example, symbol KT with Ty_le_nhom 30 gives the header "KT (30)".
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then ' Tính theo tỷ lệ (trọng số) phần trăm của thành phần đánh giá
                            col.Name = "TP" & .ID_thanh_phan.ToString()
                            col.DataPropertyName = "TP" & .ID_thanh_phan.ToString()
                            ' When a TBCHP formula is configured, the header shows the bare symbol
                            ' with no weight.
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                col.HeaderText = .Ky_hieu
                            Else
                                col.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString() & ")"
                            End If
                            col.ToolTipText = .Ten_thanh_phan
                            col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            col.Width = 40
                            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            col.DefaultCellStyle.NullValue = ""
                            ' The display format follows the rounding rule. For example,
                            ' ThanhPhan_lam_tron = 1 gives "N1", so a stored 8 is shown as 8.0.
                            col.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString()
                        Else ' Tính theo điểm của trên theo thang điểm 10 xong rồi đổi sang tỷ lệ thành phần đánh giá
                            col.Name = "TP" & .ID_thanh_phan.ToString()
                            col.DataPropertyName = "TP" & .ID_thanh_phan.ToString()
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then
                                col.HeaderText = .Ky_hieu
                            Else
                                col.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString() & ")"
                            End If
                            col.ToolTipText = .Ten_thanh_phan
                            col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            col.Width = 40
                            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            col.DefaultCellStyle.NullValue = ""
                            col.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString()
                        End If
                    End With
                    ' If two checked components share an ID, only the first gets a column, because
                    ' both would have the same name.
                    If Not grdViewDiem.Columns.Contains(col.Name) Then
                        grdViewDiem.Columns.Add(col)
                    End If
                End If
            Next

            Dim TBCBP = New DataGridViewTextBoxColumn()
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString()
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            ' This test reads the unit code held by clsDiemCore, not the form's Don_vi_su_dung
            ' field.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                TBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(TBCBP)

            'Colum này để đáp ứng được ở một cột (Locked=true=1 hoặc =false=0) được lưu ở cơ sở dữ liệu
            Dim Locked = New DataGridViewTextBoxColumn()
            With Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Locked)

            Dim Khong_du_dieu_kien_thi = New DataGridViewTextBoxColumn()
            With Khong_du_dieu_kien_thi
                .Name = "Khong_du_dieu_kien_thi"
                .DataPropertyName = "Khong_du_dieu_kien_thi"
                .HeaderText = "Không đủ đk thi"
                .Width = 140
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(Khong_du_dieu_kien_thi)

            'Colum này để đáp ứng được ở một cột (status_edit=true=1 hoặc =false=0) được lưu ở cơ sở dữ liệu
            Dim status_edit = New DataGridViewTextBoxColumn()
            With status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(status_edit)

        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the grid rows. Locked rows get their editable cells made read-only and a lock icon;
    ''' other rows get an edit icon if status_edit is set, or an add icon if not. It then enables or
    ''' disables the command buttons from the locked count, and refreshes the student count label.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = grdViewDiem.DataSource, kSuaKhoa As Integer = 0, isLock As Boolean = False

            'Kiem tra khoa/mo
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' Testing the text first keeps DBNull out of the Boolean comparison; AndAlso skips
                ' the second test when the value is empty.
                If grdViewDiem.Rows(i).Cells("Locked").Value.ToString() <> "" AndAlso grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    kSuaKhoa = kSuaKhoa + 1
                    grdViewDiem.Rows(i).Cells("Thieu_bai_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Khong_thi_lan").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("So_tiet_nghi").ReadOnly = True
                    ' Only checked components have columns, so only they are made read-only here.
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).Checked Then
                            grdViewDiem.Rows(i).Cells("TP" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString()).ReadOnly = True
                        End If
                    Next
                    Dim myImgCell As DataGridViewImageCell = New DataGridViewImageCell()
                    myImgCell.Value = My.Resources.Locked
                    myImgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = myImgCell.Value
                Else
                    If grdViewDiem.Rows(i).Cells("status_edit").Value Then 'TH update 
                        'Cho phép sửa
                        Dim myImgCell1 As DataGridViewImageCell = New DataGridViewImageCell()
                        myImgCell1.Value = My.Resources.Edit
                        myImgCell1.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = myImgCell1.Value
                    Else
                        'Cho phép thêm
                        Dim myImgCell2 As DataGridViewImageCell = New DataGridViewImageCell()
                        myImgCell2.Value = My.Resources.Add
                        myImgCell2.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = myImgCell2.Value
                    End If
                End If
            Next

            'Neu toan bo khoa thi khong cho sua nua
            If Not dv Is Nothing AndAlso (dv.Count = kSuaKhoa And dv.Count > 0) Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdThanh_phan_diem.Enabled = False
                cmdLock.Enabled = False
            Else
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdThanh_phan_diem.Enabled = True
                cmdLock.Enabled = True
                ' Buttons are enabled first, then SetQuyenTruyCap applies the user's permissions,
                ' so that call has the final say over cmdSave, cmdDelete and cmdLock.
                SetQuyenTruyCap(Nothing, cmdSave, , cmdDelete)
                SetQuyenTruyCap(Nothing, cmdLock, , )
            End If
            ' Khong cho phep thay doi thanh phan diem neu dung phuong phap tinh diem TBCHP thi TBCHP phai la hoa dvht
            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then cmdThanh_phan_diem.Enabled = False
            ' Count of the bound view, so rows hidden by the current filter are not counted.
            lblTong_so_sv.Text = grdViewDiem.DataSource.Count()
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the marks for the selected test attempt. It must run after clsDiemCore has been
    ''' rebuilt, because it takes both the data and the score ceiling from it.
    ''' </summary>
    Private Sub Load_DanhSachDiem_ThanhPhan()
        Thang_nhap_diem = clsDiemCore.Thang_nhap_diem
        mLan_kiem_tra = cmbLan_kiem_tra.SelectedValue
        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThanhPhan(mLan_kiem_tra)
        KhoaDuLieu()
        ' Freshly loaded data counts as unchanged, so the flag is cleared after binding and the
        ' lock pass.
        DataChange = False
    End Sub
    ''' <summary>
    ''' Called before any reload or close. There is no prompt when nothing changed or when cmdSave
    ''' is disabled by locks or permissions.
    ''' </summary>
    Private Sub Check_DanhSachDiem_ThanhPhan_Thaydoi()
        If DataChange And cmdSave.Enabled Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' cmdSave_Click clears DataChange before it reloads through
                ' cmbMonHoc_SelectedIndexChanged, so the nested call back into this method does
                ' not prompt a second time.
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
    End Sub
    'Chức năng test nhằm mục đích 
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer, ByVal ID_dt As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
        Try
            gError = False
            TreeViewNganh2.KhoiTaoDuLieu(ID_he, ID_chuyen_nganh, ID_dt)
            frmNhapDiemThanhPhanNganh2_Load(Nothing, Nothing)
            ' Loader is off while the period is set, so these assignments do not load anything.
            ' trvLop_Select then loads subjects and students in one pass.
            Loader = False
            cmbHoc_ky.SelectedIndex = Hoc_ky - 1 ' index 0 = học kỳ 1
            cmbNam_hoc.Text = Nam_hoc
            Loader = True
            trvLop_Select()
            ' Setting the subject fires cmbMonHoc_SelectedIndexChanged with Loader True, and that
            ' event is what binds the grid used below.
            cmbID_mon.SelectedValue = ID_mon
            Dim dv As DataView = grdViewDiem.DataSource, rnd As New Random(), rand As Integer = 0
            For i As Integer = 0 To dv.Count - 1
                ' Next(1, 23) yields 1 to 22. Only 16 or 17 is stored as an absence count; every
                ' other draw stores DBNull, so most rows end up with no absence entry.
                Dim so_tiet_nghi As Integer = rnd.Next(1, 23)
                If so_tiet_nghi > 15 And so_tiet_nghi < 18 Then
                    dv(i)("So_tiet_nghi") = so_tiet_nghi
                Else
                    dv(i)("So_tiet_nghi") = DBNull.Value
                End If

                For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                    If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).Checked Then
                        With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j)
                            ' Next(4, 10) yields 4 to 9. A draw of 5 is stored as an empty mark,
                            ' and every other draw is stored as the mark itself.
                            rand = rnd.Next(4, 10)
                            If rand = 5 Then
                                dv(i)("TP" & .ID_thanh_phan.ToString()) = DBNull.Value
                            Else
                                dv(i)("TP" & .ID_thanh_phan.ToString()) = rand
                            End If
                        End With
                    End If
                Next
            Next
            ' Writing through the view marks the rows Modified, which is the row state
            ' cmdSave_Click looks for. DataChange is set so the save condition holds.
            DataChange = True
            cmdSave_Click(Nothing, Nothing)
            Return Not gError
        Catch ex As Exception
            Return False
        End Try
    End Function
#Region " Main form event"
    ''' <summary>
    ''' Order matters. Combos and tree are filled before Loader is set True, so their initial
    ''' selection events load nothing. Permissions and per-unit settings are applied last.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanNganh2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            TreeViewNganh2.Load_TreeView()
            SetUpDataGridView(grdViewDiem)
            cmbID_mon.AutoCompleteMode = AutoCompleteMode.Suggest
            cmbID_mon.AutoCompleteSource = AutoCompleteSource.ListItems
            Loader = True
            SetQuyenTruyCap(Nothing, cmdSave, cmdLock, cmdDelete)
            ThietLapHienThiBaoCao(cmdPrint)
            ThietLapTuyChinhTungTruong()
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient (90 degrees) from gBgColor1 to gBgColor2 over the whole client
    ''' area. A new brush is created on each paint and disposed at the end.
    ''' </summary>
    Private Sub frmNhapDiemThanhPhanNganh2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brsh As Brush
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        brsh = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brsh, 0, 0, Me.Width, Me.Height)
        brsh.Dispose()
    End Sub
    Private Sub frmNhapDiemThanhPhanNganh2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is handed to HandleCombo_Delkey together with the whole form.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region
#Region " Combobox event"
    ''' <summary>
    ''' Runs when a tree node is selected. Only nodes with ID_chuyen_nganh &gt; 0 load anything. The
    ''' student roster is loaded for mID_dt, and the grid is rebuilt by one explicit call to
    ''' cmbMonHoc_SelectedIndexChanged rather than through combo events.
    ''' </summary>
    Private Sub trvLop_Select() Handles TreeViewNganh2.TreeNodeSelected_
        Try
            If Loader Then
                If TreeViewNganh2.ID_chuyen_nganh > 0 Then
                    mID_dt = TreeViewNganh2.ID_dt
                    If (mID_dt > 0) Then
                        Loader = False
                        Add_MonHoc()
                        Loader = True
                    End If
                    Dim clsDanhSachNganh2 As New DanhSachNganh2_BLL
                    ' The roster is loaded even when mID_dt is 0, and
                    ' cmbMonHoc_SelectedIndexChanged then decides from its row count whether to
                    ' build the grid.
                    mdtDanhSachSinhVien = clsDanhSachNganh2.Load_DanhSachSinhVienNganh2_List(mID_dt)
                    cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills or clears the marks of every component flagged Chuyen_can. Ticking writes 10 into each
    ''' unlocked row and unticking writes DBNull; both set DataChange.
    ''' </summary>
    Private Sub chkDefaultChuyenCan_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDefaultChuyenCan.CheckedChanged
        Try
            ' With no current row there is no bound table to read, so nothing happens.
            If grdViewDiem.CurrentRow Is Nothing Then Exit Sub
            Dim dt As DataTable = grdViewDiem.DataSource.Table, ID_tp As Integer = 0
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                    ' Writes to every unlocked table row, including rows hidden by the current filter. Each
                    ' touched row becomes Modified and is saved.
                    If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Chuyen_can Then ' Chỉ gán mặc định với thành phần Chuyên cần
                        ID_tp = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).ID_thanh_phan
                        For j As Integer = 0 To dt.Rows.Count - 1
                            If dt.Rows(j)("Locked").ToString() <> "" AndAlso dt.Rows(j)("Locked") = True Then Continue For
                            If chkDefaultChuyenCan.Checked Then
                                dt.Rows(j)("TP" & ID_tp.ToString()) = 10
                                DataChange = True
                            Else
                                dt.Rows(j)("TP" & ID_tp.ToString()) = DBNull.Value
                                DataChange = True
                            End If
                        Next
                    End If
                End If
            Next
            ' Rebinding refreshes the grid and raises DataSourceChanged, which updates the count
            ' label.
            grdViewDiem.DataSource = dt.DefaultView
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The period combos only reload the subject list and copy their indexes into the *_TP combos.
    ''' With Loader False, the copy does not fire the grid reload in cmbMonHoc_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Add_MonHoc()
                cmbHoc_ky_TP.SelectedIndex = cmbHoc_ky.SelectedIndex
                cmbNam_hoc_TP.SelectedIndex = cmbNam_hoc.SelectedIndex
                Loader = True
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Central reload. It offers to save pending edits, reads the context (the period comes from
    ''' the *_TP combos), rebuilds clsDiemCore, binds the data, rebuilds the columns, and then
    ''' reapplies filter and sort. cmdSave_Click, cmdLocked_Click and trvLop_Select also call it
    ''' directly to refresh.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNam_hoc_TP.SelectedIndexChanged, cmbHoc_ky_TP.SelectedIndexChanged, cmbLan_hoc.SelectedIndexChanged, cmbID_mon.SelectedIndexChanged
        Try
            If Loader Then
                Me.Cursor = Cursors.WaitCursor
                Check_DanhSachDiem_ThanhPhan_Thaydoi()
                mID_he = TreeViewNganh2.ID_he

                Dim mHoc_ky1 As Integer = cmbHoc_ky.SelectedValue
                Dim mNam_hoc1 As String = cmbNam_hoc.Text
                mHoc_ky = cmbHoc_ky_TP.SelectedValue
                mNam_hoc = cmbNam_hoc_TP.Text
                mLan_hoc = cmbLan_hoc.SelectedValue
                mID_mon = cmbID_mon.SelectedValue
                ' Nothing is loaded until the roster has students and a subject is chosen. In that
                ' case only chkDefault is hidden, and the old grid contents stay.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then

                    chkDefault.Visible = True
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_dt, mdtDanhSachSinhVien)
                    Load_DanhSachDiem_ThanhPhan()
                    ' The columns are rebuilt after binding. The KhoaDuLieu call inside
                    ' cmbHien_thi_SelectedIndexChanged then applies icons and read-only cells to
                    ' the new columns.
                    FormatDataView()
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                Else
                    chkDefault.Visible = False
                End If

                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A new test attempt reloads only the data. clsDiemCore and the columns stay as they are,
    ''' because the component list does not depend on the attempt.
    ''' </summary>
    Private Sub cmbLan_kiem_tra_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbLan_kiem_tra.SelectedIndexChanged
        Try
            If Loader Then
                Me.Cursor = Cursors.WaitCursor
                Check_DanhSachDiem_ThanhPhan_Thaydoi()
                Load_DanhSachDiem_ThanhPhan()
                cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)

                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 sorts by student code and index 1 by Hoten_order; any other index leaves the sort
    ''' unchanged. The lock pass is repeated afterwards because the icon cells are unbound and are
    ''' redrawn when the view reorders.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim dv As DataView = grdViewDiem.DataSource
                If Not dv Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dv.Sort = "Ma_sv"
                        Case 1
                            dv.Sort = "Hoten_order"
                    End Select
                End If
                KhoaDuLieu()
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 shows students with Hoc_lai = 0, index 1 those with Hoc_lai = 1, and index 2 those
    ''' with a non-empty Khong_du_dieu_kien_thi. Any other index gives an empty filter, which shows
    ''' all rows.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim dv As DataView = grdViewDiem.DataSource
                Dim rowFilter As String = ""
                If cmbHien_thi.SelectedIndex = 0 Then rowFilter = "Hoc_lai=0" ' Chỉ hiển thị các sinh viên không học lại
                If cmbHien_thi.SelectedIndex = 1 Then rowFilter = "Hoc_lai=1" ' Chỉ hiển thị các sinh viên học lại
                ' In a DataView filter, a comparison against NULL never matches, so rows whose
                ' value is null are hidden here as well as empty ones.
                If cmbHien_thi.SelectedIndex = 2 Then rowFilter = "Khong_du_dieu_kien_thi<>''" ' Chỉ hiển thị các sinh viên không đủ điều kiện thi
                dv.RowFilter = rowFilter
                ' Khóa dữ liệu
                KhoaDuLieu()
                If grdViewDiem.DataSource IsNot Nothing Then
                    lblTong_so_sv.Text = grdViewDiem.DataSource.Count()
                End If
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
#End Region
#Region "GridEX event"
    ''' <summary>
    ''' Validates a cell once editing ends. In a component column, a non-numeric entry is cleared
    ''' first; any remaining value outside 0..Thang_nhap_diem is then cleared. For example, with a
    ''' scale of 10, "abc" becomes DBNull (and the range check then sees an empty value and skips
    ''' it), while 11 passes the numeric test but is cleared by the range test.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        Try
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                    If e.ColumnIndex = grdViewDiem.Columns("TP" & clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).ID_thanh_phan.ToString()).Index Then
                        If grdViewDiem.CurrentCell.Value Is Nothing OrElse grdViewDiem.CurrentCell.Value.ToString() = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value) Then
                        Else
                            Thongbao("Bạn phải nhập điểm là số !")
                            grdViewDiem.CurrentCell.Value = DBNull.Value
                        End If
                        If grdViewDiem.CurrentCell.Value Is Nothing OrElse grdViewDiem.CurrentCell.Value.ToString() = "" Then
                        Else
                            If grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem Then
                                Thongbao("Bạn phải nhập điểm là số từ 0 đến " & Thang_nhap_diem.ToString() & " !")
                                grdViewDiem.CurrentCell.Value = DBNull.Value
                            End If
                        End If
                    End If
                End If
            Next

            ' The absence count is only checked for being numeric; there is no range limit.
            If e.ColumnIndex = grdViewDiem.Columns("So_tiet_nghi").Index Then
                If grdViewDiem.CurrentCell.Value Is Nothing OrElse grdViewDiem.CurrentCell.Value.ToString() = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value) Then
                Else
                    Thongbao("Bạn phải nhập số tiết nghỉ dạng số !")
                    grdViewDiem.CurrentCell.Value = DBNull.Value
                End If
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        ' Any cell value change the grid reports marks pending changes. Only saving or reloading
        ' clears the flag.
        DataChange = True
    End Sub
    ''' <summary>
    ''' Attaching a handler stops the grid from showing its default data-error dialog. The Try block
    ''' is empty, so nothing is shown instead.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                lblTong_so_sv.Text = grdViewDiem.DataSource.Count()
            End If
        Catch ex As Exception
            Thongbao(ex.Message)
        End Try
    End Sub
#End Region
#Region " Các nút chức năng "
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Moving focus off the grid commits the cell being edited, so its value reaches the bound
        ' row before RowState is checked.
        Me.Cursor = Cursors.WaitCursor : lblTong_so_sv.Focus()
        Try
            ' AndAlso binds tighter than Or, so this reads: a view exists and there are edits, or
            ' a view exists and eligibility refresh is ticked. The second case saves even when
            ' DataChange is False.
            If Not (grdViewDiem.DataSource Is Nothing) AndAlso DataChange Or (Not (grdViewDiem.DataSource Is Nothing) AndAlso chkCap_nhat_dieu_kien_thi.Checked) Then
                grdViewDiem.EndEdit()
                Dim dv As DataView = grdViewDiem.DataSource, mID_diem As Integer, idx_diem As Integer, idx_diem_danh As Integer
                Dim objDiem As New Diem, objDiemTP As New DiemThanhPhan, objDiemDanh As New DiemDanh, mNoi_dung As String
                mNoi_dung = "Nhập điểm thành phần ngành 2 học kỳ " & cmbHoc_ky_TP.SelectedValue.ToString() & " năm học " & cmbNam_hoc_TP.Text & " lần học " & cmbLan_hoc.Text
                mNoi_dung = mNoi_dung & " hoc phần " & cmbID_mon.Text & " gồm những sinh viên sau: "
                'Ham nay phuc vu cho viec tinh diem su dung thiet ke theo dinh huong doi tuong
                clsDiemCore.Cap_nhat_dieu_kien_du_thi = chkCap_nhat_dieu_kien_thi.Checked
                ' Only rows in the current filtered view are visited, and of those only rows in
                ' the Modified state are pushed to clsDiemCore.
                For i As Integer = 0 To dv.Count - 1
                    If dv(i).Row.RowState = DataRowState.Modified Then
                        objDiem = New Diem
                        objDiemDanh = New DiemDanh
                        ' An idx_diem of 0 or more identifies a record clsDiemCore already holds,
                        ' and its ID_diem is reused. Otherwise -1 and ID_diem 0 mark a new record
                        ' to be created.
                        If dv(i)("idx_diem").ToString() <> "" AndAlso dv(i)("idx_diem") >= 0 Then  'Truong nay chua duoc dat cho data_view nay ma phai duoc dat o module nay
                            idx_diem = dv(i)("idx_diem").ToString() : mID_diem = dv(i)("ID_diem").ToString()
                        Else
                            idx_diem = -1 : mID_diem = 0 'cho lưu
                        End If
                        objDiem.ID_diem = mID_diem
                        objDiem.Hoc_ky = mHoc_ky
                        objDiem.Nam_hoc = mNam_hoc
                        objDiem.ID_mon = mID_mon
                        objDiem.ID_dt = dv(i)("ID_dt")
                        objDiem.ID_sv = dv(i)("ID_sv")
                        objDiem.ID_dv = gobjUser.ID_dv
                        objDiem.UserName = gobjUser.UserName
                        If dv(i)("idx_diem_danh").ToString() <> "" Then  'Truong nay chua duoc dat cho data_view nay ma phai duoc dat o module nay
                            idx_diem_danh = dv(i)("idx_diem_danh").ToString()
                        Else
                            idx_diem_danh = -1 'cho lưu
                        End If
                        objDiemDanh.Lan_hoc_dd = mLan_hoc
                        objDiemDanh.Hoc_ky_dd = mHoc_ky
                        objDiemDanh.Nam_hoc_dd = mNam_hoc
                        If dv(i)("So_tiet_nghi").ToString() <> "" Then  'Truong nay chua duoc dat cho data_view nay ma phai duoc dat o module nay
                            objDiemDanh.So_tiet_nghi = dv(i)("So_tiet_nghi").ToString()
                        Else
                            ' -1 stands for "no absence count", matching the -1 used for empty
                            ' component marks below.
                            objDiemDanh.So_tiet_nghi = -1
                        End If
                        ' IIf evaluates both branches. The text test turns DBNull into 0 and
                        ' otherwise passes the stored flag through.
                        objDiemDanh.Thieu_bai_thuc_hanh = IIf(dv(i)("Thieu_bai_thuc_hanh").ToString() = "", 0, dv(i)("Thieu_bai_thuc_hanh")) ' Với Int32 thì có giá trị None. Nếu dùng Int16 (Short) thì bằng 0
                        objDiemDanh.Khong_thi_lan = IIf(dv(i)("Khong_thi_lan").ToString() = "", 0, dv(i)("Khong_thi_lan")) ' Với Int32 thì có giá trị None. Nếu dùng Int16 (Short) thì bằng 0
                        objDiemDanh.Ghi_chu = dv(i)("Ghi_chu").ToString()
                        objDiemDanh.UserName = gobjUser.UserName
                        objDiemDanh.Edited = True
                        clsDiemCore.Push_DiemDanh(idx_diem, objDiem, idx_diem_danh, objDiemDanh)

                        For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).Checked Then
                                With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j)
                                    objDiemTP = New DiemThanhPhan
                                    objDiemTP.ID_thanh_phan = .ID_thanh_phan
                                    objDiemTP.Ty_le = .Ty_le
                                    objDiemTP.Lan_kiem_tra = mLan_kiem_tra
                                    objDiemTP.Lan_hoc_TP = mLan_hoc
                                    objDiemTP.Hoc_ky_TP = mHoc_ky
                                    objDiemTP.Nam_hoc_TP = mNam_hoc
                                    ' These two lines together set Diem to the cell value, or to
                                    ' -1 when the cell is empty.
                                    If dv(i)("TP" & .ID_thanh_phan.ToString()).ToString() <> "" Then objDiemTP.Diem = dv(i)("TP" & .ID_thanh_phan.ToString())
                                    If dv(i)("TP" & .ID_thanh_phan.ToString()).ToString() = "" Then objDiemTP.Diem = -1
                                    ' Hash of the text "ID_diem-ID_thanh_phan-Diem". For example,
                                    ' a new record (ID_diem 0) with component 3 and an empty mark
                                    ' hashes "0-3--1".
                                    objDiemTP.Hash_code = (mID_diem.ToString() & "-" & objDiemTP.ID_thanh_phan.ToString() & "-" & objDiemTP.Diem.ToString()).ToString().GetHashCode()
                                    objDiemTP.Nhom_thanh_phan = .Nhom_thanh_phan
                                    objDiemTP.Ty_le_nhom = .Ty_le_nhom
                                    objDiemTP.UserName = gobjUser.UserName
                                    objDiemTP.Edited = True
                                    clsDiemCore.Push_DiemThanhPhan(idx_diem, objDiem, objDiemTP) 'clsDiemCore.ThanhPhanDiem.idx_diem  - clsDiemCore là nơi quản lý đối tượng này
                                End With
                            End If
                        Next
                        mNoi_dung = mNoi_dung & dv(i)("Ma_sv").ToString() & "; "
                    End If
                Next

                ' Update dữ liệu trong Class Business 
                clsDiemCore.Save_DiemThanhPhanVaDiemDanh()
                DataChange = False
                cmbMonHoc_SelectedIndexChanged(sender, e)

                SaveLog(LoaiSuKien.Them, mNoi_dung)

                Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information)
            Else
                Thongbao("Không có dữ liệu điểm thay đổi !", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
        ' The cursor is reset outside the Try, so it is restored even after an error.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Deletes stored component marks and attendance data for every unlocked row of the whole
    ''' table, hidden rows included. The cleared values are written back into the grid and the grid
    ''' is not reloaded.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim dt As DataTable = grdViewDiem.DataSource.Table, mID_diem As Integer, mID_tp As Integer, mDelete As Boolean = False, mNoi_dung As String
                mNoi_dung = "Xóa điểm thành phần ngành 2 học kỳ " & cmbHoc_ky_TP.SelectedValue.ToString() & " năm học " & cmbNam_hoc_TP.Text & " lần học " & cmbLan_hoc.Text
                mNoi_dung = mNoi_dung & " hoc phần " & cmbID_mon.Text & " gồm những sinh viên sau: "
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Prefixing "0" turns an empty ID into "0" and so into 0, while "123" becomes
                    ' "0123", which is still 123. Rows with nothing stored are therefore skipped
                    ' by the > 0 test.
                    mID_diem = "0" & dt.Rows(i)("ID_diem").ToString()
                    If mID_diem > 0 AndAlso dt.Rows(i)("Locked") = 0 Then ' chỉ xóa giữ liệu chưa bị khóa mới được xóa 
                        For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                            If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).Checked Then
                                mID_tp = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan
                                If dt.Rows(i)("TP" & mID_tp.ToString()).ToString() <> "" Then
                                    ' Here the semester is passed as SelectedIndex + 1 (index 0
                                    ' means semester 1). cmdLocked_Click passes SelectedValue
                                    ' instead.
                                    clsDiemCore.Delete_DiemThanhPhan(mID_diem, mID_tp, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedIndex + 1, cmbNam_hoc_TP.Text, gobjUser.UserName)
                                    dt.Rows(i)("TP" & mID_tp.ToString()) = DBNull.Value : mDelete = True
                                End If
                            End If
                        Next
                        ' Attendance data is deleted for every qualifying row. mDelete is set only
                        ' when at least one component mark was deleted, so a row with only
                        ' attendance data still ends in the "could not delete" message.
                        clsDiemCore.Delete_DiemDanh(mID_diem, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedIndex + 1, cmbNam_hoc_TP.Text)
                        dt.Rows(i)("So_tiet_nghi") = DBNull.Value
                        dt.Rows(i)("Thieu_bai_thuc_hanh") = False : dt.Rows(i)("Khong_thi_lan") = False : dt.Rows(i)("Ghi_chu") = DBNull.Value
                        mNoi_dung = mNoi_dung & dt.Rows(i)("Ma_sv").ToString() & "; "
                    End If
                Next
                If mDelete Then
                    SaveLog(LoaiSuKien.Xoa, mNoi_dung)
                    Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information)
                Else
                    Thongbao("Bạn không xóa được điểm !", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user change component weights, groups and selection in frmThayDoiThanhPhan. The
    ''' changes stay in clsDiemCore's list; nothing is stored until the next save, which stamps
    ''' Ty_le and the group fields from that list.
    ''' </summary>
    Private Sub cmdThanh_phan_diem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThanh_phan_diem.Click
        Try
            Dim frm As New frmThayDoiThanhPhan, isChange As Boolean = False
            Dim dt As DataTable = clsDiemCore.DanhSachThanhPhan

            If dt.Rows.Count > 0 Then
                frm.ShowDialog(dt)
                ' A Tag of 1 means the dialog was confirmed; anything else discards the edits.
                If frm.Tag = 1 Then
                    dt = frm.grdViewTP.DataSource.Table
                    Dim idx As Integer = 0, tPDiem As ThanhPhanDiem
                    For i As Integer = 0 To dt.Rows.Count - 1
                        tPDiem = New ThanhPhanDiem
                        tPDiem.Checked = dt.Rows(i)("Chon")
                        tPDiem.ID_thanh_phan = dt.Rows(i)("ID_thanh_phan")
                        tPDiem.STT = dt.Rows(i)("STT")
                        tPDiem.Ky_hieu = dt.Rows(i)("Ky_hieu")
                        tPDiem.Ten_thanh_phan = dt.Rows(i)("Ten_thanh_phan")
                        tPDiem.Ty_le = dt.Rows(i)("Ty_le")
                        tPDiem.Chuyen_can = dt.Rows(i)("Chuyen_can")
                        tPDiem.Nhom_thanh_phan = dt.Rows(i)("Nhom_thanh_phan")
                        tPDiem.Ty_le_nhom = dt.Rows(i)("Ty_le_nhom")
                        ' Components whose ID is not in the current list are ignored. Only a
                        ' change to Ty_le, Nhom_thanh_phan, Ty_le_nhom or Checked replaces the
                        ' entry and counts as a change.
                        idx = clsDiemCore.ThanhPhanDiem.Tim_idx(tPDiem.ID_thanh_phan)
                        If idx >= 0 Then
                            With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx)
                                If .Ty_le <> tPDiem.Ty_le Or .Nhom_thanh_phan <> tPDiem.Nhom_thanh_phan Or .Ty_le_nhom <> tPDiem.Ty_le_nhom Or tPDiem.Checked <> .Checked Then
                                    isChange = True
                                    tPDiem.Edited = True
                                    clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(idx) = tPDiem
                                End If
                            End With
                        End If
                    Next
                    ' Columns are rebuilt so that newly checked or unchecked components appear or
                    ' disappear, and the lock pass then restores icons and read-only cells.
                    If isChange = True Then
                        FormatDataView()
                        KhoaDuLieu()
                    End If
                End If
            Else
                Thongbao("Bạn phải chọn học phần để xác định các thành phần cho học phần", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Locks every component of every row that has a stored ID_diem and status_edit True. All
    ''' components are locked, not just the checked ones. The data is then reloaded so Locked and
    ''' the icons show the new state.
    ''' </summary>
    Private Sub cmdLocked_Click(sender As System.Object, e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim isUpdate As Boolean = False, dt As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                ' And evaluates both sides, so status_edit is read even when ID_diem is empty.
                If dt.Rows(i)("ID_diem").ToString() <> "" And dt.Rows(i)("status_edit") = True Then
                    For j As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                        clsDiemCore.Locked_DiemThanhPhan(CInt(dt.Rows(i)("ID_diem")), clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan, cmbLan_kiem_tra.SelectedValue, cmbLan_hoc.SelectedValue, cmbHoc_ky_TP.SelectedValue, cmbNam_hoc_TP.Text, True) ' lock giữ liệu
                        isUpdate = True
                    Next
                End If
            Next
            If isUpdate Then
                cmbMonHoc_SelectedIndexChanged(sender, e)
                Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information)
            Else
                Thongbao("Không có dữ liệu thay đổi !", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prints students who have a note in Ghi_chu and are not already listed in svDanhSachKhongThi
    ''' for this subject. The work is done on a copy of the table, so the grid data is left
    ''' unchanged.
    ''' </summary>
    Private Sub cmdPrintDanhSachKhongDuDKDuThi_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintDanhSachKhongDuDKDuThi.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim clsDanhMuc As New DanhMuc_BLL()
                ' CInt makes sure only a number is placed into the query text.
                Dim dtKhongThi As DataTable = clsDanhMuc.LoadDanhMuc("select * from svDanhSachKhongThi where ID_mon=" & CInt(cmbID_mon.SelectedValue).ToString())
                ' Lay ra dataVIew chứa bạn danh sách thay đổi
                Dim dtTemp As DataTable = grdViewDiem.DataSource.Table.Copy()
                Dim dv As DataView = dtTemp.DefaultView

                ' Walking backwards means a deleted row never shifts the rows still to be read.
                ' AcceptChanges then removes the deleted rows before printing.
                For i As Integer = dv.Count - 1 To 0 Step -1
                    dtKhongThi.DefaultView.RowFilter = "ID_sv=" & dv.Table.Rows(i)("ID_sv")
                    If dv.Table.Rows(i)("Ghi_chu").ToString() = "" Or dtKhongThi.DefaultView.Count > 0 Then
                        dv.Table.Rows(i).Delete()
                    End If
                Next
                dv.Table.AcceptChanges()
                Dim tieu_de As String, thong_tin1 As String, thong_tin2 As String
                tieu_de = "DANH SÁCH KHÔNG ĐỦ ĐIỀU KIỆN DỰ THI KẾT THÚC HỌC PHẦN"
                thong_tin1 = "Lần học: ..........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString() & " - Năm học: " & cmbNam_hoc_TP.Text
                thong_tin2 = "Học phần: " & cmbID_mon.Text.ToUpper() & "-" & TreeViewNganh2.Tieu_de.ToUpper()
                Dim frm As New frmReportView()
                frm.ShowDialog("DanhSachSinhVienKhongDuDieuKienDuThi", dv, tieu_de, thong_tin1, thong_tin2, "", False)
            Catch ex As Exception
                gError = True : Thongbao(ex.Message)
            End Try
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
    End Sub
    Private Sub cmdPrintBangDiemNhom_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintBangDiemNhom.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                ' The subject's credit count comes from dtMon. It stays 0 if the selected subject
                ' is not in that list.
                Dim dv As DataView = grdViewDiem.DataSource, dtMonHoc As DataTable = dtMon.Copy(), so_dvht As Double = 0

                dtMonHoc.DefaultView.RowFilter = "ID_mon=" & cmbID_mon.SelectedValue
                If dtMonHoc.DefaultView.Count > 0 Then
                    so_dvht = dtMonHoc.DefaultView(0)("So_hoc_trinh")
                End If
                Dim tieu_de As String = "BẢNG TỔNG HỢP ĐIỂM TBC HỌC PHẦN"
                Dim thong_tin1 As String = "Lần học: ..........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString() & " - Năm học: " & cmbNam_hoc_TP.Text
                Dim thong_tin2 As String = "Học phần: " & cmbID_mon.Text.ToUpper() & " ĐVHT: " & so_dvht.ToString() & " - Lớp: " & TreeViewNganh2.Tieu_de.ToUpper()
                ' This reassignment replaces the text built two lines above, so the header carries
                ' only semester and year.
                thong_tin1 = "Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString() & " - Năm học: " & cmbNam_hoc_TP.Text
                ' Tạo Ma trạn điểm thành phần theo nhóm thành phần đánh giá học phần
                Dim dtThanhPhanDiem As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                TaoBaoCao_BangDiemQuaTrinhNhomThanhPhan(C1Report1, "BangDiemQuaTrinhNhomThanhPhan", dv, tieu_de, thong_tin1, thong_tin2, dtThanhPhanDiem)
                Dim frm As New frmReportView : frm.mReportName = "BangDiemQuaTrinhNhomThanhPhan" : frm.ShowDialog(C1Report1, False)
            Else
                Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdPrintBangDiemTrungCap_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintBangDiemTrungCap.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The live view is passed, so the current filter and sort decide which rows are
            ' printed and in what order.
            Dim dv As DataView = DirectCast(grdViewDiem.DataSource, DataView)

            Dim tieu_de As String = "BẢNG ĐIỂM QUÁ TRÌNH "
            Dim thong_tin1 As String = "Lần học: ..........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString() & " - Năm học: " & cmbNam_hoc_TP.Text
            Dim thong_tin2 As String = "Học phần: " & cmbID_mon.Text.ToUpper() & "-" & TreeViewNganh2.Tieu_de.ToUpper()
            Dim frm As New frmReportView()
            frm.ShowDialog("BangDiemQuaTrinhMacDinhTrungCap", dv, tieu_de, thong_tin1, thong_tin2, "", False)
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdPrintBangDiemQuaTrinhCoDinh_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhCoDinh.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A copy of the whole table is printed, so the grid's filter and sort do not apply.
            Dim dv As DataView = DirectCast(grdViewDiem.DataSource, DataView), dt As DataTable = dv.Table.Copy()

            Dim tieu_de As String = "BẢNG ĐIỂM QUÁ TRÌNH "
            Dim thong_tin1 As String = "Lần học: ..........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString() & " - Năm học: " & cmbNam_hoc_TP.Text
            Dim thong_tin2 As String = "Học phần: " & cmbID_mon.Text.ToUpper() & "-" & TreeViewNganh2.Tieu_de.ToUpper()
            Dim frm As New frmReportView()
            frm.ShowDialog("BangDiemQuaTrinhMacDinh", dt, tieu_de, thong_tin1, thong_tin2, "", False)
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdPrintBangDiemQuaTrinhBienDong_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhBienDong.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not (grdViewDiem.DataSource Is Nothing) Then
                Dim tieu_de As String = "BẢNG ĐIỂM QUÁ TRÌNH"
                Dim thong_tin1 As String = "Lần học: .........Học kỳ: " & cmbHoc_ky_TP.SelectedValue.ToString() & " - Năm học: " & cmbNam_hoc_TP.Text
                Dim thong_tin2 As String = "Học phần: " & cmbID_mon.Text.ToUpper() & " - Lớp: " & TreeViewNganh2.Tieu_de.ToUpper()
                Dim dtThanhPhanDiem As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                ' so_sv_dang_ky counts copied rows with a non-empty note; rows whose note is null
                ' are not counted.
                Dim dv As DataView = grdViewDiem.DataSource, dt As DataTable = dv.Table.Copy()
                Dim so_sv_dang_ky As Integer = 0
                dt.DefaultView.RowFilter = "Ghi_chu <> ''"
                so_sv_dang_ky = dt.DefaultView.Count
                ' The two total columns are added to the live table, not to the copy. They are
                ' created once and refilled on every print.
                If Not dv.Table.Columns.Contains("Tong_so_sv") Then dv.Table.Columns.Add("Tong_so_sv", GetType(Integer))
                If Not dv.Table.Columns.Contains("Tong_so_sv_du_dk") Then dv.Table.Columns.Add("Tong_so_sv_du_dk", GetType(Integer))
                For i As Integer = 0 To dv.Table.Rows.Count - 1
                    ' Every row carries the same totals. For example, 40 rows with 3 notes give
                    ' Tong_so_sv 40 and Tong_so_sv_du_dk 37.
                    dv.Table.Rows(i)("Tong_so_sv") = dv.Table.Rows.Count
                    dv.Table.Rows(i)("Tong_so_sv_du_dk") = dv.Table.Rows.Count - so_sv_dang_ky
                Next
                TaoBaoCaoBangDiemQuaTrinhBienDong(C1Report1, "BangDiemQuaTrinhBienDong", dv, tieu_de, thong_tin1, thong_tin2, dtThanhPhanDiem)
                Dim frm As New frmReportView : frm.mReportName = "BangDiemQuaTrinhBienDong" : frm.ShowDialog(C1Report1, False)
            Else
                Thongbao("Không có dữ liệu để in, Bạn phải chọn học phần", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdPrintBangDiemDanhTrenLop_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintBangDiemDanhTrenLop.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dv As DataView = DirectCast(grdViewDiem.DataSource, DataView), dt As DataTable = dv.Table.Copy()
            Dim tieu_de As String = "DANH SÁCH THEO DÕI CHUYÊN CẦN"
            Dim thong_tin1 As String = TreeViewNganh2.Tieu_de
            Dim thong_tin2 As String = "Học phần: " & cmbID_mon.Text & "Lần học: ....... Học kỳ:" & cmbHoc_ky_TP.Text & " - Năm học:" & cmbNam_hoc_TP.Text
            Dim frm As New frmReportView()
            frm.ShowDialog("BangDiemDanhTrenLop", dt, tieu_de, thong_tin1, thong_tin2, "", False)
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim mExcel As New ExportToExcel(), tieude As String = ""
            ' Exports the grid as displayed, including its dynamic component columns, in Times New
            ' Roman at size 12.
            mExcel.ExportFromDataGridViewToExcel(grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            gError = True : Thongbao(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The prompt only appears when there are unsaved edits and saving is still enabled; the
        ' form closes whatever the answer.
        If DataChange Then Check_DanhSachDiem_ThanhPhan_Thaydoi()
        Me.Close()
    End Sub
#End Region
End Class
