' Runs the graduation review for the chosen classes and loads the results into several grids on
' this form. XetTotNghiepRaTruong builds a new DiemHocVu, runs the review and then calls
' Load_danhSach. When a class list is chosen and flag is set, Load_danhSach calls
' LoadDanhSachXetTotNghiep. That method fetches the graduated list and sorts its DefaultView,
' binds that view to grdViewTotNghiep, grdViewTotNghiepCapPhat and grdViewTraGiayTo, and rebuilds
' the first grid's columns through FormatDataViewTotNghiep. The unit-dependent branches read
' Don_vi_su_dung, which ThamSoHeThong fills, and loading reads clsDiemCore.QuyChe, so clsDiemCore
' has to be set before any list is loaded.
Imports GarviLin.Entity
Imports GarviLin.MarkCore.Business
Imports GarviLin.Client.MathString
Imports GarviLin.BLL.EnumBLL
Imports GarviLin.BLL.Business
Imports C1.C1Report
Imports GarviLin.BLL

Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

#Region "Thực hiện xét tốt nghiệp ra trường"

    '''<summary>
    ''' Hàm thực hiện việc xét tốt nghiệp ra trường
    ''' </summary>
    Private Sub XetTotNghiepRaTruong()
        ' The system ID comes from HeKhoaKhoaLop1 when gNganh_xet_tot_nghiep is 1 and from
        ' HeKhoaKhoaNganh21 for any other value; for example, a value of 2 takes
        ' HeKhoaKhoaNganh21.ID_he.
        Dim ID_he As Integer = 0
        If gNganh_xet_tot_nghiep = 1 Then
            ID_he = HeKhoaKhoaLop1.ID_he
        Else
            ID_he = HeKhoaKhoaNganh21.ID_he
        End If
        ' A new DiemHocVu replaces the shared clsDiemCore on each run, so the QuyChe rules that
        ' LoadDanhSachXetTotNghiep and FormatDataViewTotNghiep read afterwards come from this
        ' instance.
        clsDiemCore = New DiemHocVu(ID_he, gobjUser.UserName)
        ' Both class lists are passed whatever gNganh_xet_tot_nghiep is. The round number is the
        ' zero-based combo index plus one, so the first entry becomes round 1. The academic year
        ' is passed as the combo's raw text.
        clsDiemCore.XetTotNghiepRaTruong(HeKhoaKhoaLop1.objLop, HeKhoaKhoaNganh21.objLop, gNganh_xet_tot_nghiep, gobjUser.UserName, cmbLan_thu.SelectedIndex + 1, cmbNam_hoc.Text)
        ' Reloads the grids so the results of the review show at once; Load_danhSach itself skips
        ' the reload when no class is chosen or flag is False.
        Load_danhSach()
    End Sub

#End Region

#Region "Load combo giá trị"

    '''<summary>
    ''' Hàm load combo giá trị
    ''' </summary>
    Private Sub LoadCombo()
        Dim clsDanhMuc As New DanhMuc_BLL
        Dim dt As New DataTable

        ' Fills the nationality combo from the svQuocTich lookup, passing the table, the ID column
        ' and the name column.
        dt = clsDanhMuc.DanhMuc_Load("svQuocTich", "ID_quoc_tich", "Quoc_tich")
        FillCombo(cmbID_quoc_tich, dt)

        ' cmbNam_hoc has to be filled here because its Text is later passed as the year to both
        ' the review and the list queries.
        Add_Namhoc(cmbNam_hoc)
    End Sub

#End Region

