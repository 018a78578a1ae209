' Lets a user enter, save, delete, lock, unlock, export and print the written and practical exam
' marks of the students in one exam bag picked in trvPhongThi. Picking a bag or a study round
' builds clsDiemCore from the bag's student list and binds the DataView it loads to grdViewDiem.
' FormatDataView then rebuilds the columns, the cmbHien_thi filter is applied, and KhoaDuLieu sets
' the lock state, in that order, because the later steps read cells of the named columns. Saving
' pushes each changed row into clsDiemCore, writes them all with one call and reloads. The m*
' fields, Loader and DataChange are shared by all the handlers.
#Region "Imports"
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity

#End Region
Public Class frmNhapDiemTuiThi
#Region "Declare Variable"
    Dim So_diem_thi As Integer = 0
    ''' <summary>
    ''' Stays False until the Load handler has finished. Until then the combo and tree handlers that
    ''' fire while controls are being set up, such as when LoadComboBox sets SelectedIndex, do
    ''' nothing.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Selection values copied from trvPhongThi by trvPhongThi_Select. Save, delete, lock and print
    ''' all use these copies rather than reading the tree again.
    ''' </summary>
    Private mHoc_ky As Integer
    Private mLan_hoc As Integer ' Lần học của túi thi
    Private mLan_kiem_tra As Integer ' = 0: Học kỳ chính, =1:Co hoi 1, =2: Co hoi 2,....
    Dim mID_mon As Integer
    Dim mID_he As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mID_thi As Integer = 0
    Dim mLan_thi As Integer = 0
    Dim mTui_so As String = ""
    Dim mTen_mon As String = ""
    Dim mID_khoa As Integer = 0
    Dim mTen_khoa As String = ""
    Dim mNgay_thi As String = ""
    ''' <summary>
    ''' Recreated on each bag selection, only to fetch the bag's student list.
    ''' </summary>
    Private clsTCThi As TochucThi_BLL
    ''' <summary>
    ''' Mark engine for the current bag, replaced on every bag load, delete and study-round change.
    ''' FormatDataView and KhoaDuLieu read its regulation and subject flags, so it must be rebuilt
    ''' before they run.
    ''' </summary>
    Private clsDiemCore As GarviLin.MarkCore.Business.DiemMonHoc = New GarviLin.MarkCore.Business.DiemMonHoc
    ''' <summary>
    ''' Set by any grid cell value change and cleared after a save, a load or the save prompt. It
    ''' decides whether Check_DanhSachDiemThi_Thaydoi asks to save.
    ''' </summary>
    Dim DataChange As Boolean = False
    ''' <summary>
    ''' Student list of the selected bag. It is kept so that a study-round change or a delete can
    ''' rebuild clsDiemCore without querying the bag again. Before any bag is chosen it is an empty
    ''' table.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
#End Region
    ''' <summary>
    ''' Last cell the mouse entered, recorded by CellMouseEnter. The TBCHP formula menu item reads
    ''' it to know which row was clicked.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' A single menu item instance for the life of the form. WithEvents wires its Click to
    ''' toolStripItem1_Click once, and AddContextMenu only attaches it again to each new TBCMH
    ''' column.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem

    ''' <summary>
    ''' Upper bound for an entered exam mark, checked in grdViewDiem_CellEndEdit. It starts at 1000
    ''' and may be replaced by the system parameter and unit code in TuyBienTheoDonViSuDung. It is
    ''' then overwritten from clsDiemCore on each bag selection.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 1000
    Dim Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Adapts the form to the running unit. It first reads the Thang_nhap_diem system parameter,
    ''' then lets the unit code override that bound or show the unlock button.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim sosanhdiem, _Don_vi_su_dung As String
        Dim donvi As New ThamSoHeThong_BLL
        sosanhdiem = donvi.Doc_tham_so("Thang_nhap_diem")
        ' A parameter value is taken only if it is numeric and above 10. For example, 10 or abc
        ' leave the current bound unchanged, while 100 sets it to 100.
        If sosanhdiem <> "" And IsNumeric(sosanhdiem) Then
            If CInt(sosanhdiem) > 10 Then
                Thang_nhap_diem = CInt(sosanhdiem)
            End If

        End If
        _Don_vi_su_dung = gDon_vi_su_dung
        ' The unit code is checked after the parameter, so for the two codes that set a fixed
        ' bound the parameter is ignored. The remaining listed code only shows the unlock button.
        Select Case _Don_vi_su_dung
            Case Is = "DHSPHN"
                Me.cmdUnLock.Visible = True
            Case Is = "DHKTNA"
                Thang_nhap_diem = 1000
            Case Is = "HVYDHCTVN"
                Thang_nhap_diem = 100
        End Select

    End Sub