#Region "Tùy biến theo đơn vị sử dụng"

    '''<summary>
    ''' Màn hình sẽ hiển thị theo đơn vị sử dụng
    ''' </summary>
    Private Sub TuyBienTheoDonViSudung()
        ' Branches on the upper-cased unit code that ThamSoHeThong stores. Only the matching
        ' unit's controls are changed, and a code that matches no case leaves every control as the
        ' designer set it.
        Select Case Don_vi_su_dung
            Case "DALLETO"
                cmdPrintGiayChungNhanTN.Visible = False
                cmdPrintDSTN_Mau4.Visible = True
                cmdPrintDSTN_Mau5.Visible = True
                cmdPrintDSTN_Mau6.Visible = True

                cmdPrintGiayChungNhanCTDT.Visible = True
            Case "FENDATEC"
                cmdPrintDSTN_Mau4.Visible = True
                cmdPrintDSTongHopTotNghiep.Visible = True
            Case "RALVILIO"
                cmdPrintBangDiemToanKhoa2.Visible = True
            Case "PELVILIO"
                cmdDanhSachDangKyXetTN.Visible = True

                cmdPrintBangDiemToanKhoa2.Visible = True
                ' For this unit the same button is reused with a different caption, so whatever
                ' handler sits behind it serves both captions.
                cmdPrintBangDiemToanKhoa2.Text = "Bảng điểm tốt nghiệp tín chỉ ngành 2"

                lblID_tinh_dau_thau.Visible = True
                cmbID_tinh_dau_thau.Visible = True

                ' The province combo is loaded from the svTinh lookup only in this branch, so for
                ' every other unit this method leaves it unfilled and hidden.
                Dim clsDanhMuc As New DanhMuc_BLL
                Dim dt As New DataTable
                dt = clsDanhMuc.DanhMuc_Load("svTinh", "ID_tinh", "Ten_tinh")
                FillCombo(cmbID_tinh_dau_thau, dt)

            Case "ZALRELIO"
                cmdPrint_bang_diem_Chua_TN.Visible = True
                ' The unlock-all button is shown only when the user's ID_phong is 1; other users
                ' of this unit keep whatever visibility the designer set.
                If gobjUser.ID_phong = 1 Then
                    cmdUnLocked_HP_All.Visible = True
                End If
        End Select
    End Sub

#End Region

#Region "Tham số hệ thống"

    '''<summary>
    ''' Hàm đọc tham số hệ thống
    ''' </summary>
    Private Sub ThamSoHeThong()
        Dim clsThamSoHT As New ThamSoHeThong_BLL

        ' Each setting is read by key straight into a text box, in English and Vietnamese pairs,
        ' so the user can adjust the values on screen.
        txtHieu_truong_en.Text = clsThamSoHT.Doc_tham_so("Hieu_truong_en")
        txtHieu_truong.Text = clsThamSoHT.Doc_tham_so("Hieu_truong")

        txtTen_truong_en.Text = clsThamSoHT.Doc_tham_so("Ten_truong_en")
        txtTen_truong.Text = clsThamSoHT.Doc_tham_so("Ten_truong")

        txtHinh_thuc_dt_en.Text = clsThamSoHT.Doc_tham_so("Hinh_thuc_dt_en")
        txtHinh_thuc_dt.Text = clsThamSoHT.Doc_tham_so("Hinh_thuc_dt")

        txtNoi_ky.Text = clsThamSoHT.Doc_tham_so("Noi_ky")
        txtNoi_ky_en.Text = clsThamSoHT.Doc_tham_so("Noi_ky_en")

        txtNguoi_ky.Text = clsThamSoHT.Doc_tham_so("Nguoi_ky")

        ' Ten_truong is also kept in a field, so code that reads the field gets the stored setting
        ' even after the text box has been edited.
        Ten_truong = clsThamSoHT.Doc_tham_so("Ten_truong")
        ' Upper-cased so the Select Case in TuyBienTheoDonViSudung and the TORNEDOR check match
        ' whatever case the parameter was stored in.
        Don_vi_su_dung = clsThamSoHT.Doc_tham_so("Don_vi_su_dung").ToString.ToUpper
    End Sub

#End Region

#Region "Khóa dữ liệu"

    '''<summary>
    ''' Hàm thực hiện việc khóa dữ liệu
    ''' </summary>
    Private Sub KhoaDuLieu(ByRef Lock_diem As Boolean)
        ' Walks the rows of grdViewTotNghiep by index and uses the same index on
        ' grdViewTotNghiepCapPhat. This works because LoadDanhSachXetTotNghiep binds both grids to
        ' the same DefaultView, so row n is the same student in each grid.
        Try
            ' Lock_diem is returned ByRef. It ends True when at least one row is locked, and False
            ' for an empty grid or when no row is locked.
            Lock_diem = False
            For id_row As Integer = 0 To grdViewTotNghiep.RowCount - 1
                ' The hidden Locked cell's Value is converted to Boolean through late binding. A
                ' DBNull there throws, and the Catch then shows the message and leaves the
                ' remaining rows unprocessed.
                If grdViewTotNghiep.Rows.Item(id_row).Cells("Locked").Value Then
                    If Lock_diem = False Then
                        Lock_diem = True
                    End If
                    ' The image cell keeps its place in the row and takes the icon as its Value
                    ' (putting a new cell in its place shifts the row's cells under Mono).
                    grdViewTotNghiep.Rows.Item(id_row).Cells("imgLock").Value = My.Resources.Locked

                    ' Locked rows also become read-only in the second grid. Unlocked rows are set
                    ' back to editable on every pass, because the same row index may have been
                    ' locked on an earlier call.
                    grdViewTotNghiepCapPhat.Rows.Item(id_row).Cells("imgLock1").Value = My.Resources.Locked
                    grdViewTotNghiepCapPhat.Rows.Item(id_row).ReadOnly = True
                Else
                    grdViewTotNghiep.Rows.Item(id_row).Cells("imgLock").Value = My.Resources.Add
                    grdViewTotNghiepCapPhat.Rows.Item(id_row).Cells("imgLock1").Value = My.Resources.Add
                    grdViewTotNghiepCapPhat.Rows.Item(id_row).ReadOnly = False
                End If
            Next
        Catch ex As Exception
            ' Errors are shown, not rethrown, so the caller gets whatever Lock_diem held when the
            ' exception occurred.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Load danh sách"

    Private Sub Load_danhSach()

        Try
            ' Because And evaluates both sides, the comparison with "0" runs even when ID_lop_list
            ' is Nothing. VB treats a Nothing string as empty there, so it does not throw, and the
            ' list loads only for a set value other than "0".
            If HeKhoaKhoaLop1.ID_lop_list IsNot Nothing And HeKhoaKhoaLop1.ID_lop_list <> "0" Then

                ' flag gates the reload; while it is False nothing is refreshed, even with classes
                ' chosen.
                If flag Then
                    Me.Cursor = Cursors.WaitCursor
                    LoadDanhSachXetTotNghiep()

                    Me.Cursor = Cursors.Default
                End If

            End If
        Catch ex As System.Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' The cursor is reset here as well, so it returns to normal even when
            ' LoadDanhSachXetTotNghiep throws before its own reset.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Format"

    ''' <summary>
    ''' Rebuilds every column of grdViewTotNghiep. dtTotNghiep is read only for the subject names in
    ''' its first row, which become header captions; the row data reaches the grid through the
    ''' DataSource that was set beforehand.
    ''' </summary>
    Private Sub FormatDataViewTotNghiep(ByVal dtTotNghiep As DataTable)
        Try
            Dim dgrcImage As DataGridViewImageColumn
            Dim dgrcChon As DataGridViewCheckBoxColumn
            Dim dgrcMa_sv As DataGridViewTextBoxColumn
            Dim dgrcHo_ten As DataGridViewTextBoxColumn
            Dim dgrcNgay_sinh As DataGridViewTextBoxColumn
            Dim dgrcGioi_tinh As DataGridViewTextBoxColumn

            Dim dgrcNoi_sinh As DataGridViewTextBoxColumn
            Dim dgrcChuyen_nganh As DataGridViewTextBoxColumn
            Dim dgrcTen_lop As DataGridViewTextBoxColumn
            Dim dgrcTBCHT_Tot_nghiep10 As DataGridViewTextBoxColumn
            Dim dgrcTBCHT_Toan_khoa As DataGridViewTextBoxColumn
            Dim dgrcTBCHT_Tot_nghiep As DataGridViewTextBoxColumn
            Dim dgrcXep_loai_tot_nghiep As DataGridViewTextBoxColumn
            Dim dgrcGhi_chu_khac As DataGridViewTextBoxColumn
            Dim dgrcLocked As DataGridViewTextBoxColumn

            Dim dgTenMonKhoaLuan As DataGridViewTextBoxColumn
            Dim dgMonKhoaLuan As DataGridViewTextBoxColumn

            Dim dgrcQue_quan As DataGridViewTextBoxColumn
            Dim dgrcNguoi_xet As DataGridViewTextBoxColumn
            Dim dgrcNgay_xet As DataGridViewTextBoxColumn
            Dim dgrcLan_thu As DataGridViewTextBoxColumn
            Dim dgrcNam_hoc As DataGridViewTextBoxColumn

            ' Clearing first removes any columns the grid generated when its DataSource was set
            ' just before this call, and gives the same layout on every reload.
            grdViewTotNghiep.Columns.Clear()

            dgrcChon = New DataGridViewCheckBoxColumn()
            With dgrcChon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Chon, imgLock, Ma_sv and Ho_ten are frozen and are added first, so they form one
                ' block on the left that stays in view during horizontal scrolling.
                .Frozen = True

            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcChon)

            ' imgLock has no DataPropertyName, so it stays unbound and shows only the icons that
            ' KhoaDuLieu writes into it.
            dgrcImage = New DataGridViewImageColumn()
            With dgrcImage
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
                .Frozen = True
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcImage)

            dgrcMa_sv = New DataGridViewTextBoxColumn()
            With dgrcMa_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcMa_sv)

            dgrcHo_ten = New DataGridViewTextBoxColumn()
            With dgrcHo_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True

            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcHo_ten)

            dgrcNgay_sinh = New DataGridViewTextBoxColumn()
            With dgrcNgay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcNgay_sinh)

            dgrcGioi_tinh = New DataGridViewTextBoxColumn()
            With dgrcGioi_tinh
                .Name = "Gioi_tinh"
                .DataPropertyName = "Gioi_tinh"
                .HeaderText = "Giới tinh"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcGioi_tinh)

            dgrcNoi_sinh = New DataGridViewTextBoxColumn()
            With dgrcNoi_sinh
                .Name = "Noi_sinh"
                .DataPropertyName = "Noi_sinh"
                .HeaderText = "Nơi sinh"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcNoi_sinh)

            ' Que_quan is added only for this unit code, so the index of every later column
            ' differs by unit; the code here addresses cells by name, which does not shift.
            If Don_vi_su_dung = "TORNEDOR" Then
                dgrcQue_quan = New DataGridViewTextBoxColumn()
                With dgrcQue_quan
                    .Name = "Que_quan"
                    .DataPropertyName = "Que_quan"
                    .HeaderText = "Quê quán"
                    .Width = 120
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .Frozen = False
                End With
                Me.grdViewTotNghiep.Columns.Add(dgrcQue_quan)
            End If

            dgrcChuyen_nganh = New DataGridViewTextBoxColumn()
            With dgrcChuyen_nganh
                .Name = "Chuyen_nganh"
                .DataPropertyName = "Chuyen_nganh"
                .HeaderText = "Chuyên ngành"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcChuyen_nganh)

            dgrcTen_lop = New DataGridViewTextBoxColumn()
            With dgrcTen_lop
                .Name = "Ten_lop"
                .DataPropertyName = "Ten_lop"
                .HeaderText = "Tên lớp"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcTen_lop)

            dgrcLan_thu = New DataGridViewTextBoxColumn()
            With dgrcLan_thu
                .Name = "Lan_thu"
                .DataPropertyName = "Lan_thu"
                .HeaderText = "Đợt xét"
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcLan_thu)

            dgrcNam_hoc = New DataGridViewTextBoxColumn()
            With dgrcNam_hoc
                .Name = "Nam_hoc"
                .DataPropertyName = "Nam_hoc"
                .HeaderText = "Năm xét"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcNam_hoc)

            dgrcTBCHT_Toan_khoa = New DataGridViewTextBoxColumn()
            With dgrcTBCHT_Toan_khoa
                ' The rounding setting picks the display format: 1 gives one decimal and 2 gives
                ' two, so 7.456 shows as 7.5 or 7.46. Any other value sets no format, and the raw
                ' number is shown.
                Select Case clsDiemCore.QuyChe.TBCHT_tot_nghiep_lam_tron
                    Case 1
                        .DefaultCellStyle.Format = "#0.0"
                    Case 2
                        .DefaultCellStyle.Format = "#0.00"
                End Select
                .Name = "TBCHT_Toan_khoa"
                .DataPropertyName = "TBCHT_Toan_khoa"
                .HeaderText = "TBC HTTK"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcTBCHT_Toan_khoa)

            dgrcTBCHT_Tot_nghiep = New DataGridViewTextBoxColumn()
            With dgrcTBCHT_Tot_nghiep
                Select Case clsDiemCore.QuyChe.TBCHT_tot_nghiep_lam_tron
                    Case 1
                        .DefaultCellStyle.Format = "#0.0"
                    Case 2
                        .DefaultCellStyle.Format = "#0.00"
                End Select
                .Name = "TBCHT_Tot_nghiep"
                .DataPropertyName = "TBCHT_Tot_nghiep"
                .HeaderText = "ĐXLTN 4"
                .Width = 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcTBCHT_Tot_nghiep)

            ' Uses the same rounding setting as the two averages above, so all three overall-score
            ' columns show the same number of decimals.
            dgrcTBCHT_Tot_nghiep10 = New DataGridViewTextBoxColumn()
            With dgrcTBCHT_Tot_nghiep10
                Select Case clsDiemCore.QuyChe.TBCHT_tot_nghiep_lam_tron
                    Case 1
                        .DefaultCellStyle.Format = "#0.0"
                    Case 2
                        .DefaultCellStyle.Format = "#0.00"
                End Select
                .Name = "TBCHT_Tot_nghiep10"
                .DataPropertyName = "TBCHT_Tot_nghiep10"
                .HeaderText = "ĐXLTN 10"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcTBCHT_Tot_nghiep10)

            dgrcXep_loai_tot_nghiep = New DataGridViewTextBoxColumn()
            With dgrcXep_loai_tot_nghiep
                .Name = "Xep_loai_tot_nghiep"
                .DataPropertyName = "Xep_loai_tot_nghiep"
                .HeaderText = "Xếp hạng"
                .Width = 90
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcXep_loai_tot_nghiep)

            Dim Ten_mon As String = ""
            ' Captions come only from the first row, so the layout assumes every row has the same
            ' subjects. With an empty table Ten_mon stays "", and no optional subject column is
            ' added.
            If dtTotNghiep.Rows.Count > 0 Then Ten_mon = dtTotNghiep.Rows(0).Item("Ten_mon_khoa_luan").ToString

            ' The thesis column is added only when it has a name, and it rounds with
            ' TBCHP_lam_tron rather than the graduation rounding setting.
            If Ten_mon <> "" Then
                dgTenMonKhoaLuan = New DataGridViewTextBoxColumn()
                With dgTenMonKhoaLuan
                    Select Case clsDiemCore.QuyChe.TBCHP_lam_tron
                        Case 1
                            .DefaultCellStyle.Format = "#0.0"
                        Case 2
                            .DefaultCellStyle.Format = "#0.00"
                    End Select
                    .Name = "TBCHP_Mon_khoa_luan"
                    .DataPropertyName = "TBCHP_Mon_khoa_luan"
                    .HeaderText = Ten_mon
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .Width = 100
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True

                End With
                Me.grdViewTotNghiep.Columns.Add(dgTenMonKhoaLuan)
            End If
            ' Each pass reads Ten_Mon_DK1 to Ten_Mon_DK3 and skips blank names; for example, names
            ' only in DK1 and DK3 give two columns, TBCHP_Mon_DK1 and TBCHP_Mon_DK3.
            For id_mon As Integer = 1 To 3
                If dtTotNghiep.Rows.Count > 0 Then Ten_mon = dtTotNghiep.Rows(0).Item("Ten_Mon_DK" & id_mon.ToString).ToString
                If Ten_mon <> "" Then
                    dgMonKhoaLuan = New DataGridViewTextBoxColumn()
                    With dgMonKhoaLuan
                        Select Case clsDiemCore.QuyChe.TBCHT_mon_tot_nghiep_lam_tron
                            Case 1
                                .DefaultCellStyle.Format = "#0.0"
                            Case 2
                                .DefaultCellStyle.Format = "#0.00"
                        End Select
                        .Name = "TBCHP_Mon_DK" & id_mon.ToString
                        .DataPropertyName = "TBCHP_Mon_DK" & id_mon.ToString
                        .HeaderText = Ten_mon
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True

                    End With
                    Me.grdViewTotNghiep.Columns.Add(dgMonKhoaLuan)
                End If
            Next

            ' Same pattern for Ten_Mon_TN1 to Ten_Mon_TN3. These columns and the DK columns both
            ' round with TBCHT_mon_tot_nghiep_lam_tron.
            For id_mon As Integer = 1 To 3
                If dtTotNghiep.Rows.Count > 0 Then Ten_mon = dtTotNghiep.Rows(0).Item("Ten_Mon_TN" & id_mon.ToString).ToString
                If Ten_mon <> "" Then
                    dgMonKhoaLuan = New DataGridViewTextBoxColumn()
                    With dgMonKhoaLuan
                        Select Case clsDiemCore.QuyChe.TBCHT_mon_tot_nghiep_lam_tron
                            Case 1
                                .DefaultCellStyle.Format = "#0.0"
                            Case 2
                                .DefaultCellStyle.Format = "#0.00"
                        End Select
                        .Name = "TBCHP_Mon_TN" & id_mon.ToString
                        .DataPropertyName = "TBCHP_Mon_TN" & id_mon.ToString
                        .HeaderText = Ten_mon
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 100
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True

                    End With
                    Me.grdViewTotNghiep.Columns.Add(dgMonKhoaLuan)
                End If
            Next

            dgrcGhi_chu_khac = New DataGridViewTextBoxColumn()
            With dgrcGhi_chu_khac
                .Name = "Ghi_chu_khac"
                ' The column is found by the name Ghi_chu_khac, but its data comes from the Ly_do
                ' field.
                .DataPropertyName = "Ly_do"
                .HeaderText = "Ghi chú"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcGhi_chu_khac)

            ' This hidden column carries Locked so that KhoaDuLieu can read it by name; if it is
            ' removed or renamed, KhoaDuLieu fails on its first row.
            dgrcLocked = New DataGridViewTextBoxColumn()
            With dgrcLocked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcLocked)

            dgrcNguoi_xet = New DataGridViewTextBoxColumn()
            With dgrcNguoi_xet
                .Name = "CreateUserName"
                .DataPropertyName = "CreateUserName"
                .HeaderText = "Người xét"
                .Width = 100
                .ReadOnly = True
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcNguoi_xet)

            dgrcNgay_xet = New DataGridViewTextBoxColumn()
            With dgrcNgay_xet
                .Name = "CreateDate"
                .DataPropertyName = "CreateDate"
                .HeaderText = "Ngày xét"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .Width = 80
                .ReadOnly = True
            End With
            Me.grdViewTotNghiep.Columns.Add(dgrcNgay_xet)

        Catch ex As Exception
            ' A failure partway through leaves the grid with only the columns added before it.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