#Region "Hiển thị dữ liệu"
    ''' <summary>
    ''' Clears and rebuilds every grid column for the current clsDiemCore settings, using
    ''' dtKyHieuDiem as the choice list of the note column. Other code looks columns up by Name
    ''' (Diem_thi, Locked, status_edit, TBCMH and the two formula columns), so renaming one breaks
    ''' KhoaDuLieu, the save and the TBCHP menu. An exception is shown as a message and leaves only
    ''' the columns built so far.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            Me.grdViewDiem.AllowUserToOrderColumns = True

            ' Columns are removed before being added again, because this runs on every reload and
            ' the component columns vary by subject.
            grdViewDiem.Columns.Clear()

            'cột khoá dữ liệu

            Dim imgLock As New DataGridViewImageColumn
            ' Unbound image column that KhoaDuLieu fills with a locked, edit or add icon for each
            ' row.
            With imgLock
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(imgLock)
            ' cột mã số sinh viên
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = My.Resources.Ma_sv
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Ma_sv)
            ' cột số phách
            Dim So_phach As New DataGridViewTextBoxColumn
            With So_phach
                .Name = "So_phach"
                .DataPropertyName = "So_phach"
                .HeaderText = My.Resources.So_phach
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Visible = True
            End With
            grdViewDiem.Columns.Add(So_phach)
            ' cột họ tên
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = My.Resources.Ho_ten
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Ho_ten)
            ' cột ngày sinh
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = My.Resources.Ngay_sinh
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Ngay_sinh)
            ' cột không đủ đk thi
            Dim KhongDuDKThi As New DataGridViewTextBoxColumn
            With KhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = My.Resources.KhongDuDKThi
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Visible = False
            End With
            grdViewDiem.Columns.Add(KhongDuDKThi)
            ' Thành phần điểm
            Dim tong_ty_le_nhom As Integer = 0, _nhom As Integer = -1
            ' Adds one column per checked mark component, named TP plus the component ID. While
            ' looping, tong_ty_le_nhom sums the weights of the counted components, so the exam
            ' column header can show what remains of 100.
            For p_th As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(p_th).Checked = True Then
                    Dim TP1 As New DataGridViewTextBoxColumn
                    Dim p As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(p_th)
                    With TP1
                        .Name = "TP" & p.ID_thanh_phan.ToString
                        .DataPropertyName = "TP" & p.ID_thanh_phan.ToString
                        ' With Tinh_theo_ty_le_thanh_phan = 0, the group weight Ty_le_nhom counts
                        ' once per run of consecutive components that share Nhom_thanh_phan. For
                        ' example, components in groups 1, 1, 2 with group weights 10, 10, 20 add
                        ' 10 + 20 = 30. Practice components are left out of the sum only when the
                        ' subject has both a theory and a practice part.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            ' When the subject has its own TBCHP formula, the header shows only
                            ' the symbol, without the weight.
                            If (clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "") Then
                                .HeaderText = p.Ky_hieu
                            Else
                                .HeaderText = p.Ky_hieu & " (" + p.Ty_le_nhom.ToString + ")"
                            End If
                            If Not p.Thuc_hanh Then
                                If _nhom <> p.Nhom_thanh_phan Then tong_ty_le_nhom += p.Ty_le_nhom
                                _nhom = p.Nhom_thanh_phan

                                .ToolTipText = p.Ten_thanh_phan
                            ElseIf p.Thuc_hanh And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                                If _nhom <> p.Nhom_thanh_phan Then tong_ty_le_nhom += p.Ty_le_nhom
                                _nhom = p.Nhom_thanh_phan
                                .ToolTipText = p.Ten_thanh_phan
                            Else
                                .ToolTipText = p.Ten_thanh_phan
                            End If
                        Else
                            ' Otherwise each theory component adds its own Ty_le, and practice
                            ' components add nothing. For weights 20 and 30 the sum is 50, and the
                            ' exam header later shows the Thi label with (50).
                            If (clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "") Then
                                .HeaderText = p.Ky_hieu
                            Else
                                .HeaderText = p.Ky_hieu & " (" + p.Ty_le.ToString + ")"
                            End If
                            If Not p.Thuc_hanh Then
                                tong_ty_le_nhom += p.Ty_le
                            Else

                            End If
                        End If

                        .ToolTipText = p.Ten_thanh_phan
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 40
                        ' Format is N plus the rounding digits of the regulation. So
                        ' ThanhPhan_lam_tron = 1 gives N1, and 7.46 shows as 7.5 in a culture that
                        ' uses a decimal point.
                        .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                        ' Component columns are all added hidden but still bound, so the grid rows
                        ' carry their values.
                        .Visible = False
                    End With
                    grdViewDiem.Columns.Add(TP1)
                End If
            Next

            ' Cột trung bình chuyên cần và phần thi
            Dim TBCBP As New DataGridViewTextBoxColumn
            With TBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = My.Resources.TBCBP
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
                .Visible = False
            End With
            If clsDiemCore.Don_vi_su_dung = "DHSPHN" Then TBCBP.Visible = False
            grdViewDiem.Columns.Add(TBCBP)


            ' Điểm thực hành
            Dim Diem_thuc_hanh As New DataGridViewTextBoxColumn
            ' Practice mark column, editable and shown only for practice or theory-plus-practice
            ' subjects. KhoaDuLieu may make its cells read-only row by row.
            With Diem_thuc_hanh
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = My.Resources.Diem_thuc_hanh
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With
            grdViewDiem.Columns.Add(Diem_thuc_hanh)

            ' Điểm thi
            Dim Diem_thi As New DataGridViewTextBoxColumn
            With Diem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' A theory-plus-practice subject uses the plain exam label, and a practice-only
                ' subject hides the column. Otherwise the header shows the exam weight. When
                ' weights are per component, that weight is 100 minus the component sum
                ' (components of 20 and 30 give 50); otherwise it is Thi_he_so from the
                ' regulation.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = My.Resources.Diem_thi
                Else
                    If clsDiemCore.Mon_thuc_hanh Then
                        .Visible = False
                    Else
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 1 Then
                            .HeaderText = My.Resources.Thi & " (" + CInt(100 - tong_ty_le_nhom).ToString + ")"
                        Else
                            .HeaderText = My.Resources.Thi & " (" + clsDiemCore.QuyChe.Thi_he_so.ToString + ")"
                        End If
                        .Visible = True
                    End If
                End If

                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(Diem_thi)

            ' cột trung bình điểm thi
            Dim TB_diem_thi As New DataGridViewTextBoxColumn
            With TB_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = My.Resources.TB_diem_thi
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Average of the written and practical exam, shown only for theory-plus-practice
                ' subjects whose regulation sets Tinh_TBC_diem_thi_LT_TH = 1.
                If Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 1 Then
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                End If

                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(TB_diem_thi)

            ' cột Trung bình chung của môn học
            Dim TBCMH As New DataGridViewTextBoxColumn
            With TBCMH
                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = My.Resources.TBCMH
                .ToolTipText = "TBCMH"
                .Width = 50
                ' Graduation subjects round the average with their own digit count.
                If clsDiemCore.Mon_tot_nghiep Then
                    .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_tot_nghiep_lam_tron.ToString
                Else
                    .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                End If

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewDiem.Columns.Add(TBCMH)

            ' Letter-grade and grade-point columns are added only under the three regulations
            ' tested here. No code in this form refers to them by name, so their absence under
            ' other regulations breaks nothing here.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                ' Cột diểm chữ
                Dim Diem_chu As New DataGridViewTextBoxColumn
                With Diem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = My.Resources.Diem_chu
                    .Width = 50

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(Diem_chu)
                ' cột điểm số
                Dim Diem_so As New DataGridViewTextBoxColumn
                With Diem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = My.Resources.Diem_so
                    .Width = 40

                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                End With
                grdViewDiem.Columns.Add(Diem_so)
            End If
            ' Ghi chú
            Dim Ghi_chu As New DataGridViewComboBoxColumn
            ' The note column is a drop-down bound to the Ky_hieu values of dtKyHieuDiem. A stored
            ' note that is not in that list raises grdViewDiem_DataError, which shows nothing.
            With Ghi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = My.Resources.Ghi_chu_thi
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .MaxDropDownItems = 20
                .FlatStyle = FlatStyle.Standard
                .DropDownWidth = 80
                .DataSource = dtKyHieuDiem
                .ValueMember = "Ky_hieu"
                .DisplayMember = "Ky_hieu"
            End With
            grdViewDiem.Columns.Add(Ghi_chu)

            ' Ghi chú khác
            Dim Ghi_chu_khac As New DataGridViewTextBoxColumn
            With Ghi_chu_khac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = My.Resources.Ghi_chu_khac
                .Width = 150
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(Ghi_chu_khac)

            ' Khoá dữ liệu
            Dim Locked As New DataGridViewTextBoxColumn
            ' Hidden bound columns follow. Locked and status_edit are read cell by cell in
            ' KhoaDuLieu, and the two formula columns by the TBCHP menu item, so they must stay in
            ' the grid even though they are never shown.
            With Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Locked)
            ' Cột đánh dấu cho biet bản ghi đã được point hay chưa
            Dim status_edit As New DataGridViewTextBoxColumn
            With status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(status_edit)
            ' Công thức tính điểm
            Dim Cong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Cong_thuc_tinh_diem)
            ' Dữ liệu đã tính điểm
            Dim Du_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With Du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
            End With
            grdViewDiem.Columns.Add(Du_lieu_tinh_diem)

            ' The TBCHP menu is attached to the TBCMH column just built, so this call must come
            ' after that column is added.
            AddContextMenu()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Applies lock state row by row. Fully locked rows get read-only mark and note cells and the
    ''' locked icon. Other rows lock each mark part on its own and get an edit or add icon. Grid row
    ''' i is paired with view row i, so this relies on the grid being bound to that DataView in the
    ''' same order, and it must run again after every rebind or filter change.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            'Kiểm tra chồ khoá dữ liệu
            Dim view As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim locked As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' A row counts as fully locked, adding one to locked, in three cases: Locked is
                ' set; or its exam mark is locked in a subject that is not theory-plus-practice;
                ' or both marks are locked in a theory-plus-practice subject.
                If (grdViewDiem.Rows(i).Cells.Item("Locked").Value = True) Then
                    locked = locked + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim imgLocked As New DataGridViewImageCell
                    imgLocked.Value = My.Resources.Locked
                    imgLocked.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = imgLocked.Value
                Else
                    If (Not clsDiemCore.Mon_ly_thuyet_thuc_hanh) And (view(i).Item("Locked_diem_thi") = True) Then
                        locked = locked + 1
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                        Dim imgLocked As New DataGridViewImageCell
                        imgLocked.Value = My.Resources.Locked
                        imgLocked.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = imgLocked.Value
                    Else
                        If (clsDiemCore.Mon_ly_thuyet_thuc_hanh) And view(i).Item("Locked_diem_thi") = True And view(i).Item("Locked_diem_thuc_hanh") = True Then
                            locked = locked + 1
                            grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                            Dim imgLocked As New DataGridViewImageCell
                            imgLocked.Value = My.Resources.Locked
                            imgLocked.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = imgLocked.Value
                        Else
                            ' Partly locked row: only the locked part becomes read-only, the note
                            ' stays editable, and the row is not counted as locked.
                            If view(i).Item("Locked_diem_thi") = True Then
                                grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                            End If
                            If view(i).Item("Locked_diem_thuc_hanh") = True Then
                                grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                            End If
                            ' status_edit true shows the edit icon; otherwise the add icon is
                            ' shown.
                            If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) = True Then
                                Dim imgEdit As New DataGridViewImageCell
                                imgEdit.Value = My.Resources.Edit
                                imgEdit.ImageLayout = DataGridViewImageCellLayout.Normal
                                grdViewDiem.Rows(i).Cells("imgLock").Value = imgEdit.Value
                            Else
                                Dim imgPoint As New DataGridViewImageCell
                                imgPoint.Value = My.Resources.Add
                                imgPoint.ImageLayout = DataGridViewImageCellLayout.Normal
                                grdViewDiem.Rows(i).Cells("imgLock").Value = imgPoint.Value
                            End If
                        End If
                    End If
                End If
            Next i
            ' Buttons are disabled only when every row in the filtered view is fully locked. With
            ' 30 rows, 30 locked disables them, while 29 locked keeps them on. An empty view keeps
            ' them enabled, and in the enabled case SetQuyenTruyCap then applies the user's rights
            ' on top.
            If view IsNot Nothing AndAlso view.Count = locked And view.Count > 0 Then
                Me.cmdSave.Enabled = False
                Me.cmdDelete.Enabled = False
                Me.cmdLock.Enabled = False
            Else
                Me.cmdSave.Enabled = True
                Me.cmdDelete.Enabled = True
                Me.cmdLock.Enabled = True
                SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                SetQuyenTruyCap(Nothing, cmdLock, Nothing, Nothing)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Before a reload, offers to save if marks were changed and saving is enabled. DataChange is
    ''' cleared whether or not the user saves, so the question is asked once per reload.
    ''' </summary>
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        If Me.DataChange = True And Me.cmdSave.Enabled = True Then
            If Thongbao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' This runs the full save, which itself reloads through
                ' cmbLan_hoc_SelectedIndexChanged.
                Me.cmdSave_Click(Nothing, Nothing)
            End If
        End If
        Me.DataChange = False
    End Sub
    ''' <summary>
    ''' Thêm nút tính TBCHP vào menu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddContextMenu()
        'Thêm vào nút tính toán trung nình
        toolStripItem1.Text = "Công thức tính TBCHP"
        ' The menu strip of the first column build is reused on every rebuild. toolStripItem1 is
        ' the same instance each time, so its Click handler stays wired.
        Dim cmsTBCMH As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip())

        ' Assigned again on each rebuild, because FormatDataView creates a new TBCMH column each
        ' time.
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = cmsTBCMH
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)

    End Sub
#End Region


#Region "Khai báo Combo"
    ''' <summary>
    ''' Fills the study-round combo and selects the first entries. The index changes this causes do
    ''' nothing yet, because Loader is still False.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Lanhoc(Me.cmbLan_hoc)
            Me.cmbLan_hoc.SelectedIndex = 0
            Me.cmbHien_thi.SelectedIndex = 0
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region
#Region "Sự kiện của form"
    ''' <summary>
    ''' Sets up the grid, combos, access rights and report menu, then reads the unit settings.
    ''' Loader is set True last, so the handlers triggered during setup stay inert.
    ''' </summary>
    Private Sub frmNhapDiemTuiThi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' khai bao cac giá trị khởi đầu
            SetUpDataGridView(Me.grdViewDiem)
            LoadComboBox()

            If gDon_vi_su_dung = "DHSPHN" Then cmdUnLock.Visible = True
            'thiết lập quyền truy cập cho phép người dùng sử dụng các chức năng của form
            SetQuyenTruyCap(Nothing, Me.cmdSave, Me.cmdUnLock, Me.cmdDelete)
            SetQuyenTruyCap(Nothing, Me.cmdLock, Me.cmdGhiChuKyHieu, Nothing)

            'Thêm báo cáo vào nút print
            ThietLapHienThiBaoCao(cmdPrint, Nothing)

            TuyBienTheoDonViSuDung()
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Paints a top-to-bottom gradient between the two global background colours over the whole
    ''' form. The brush is created on each paint and disposed at the end.
    ''' </summary>
    Private Sub frmNhapDiemTuiThi_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(myRectangle, gBgColor1, gBgColor2, 90.0F)

        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub
    Private Sub frmNhapDiemTuiThi_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region