#End Region

#Region "Load form"
    ''' <summary>
    ''' Takes the round and year from the combos and the class set from whichever picker matches
    ''' gNganh_xet_tot_nghiep, as XetTotNghiepRaTruong does. The grading-scale flag comes from
    ''' clsDiemCore.QuyChe, so clsDiemCore has to exist before this runs.
    ''' </summary>
    Private Sub LoadDanhSachXetTotNghiep()
        Dim dt, dt1 As DataTable
        If gNganh_xet_tot_nghiep = 1 Then
            dt1 = clsDSXetTN.DanhSachTotNghiep(cmbLan_thu.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1, gNganh_xet_tot_nghiep, clsDiemCore.QuyChe.Xep_loai_tot_nghiep_theo_thang_diem)
        Else
            dt1 = clsDSXetTN.DanhSachTotNghiep(cmbLan_thu.SelectedIndex + 1, cmbNam_hoc.Text, HeKhoaKhoaNganh21.objLop1, gNganh_xet_tot_nghiep, clsDiemCore.QuyChe.Xep_loai_tot_nghiep_theo_thang_diem)
        End If
        ' Index 0 sorts by Ma_sv and any other index sorts by Ten. The sort is set on DefaultView,
        ' so every grid bound to that view shows the same order.
        If cmbOrder.SelectedIndex = 0 Then
            dt1.DefaultView.Sort = "Ma_sv"
        Else
            dt1.DefaultView.Sort = "Ten"
        End If
        ' The DataSource is set before formatting, and FormatDataViewTotNghiep then replaces the
        ' grid's columns with ones that bind by DataPropertyName.
        Me.grdViewTotNghiep.DataSource = dt1.DefaultView

        Call FormatDataViewTotNghiep(dt1)

        ' Binding the same view keeps this grid's rows in step with grdViewTotNghiep, which the
        ' index-based loop in KhoaDuLieu relies on.
        Me.grdViewTotNghiepCapPhat.DataSource = dt1.DefaultView

        TaoDanhSachInBangTotNghiep(dt1)

        'Load danh sách chưa tốt nghiệp
        If gNganh_xet_tot_nghiep = 1 Then
            ' The not-yet-graduated query takes no round number, only the year, the class set and
            ' the value of gNganh_xet_tot_nghiep.
            dt = clsDSXetTN.DanhSachSinhVienChuaTotNghiep(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1, gNganh_xet_tot_nghiep)
        Else
            dt = clsDSXetTN.DanhSachSinhVienChuaTotNghiep(cmbNam_hoc.Text, HeKhoaKhoaNganh21.objLop1, gNganh_xet_tot_nghiep)
        End If

        Me.grdViewChuaTotNghiep.DataSource = dt.DefaultView

        ' grdViewTraGiayTo shares dt1's view too, so its sort and any RowFilter set on it apply to
        ' all three of these grids.
        Me.grdViewTraGiayTo.DataSource = dt1.DefaultView
        ' Runs the search-text handler with Nothing for both sender and args, so whatever it does
        ' for the current search text runs again on the newly bound data.
        txtMa_ho_ten_TextChanged(Nothing, Nothing)
    End Sub
#End Region

End Class