#Region "Sự kiện của controls"
    ''' <summary>
    ''' Opens the TBCHP formula window for the cell the mouse last entered, which is the TBCMH cell
    ''' the menu was raised on. That cell is painted red first, and the colour stays after the
    ''' dialog closes.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As Object, ByVal args As EventArgs) Handles toolStripItem1.Click

        ' A missing record or a header position (index -1) means there is no row to show.
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.ColumnIndex < 0 Then Exit Sub
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        Dim Cong_thuc_tinh_diem, Du_lieu_tinh_diem As String
        ' The formula and its input data are read from the hidden columns that FormatDataView
        ' adds.
        Cong_thuc_tinh_diem = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Du_lieu_tinh_diem = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString

        Dim frmcongthuc As New frmCongThucTinhDiemTBCHP
        frmcongthuc.ShowDialog(Cong_thuc_tinh_diem, Du_lieu_tinh_diem)
    End Sub
    ''' <summary>
    ''' Ghi lại ô mà chuột đang trỏ vào của datagridview
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="location">location</param>
    ''' <remarks></remarks>
    Private Sub dataGridView_CellMouseEnter(ByVal sender As System.Object, ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        mouseLocation = location
    End Sub
    ''' <summary>
    ''' For each sent row, builds one Diem, one DiemThi and one DiemThucHanh and queues them in
    ''' clsDiemCore. Save_DiemThiLyThuyetVaThucHanh then writes everything at once, and the method
    ''' logs the student codes and reloads. Nothing happens before the form has loaded.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Moving focus off the grid ends any cell still being edited, so its value reaches the
            ' row before the rows are read.
            Label2.Focus()
            If Loader Then
                Dim i, id_diem, id_diem_thi, id_diem_thuc_hanh As Integer
                Dim mDiemThi As DiemThi
                Dim mDiem As Diem
                Dim mDiemThuchanh As DiemThucHanh
                ' lưu điểm của sinh viên
                Dim t_index As Integer = 0
                Dim view As DataView = CType(grdViewDiem.DataSource, DataView)
                ' The row in edit is committed first, as the room window does, or its typed marks are not Modified.
                BindingContext(view.Table).EndCurrentEdit()

                Dim msg As String = "Nhập điểm thi học kỳ " & Me.trvPhongThi.Hoc_ky.ToString & " năm học " & Me.trvPhongThi.Nam_hoc & " lần học " & Me.cmbLan_hoc.Text & " lần thi " & Me.trvPhongThi.Lan_thi.ToString
                msg += " hoc phần " & Me.trvPhongThi.Ten_mon & " gồm những sinh viên sau: "


                ' chkTinhLaiDiem decides whether the engine also updates the course mark when
                ' saving.
                clsDiemCore.Cap_nhat_diem_hoc_phan = Me.chkTinhLaiDiem.Checked
                view.RowFilter = ""
                For i = 0 To view.Count - 1
                    ' Only rows marked Modified are sent, except that a view with exactly one row
                    ' is always sent. The display filter is cleared first, so rows hidden by
                    ' cmbHien_thi are saved too; the reload below applies the filter again.
                    If view(i).Row.RowState = DataRowState.Modified Or view.Count = 1 Then
                        mDiem = New Diem
                        mDiemThi = New DiemThi
                        mDiemThuchanh = New DiemThucHanh

                        ' These ids identify the row's existing mark, exam and practice records,
                        ' and are handed to the engine with the new values.
                        id_diem = view(i).Item("idx_diem")
                        id_diem_thi = view(i).Item("idx_diem_thi")
                        id_diem_thuc_hanh = view(i).Item("idx_diem_thuc_hanh")
                        'Cap nhat thong tin bang diem
                        mDiem.Hoc_ky = Me.mHoc_ky
                        mDiem.Nam_hoc = Me.mNam_hoc
                        mDiem.ID_mon = Me.mID_mon
                        mDiem.ID_dv = gobjUser.ID_dv
                        mDiem.ID_sv = view(i).Item("ID_sv")
                        If view(i).Item("ID_dt2") > 0 Then
                            mDiem.ID_dt = view(i).Item("ID_dt2")
                        Else
                            mDiem.ID_dt = view(i).Item("ID_dt")
                        End If

                        mDiem.Hoc_lai = CBool(view(i).Item("Hoc_lai"))
                        mDiem.UserName = gobjUser.UserName
                        ' Cap nhat thong tin bang diem thi ly thuyet
                        mDiemThi.Edited = True
                        mDiemThi.Lan_hoc_thi = Me.mLan_hoc
                        mDiemThi.Hoc_ky_thi = Me.mHoc_ky
                        mDiemThi.Nam_hoc_thi = Me.mNam_hoc
                        mDiemThi.Lan_thi = Me.mLan_thi

                        ' An empty exam mark is sent as -1, but if the note is set while the mark
                        ' is empty, 0 is sent. So a note with a blank mark gives 0, a blank note
                        ' with a blank mark gives -1, and a mark of 7 gives 7 whatever the note.
                        If view(i).Item("Diem_thi").ToString = "" Then
                            mDiemThi.Diem_thi = -1
                        Else
                            mDiemThi.Diem_thi = view(i).Item("Diem_thi")
                        End If
                        If view(i).Item("Ghi_chu").ToString <> "" And view(i).Item("Diem_thi").ToString = "" Then
                            mDiemThi.Diem_thi = 0
                        End If
                        mDiemThi.Ghi_chu = view(i).Item("Ghi_chu").ToString
                        mDiemThi.Ghi_chu_khac = view(i).Item("Ghi_chu_khac").ToString

                        mDiemThi.Hash_code = (mLan_thi.ToString + mLan_hoc.ToString + mHoc_ky.ToString + mHoc_ky.ToString + mDiemThi.Diem_thi.ToString).GetHashCode
                        mDiemThi.UserName = gobjUser.UserName
                        ' Queued only; nothing is written until the save call after the loop.
                        clsDiemCore.Push_DiemThiLyThuyet(id_diem, mDiem, id_diem_thi, mDiemThi)

                        ' Cap nhat diem thi thuc hanh
                        mDiemThuchanh.Edited = True
                        mDiemThuchanh.Hoc_ky_thuc_hanh = Me.mHoc_ky
                        mDiemThuchanh.Nam_hoc_thuc_hanh = Me.mNam_hoc
                        mDiemThuchanh.Lan_thi_thuc_hanh = Me.mLan_thi
                        ' An empty practice mark is sent as -1. Unlike the exam mark, a note does
                        ' not turn it into 0.
                        If view(i).Item("Diem_thuc_hanh").ToString = "" Then
                            mDiemThuchanh.Diem_thuc_hanh = -1
                        Else
                            mDiemThuchanh.Diem_thuc_hanh = view(i).Item("Diem_thuc_hanh")
                        End If
                        mDiemThuchanh.UserName = gobjUser.UserName
                        clsDiemCore.Push_DiemThiThucHanh(id_diem, mDiem, id_diem_thuc_hanh, mDiemThuchanh)


                        ' Only the rows actually sent are listed in the log message.
                        msg += view(i).Item("Ma_sv").ToString & "; "

                    End If
                Next i
                ' A single write for all queued rows. If it throws, the message is shown,
                ' DataChange stays set and no reload happens.
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                Me.DataChange = False
                SaveLog(LoaiSuKien.Them, msg)
                ' Reloads through the study-round handler, which rebuilds clsDiemCore and
                ' reapplies the filter and locks. DataChange is already False, so no second save
                ' prompt appears.
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Works on the whole DataTable, so rows hidden by the display filter are included, as in
    ''' save. Rows with Locked set are skipped entirely, and each part is deleted only if it has a
    ''' value and is not locked itself.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim id_diem As Integer
                Dim dtDiemThi, dtDiemKyHieu As DataTable
                dtDiemThi = grdViewDiem.DataSource.Table
                Dim msg As String = "Xóa điểm thi học kỳ " & Me.trvPhongThi.Hoc_ky.ToString & " năm học " & Me.trvPhongThi.Nam_hoc & " lần học " & Me.cmbLan_hoc.Text & " lần thi " & Me.trvPhongThi.Lan_thi.ToString
                msg += " hoc phần " & Me.trvPhongThi.Ten_mon & " gồm những sinh viên sau: "
                Dim i As Integer
                For i = 0 To dtDiemThi.Rows.Count - 1
                    If (CBool(dtDiemThi.Rows(i).Item("Locked")) = False) Then
                        If (CBool(dtDiemThi.Rows(i).Item("Locked_diem_thi")) = False And (dtDiemThi.Rows(i).Item("Diem_thi").ToString <> "")) Then
                            ' Prefixing 0 makes an empty ID_diem convert to 0 instead of failing.
                            ' An empty value gives 0 and then 0, while 125 gives 0125 and then
                            ' 125.
                            id_diem = "0" & dtDiemThi.Rows(i).Item("ID_diem").ToString
                            clsDiemCore.Delete_DiemThi(id_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If

                        If (CBool(dtDiemThi.Rows(i).Item("Locked_diem_thuc_hanh")) = False And (dtDiemThi.Rows(i).Item("Diem_thuc_hanh").ToString <> "")) Then
                            id_diem = "0" & dtDiemThi.Rows(i).Item("ID_diem").ToString
                            clsDiemCore.Delete_DiemThucHanh(id_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If

                        ' Every row whose Locked is not set is logged, even if it had no mark to
                        ' delete.
                        msg += dtDiemThi.Rows(i).Item("Ma_sv").ToString & "; "
                    End If
                Next i
                ' Load lại danh sách các điểm thi
                Me.clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, 0, CInt(mTui_so), Me.mdtDanhSachSinhVien)
                clsDiemCore.Cap_nhat_diem_hoc_phan = True
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                dtDiemKyHieu = clsDiemCore.Load_DiemKyHieu_List()
                FormatDataView(dtDiemKyHieu)
                SaveLog(LoaiSuKien.Xoa, msg)
                cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Exports the grid as currently shown. The cursor is reset after the Try block, so it returns
    ''' to default even when the export fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim ExportData As GarviLin.UniLibrary.ExportToExcel
            ExportData = New GarviLin.UniLibrary.ExportToExcel
            Dim msg As String = ""
            ExportData.ExportFromDataGridViewToExcel(grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    'Khoá điểm
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        ' Works on the whole table, so rows hidden by the filter are locked too, but only rows
        ' whose TBCMH has a value; rows without an average are skipped. The reload afterwards may
        ' first ask to save pending changes.
        Try
            Dim dt As DataTable
            dt = grdViewDiem.DataSource.Table
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                If Not dt.Rows(i).Item("TBCMH").ToString = "" Then
                    Call clsDiemCore.Locked_DiemThi(dt.Rows(i).Item("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, True)
                End If
            Next i
            ' load lại dữ liệu
            trvPhongThi_Select()
            Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the lock: clears the lock of every row with a TBCMH value, then reloads. The
    ''' button is made visible only for one unit code.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim dt As DataTable
            dt = grdViewDiem.DataSource.Table

            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                If Not dt.Rows(i).Item("TBCMH").ToString = "" Then
                    Call clsDiemCore.Locked_DiemThi(dt.Rows(i).Item("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, False)
                End If
            Next i
            ' load lại dữ liệu
            trvPhongThi_Select()
            Thongbao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints the grid's current DataView, so the report follows the active filter and sort.
    ''' </summary>
    Private Sub cmdPrint_sochu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_sochu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If (Me.grdViewDiem.DataSource IsNot Nothing) Then
                Dim Tieu_de, Tieu_de1, Don_vi_mon As String
                Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.mLan_thi.ToString
                Tieu_de1 = " HỌC KỲ:" & Me.mHoc_ky.ToString & " NĂM HỌC: " + Me.mNam_hoc.ToString
                Don_vi_mon = Me.mTen_mon.ToString + vbTab + "Túi số:" + vbTab + Me.mTui_so.ToString

                Dim _DataView As DataView
                _DataView = Me.grdViewDiem.DataSource
                Dim frm As New frmReportView
                frm.ShowDialog("BangKetQuaDiemTuiThi", _DataView, Tieu_de, Tieu_de1, Don_vi_mon, "", False)
            Else
                Thongbao("Bạn phải chọn túi thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints from a copy of the whole table, so rows hidden by the filter are included. The copy
    ''' gets a Ghi_chu_ten column holding the name whose trimmed Ky_hieu equals the row's note. Rows
    ''' without a note are skipped, and if several symbols match, the last one wins.
    ''' </summary>
    Private Sub cmdPrint_tinchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DayDu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If (Me.grdViewDiem.DataSource IsNot Nothing) Then
                Dim Tieu_de, Tieu_de1, Don_vi_mon As String
                Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.mLan_thi.ToString
                Tieu_de1 = " HỌC KỲ:" & Me.mHoc_ky.ToString & " NĂM HỌC: " + Me.mNam_hoc.ToString
                Don_vi_mon = Me.mTen_mon.ToString + vbTab + "Túi số:" + vbTab + Me.mTui_so.ToString

                Dim _DataTable As DataTable
                _DataTable = Me.grdViewDiem.DataSource.Table
                ' Them cot kí hiệu bằng chữ
                ' Lấy bảng ký hiệu từ CSDL

                Dim dt2 As DataTable = _DataTable.Copy
                ' The column is added only to the copy, which leaves the bound table and the grid
                ' unchanged.
                dt2.Columns.Add("Ghi_chu_ten", GetType(String))

                Dim clsDanhmuc As New DanhMuc_BLL
                Dim dtGhichu As DataView = clsDanhmuc.LoadDanhMuc("Select * from svDiemKyHieu").DefaultView

                ' fill dữ liệu
                Dim _GhiChuKyHieu As String
                For i As Integer = 0 To dt2.Rows.Count - 1
                    _GhiChuKyHieu = ""
                    If Not dt2.Rows(i).Item("Ghi_chu").ToString = "" Then
                        _GhiChuKyHieu = dt2.Rows(i).Item("Ghi_chu").ToString
                    Else
                        Continue For
                    End If
                    If dtGhichu.Count > 0 Then
                        For j As Integer = 0 To dtGhichu.Count - 1
                            If dtGhichu(j).Item("Ky_hieu").ToString.Trim = _GhiChuKyHieu Then
                                dt2.Rows(i).Item("Ghi_chu_ten") = dtGhichu(j).Item("Ten_ky_hieu")
                            End If
                        Next
                    End If
                Next
                Dim _DataView As DataView
                _DataView = dt2.DefaultView
                ' Sorted by exam list order, matching the grid.
                _DataView.Sort = "STT_ds_thi"
                Dim frm As New frmReportView
                frm.ShowDialog("BangDiemThiGhepPhachDayDuNienChe", _DataView, Tieu_de, Tieu_de1, Don_vi_mon, "", False)
            Else
                Thongbao("Không có dữ liệu để in !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same preparation as the previous print handler, only for the report named below. With no
    ''' data source bound, the exception message is shown instead of a report.
    ''' </summary>
    Private Sub cmdPrint_tinchi_daydu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_tinchi_daydu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Tieu_de, Tieu_de1, Don_vi_mon As String
            Tieu_de = "KẾT QUẢ HỌC TẬP LẦN:" + Me.mLan_thi.ToString
            Tieu_de1 = " HỌC KỲ:" & Me.mHoc_ky.ToString & " NĂM HỌC: " + Me.mNam_hoc.ToString
            Don_vi_mon = Me.mTen_mon.ToString + vbTab + "Túi số:" + vbTab + Me.mTui_so.ToString

            Dim _DataTable As DataTable
            _DataTable = Me.grdViewDiem.DataSource.Table
            ' Them cot kí hiệu bằng chữ
            ' Lấy bảng ký hiệu từ CSDL

            Dim dt2 As DataTable = _DataTable.Copy
            dt2.Columns.Add("Ghi_chu_ten", GetType(String))

            Dim clsDanhmuc As New DanhMuc_BLL
            Dim dtGhichu As DataView = clsDanhmuc.LoadDanhMuc("Select * from svDiemKyHieu").DefaultView

            ' fill dữ liệu
            Dim _GhiChuKyHieu As String
            For i As Integer = 0 To dt2.Rows.Count - 1
                _GhiChuKyHieu = ""
                If Not dt2.Rows(i).Item("Ghi_chu").ToString = "" Then
                    _GhiChuKyHieu = dt2.Rows(i).Item("Ghi_chu").ToString
                Else
                    Continue For
                End If
                If dtGhichu.Count > 0 Then
                    For j As Integer = 0 To dtGhichu.Count - 1
                        If dtGhichu(j).Item("Ky_hieu").ToString.Trim = _GhiChuKyHieu Then
                            dt2.Rows(i).Item("Ghi_chu_ten") = dtGhichu(j).Item("Ten_ky_hieu")
                        End If
                    Next
                End If
            Next
            Dim _DataView As DataView
            _DataView = dt2.DefaultView
            _DataView.Sort = "STT_ds_thi"
            Dim frm As New frmReportView
            frm.ShowDialog("BangDiemThiGhepPhachDayDuTinChi", _DataView, Tieu_de, Tieu_de1, Don_vi_mon, "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prints the grid's own view, so setting Sort here also reorders the grid, which each load
    ''' already sorts by STT_ds_thi.
    ''' </summary>
    Private Sub cmdPrintThiSochu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThiSochu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If (Me.grdViewDiem.DataSource IsNot Nothing) Then
                Dim Tieu_de, Tieu_de1, Don_vi_mon As String
                Tieu_de = "BẢNG ĐIỂM THI HỌC PHẦN LẦN THI " + Me.mLan_thi.ToString
                Tieu_de1 = " HỌC KỲ:" & Me.mHoc_ky.ToString & " NĂM HỌC: " + Me.mNam_hoc.ToString
                Don_vi_mon = Me.mTen_mon.ToString

                Dim _DataView As DataView
                _DataView = Me.grdViewDiem.DataSource
                _DataView.Sort = "STT_ds_thi"
                Dim frm As New frmReportView
                frm.ShowDialog("BangDiemThiSoChuGhepPhach", _DataView, Tieu_de, Tieu_de1, Don_vi_mon, "", False)
            Else
                Thongbao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region
    ''' <summary>
    ''' Opens the symbol catalogue. The note drop-down picks up changes only on the next reload,
    ''' since FormatDataView receives the list then.
    ''' </summary>
    Private Sub cmdGhiChuKyHieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGhiChuKyHieu.Click
        Dim frm As New GarviLin.Catalogue.frmDMDiemKyHieu
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reloads the bag when an item is selected in cmbID_ngoai_ngu. An index of -1, meaning no
    ''' selection, is ignored.
    ''' </summary>
    Private Sub cmbID_ngoai_ngu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_ngoai_ngu.SelectedIndexChanged
        If cmbID_ngoai_ngu.SelectedIndex = -1 Then Return
        ' load lại dữ liệu
        trvPhongThi_Select()
    End Sub

    Private Sub cmbKy_hieu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' load lại dữ liệu
        trvPhongThi_Select()
    End Sub

    ''' <summary>
    ''' Main load path for a bag picked in trvPhongThi. It asks to save pending changes, copies the
    ''' selection into the m* fields and fetches the bag's students. If there are students and a
    ''' subject, it builds clsDiemCore, binds the sorted view, rebuilds the columns, applies the
    ''' filter and locks, and shows the row count. Otherwise the grid is unbound.
    ''' </summary>
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try
            Dim dtDanhSachDiemSinhVien As DataTable
            If Loader Then

                Check_DanhSachDiemThi_Thaydoi()

                Me.DataChange = False
                mID_he = trvPhongThi.ID_he
                mID_mon = trvPhongThi.ID_mon
                mHoc_ky = trvPhongThi.Hoc_ky
                mNam_hoc = trvPhongThi.Nam_hoc
                ' The study round comes from the combo, not from the tree.
                mLan_hoc = CInt(Me.cmbLan_hoc.SelectedValue)
                mLan_thi = Me.trvPhongThi.Lan_thi
                mID_thi = Me.trvPhongThi.ID_thi
                mTui_so = trvPhongThi.Tui_so
                dtDanhSachDiemSinhVien = New DataTable

                ' Load dữ liệu
                clsTCThi = New GarviLin.BLL.Business.TochucThi_BLL(mID_thi, False, 0)
                ' CInt(mTui_so) needs a numeric bag number. A non-numeric one throws, which ends
                ' in the catch and its message.
                Me.mdtDanhSachSinhVien = clsTCThi.DanhSachSinhVienTheoTuiThi(Me.mID_thi, CInt(Me.mTui_so), 0)
                If Me.mdtDanhSachSinhVien.Rows.Count > 0 And Me.mID_mon > 0 Then
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, 0, CInt(mTui_so), Me.mdtDanhSachSinhVien)
                    ' The engine's bound replaces the one set from the system parameter and unit
                    ' code in TuyBienTheoDonViSuDung.
                    Thang_nhap_diem = CInt(clsDiemCore.Thang_nhap_diem)
                    Dim viewDiem As DataView
                    viewDiem = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    viewDiem.Sort = "STT_ds_thi"
                    grdViewDiem.DataSource = viewDiem
                    dtDanhSachDiemSinhVien = clsDiemCore.Load_DiemKyHieu_List()
                    FormatDataView(dtDanhSachDiemSinhVien)


                    ' The filter handler already calls KhoaDuLieu; the call after it applies the
                    ' lock state again on the final rows.
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    KhoaDuLieu()
                    If grdViewDiem.DataSource IsNot Nothing Then
                        ' Shows the number of rows left after filtering.
                        txtSo_sv.Text = grdViewDiem.DataSource.Count
                    End If
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
                ' Rights are reapplied after KhoaDuLieu may have enabled the buttons.
                SetQuyenTruyCap(Nothing, Me.cmdSave, Nothing, Me.cmdDelete)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Bắt sự kiện sửa dữ liệu ô thì kiểm tra xem có phải là ô điểm hay không
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        ' Only exam mark cells are checked. A non-numeric entry is cleared first, so the range
        ' test then sees an empty value and skips. A numeric entry must lie between 0 and
        ' Thang_nhap_diem: with a bound of 100, 105 or -1 is cleared and 100 is kept.
        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            If Not (grdViewDiem.CurrentCell.Value.ToString = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value)) Then
                Thongbao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value

            End If
            If grdViewDiem.CurrentCell.Value.ToString <> "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Me.Thang_nhap_diem) Then
                Thongbao("Bạn phải nhập điểm là số từ 0 đến " + Me.Thang_nhap_diem.ToString + " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
        End If
    End Sub
    ' Xem thông tin chi tiết sinh viên về điểm số và rèn luyện
    Private Sub grdViewDiem_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewDiem.DoubleClick
        ' Opens the detailed mark window for the current row, reading the view at the grid row
        ' index. Rows with an empty ID_diem open nothing.
        Try
            If grdViewDiem.CurrentRow Is Nothing Then Exit Sub
            Dim view As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim curentIndex As Integer = grdViewDiem.CurrentRow.Index
            If curentIndex >= 0 AndAlso view(curentIndex).Item("ID_diem").ToString <> "" Then
                Dim idDiem As Integer
                idDiem = view(curentIndex).Item("ID_diem")

                ' Mở form thông tin chi tiết điểm
                Dim frm As frmThongTinDiemChiTietSinhVienMonHoc
                frm = New frmThongTinDiemChiTietSinhVienMonHoc(idDiem)
                frm.ShowDialog()

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Handling the event stops the grid's default error dialog. Since the handler does nothing,
    ''' bad cell values, such as a note outside the drop-down list, pass without a message.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the row filter from cmbHien_thi and the exam round. Index 1 keeps Hoc_lai = 1 rows.
    ''' From exam round 2 on, index 2 shows Thi_lai = 0 rows, and any other choice adds Thi_lai = 1.
    ''' So round 1 with index 0 gives no filter, round 2 with index 0 gives Thi_lai=1, and round 2
    ''' with index 2 gives Thi_lai=0.
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then

                Dim dt As DataView = CType(grdViewDiem.DataSource, DataView)

                Dim _filter As String = ""
                ' Lọc theo học lại
                If cmbHien_thi.SelectedIndex = 1 Then _filter = "Hoc_lai=1"

                ' Lọc theo thi lại
                If mLan_thi >= 2 Then
                    If cmbHien_thi.SelectedIndex = 2 Then
                        _filter = "Thi_lai=0"
                    Else
                        If _filter <> "" Then
                            _filter += "AND Thi_lai=1 "
                        Else
                            _filter = "Thi_lai=1 "
                        End If
                    End If
                End If
                ' Thiết lập bộ lọc
                dt.RowFilter = _filter
                ' Changing RowFilter regenerates the bound grid rows, so the read-only flags and
                ' icons of each cell are set again.
                KhoaDuLieu()
                If grdViewDiem.DataSource IsNot Nothing Then
                    txtSo_sv.Text = grdViewDiem.DataSource.Count
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Reloads the current bag for the chosen study round from the stored student list; index 0
    ''' means round 1. It also serves as the reload step after save and delete. Unlike
    ''' trvPhongThi_Select, it neither fetches the students again nor takes Thang_nhap_diem from the
    ''' engine.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dtDanhSachDiemSinhVien As DataTable
            If Loader Then
                Check_DanhSachDiemThi_Thaydoi()

                Me.mLan_hoc = cmbLan_hoc.SelectedIndex + 1

                dtDanhSachDiemSinhVien = New DataTable

                ' Before any bag is chosen, mdtDanhSachSinhVien has no rows, so nothing loads.
                If Me.mdtDanhSachSinhVien.Rows.Count > 0 And Me.mID_mon > 0 Then
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, 0, CInt(mTui_so), Me.mdtDanhSachSinhVien)
                    Dim viewDiem As DataView
                    viewDiem = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    viewDiem.Sort = "STT_ds_thi"
                    grdViewDiem.DataSource = viewDiem
                    dtDanhSachDiemSinhVien = Me.clsDiemCore.Load_DiemKyHieu_List()
                    FormatDataView(dtDanhSachDiemSinhVien)
                    cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    KhoaDuLieu()
                    If grdViewDiem.DataSource IsNot Nothing Then
                        txtSo_sv.Text = grdViewDiem.DataSource.Count
                    End If
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' The cursor is reset again here, because the reset inside the block is skipped when
        ' Loader is False or an exception occurs.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any cell value change marks the grid as changed for the save prompt.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        Me.DataChange = True
    End Sub
End Class
