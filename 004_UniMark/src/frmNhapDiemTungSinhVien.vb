' Lets a user pick a cohort, list its students, and view and edit one student's exam scores for
' every course in a single grid. Either the main-major selector (HeKhoaKhoaLop1) or the
' second-major selector (HeKhoaKhoaNganh21) fills grdViewDanhSachSinhVien, and the radio buttons
' decide which selector is visible. Clicking a student builds a new DiemMonHoc in clsDiemCore and
' binds its score table to grdViewDiem. FormatDataView then rebuilds the columns from that
' object's regulation and component settings, and KhoaDuLieu marks locked rows. cmdSave pushes
' each edited, unlocked row back into clsDiemCore, saves, reloads the same student and writes a
' log entry, so clsDiemCore must always belong to the student shown.
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Imports GarviLin.UniLibrary
Public Class frmNhapDiemTungSinhVien
    ''' <summary>
    ''' Stays False until the Load handler finishes. The selection handlers and the student-list
    ''' click return early while it is False, so events raised while the selector controls fill
    ''' themselves load no data.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' ID_sv is taken from the clicked student row and passed into each new DiemMonHoc.
    ''' grdViewSinhVien_CellClick declares its own local ID_dt, so this field's ID_dt is not the
    ''' value it passes on.
    ''' </summary>
    Private ID_dt As Integer, ID_sv As Integer
    ''' <summary>
    ''' mID_he, mID_khoa, mKHoa_hoc and mID_chuyen_nganh are copied from whichever selector raised
    ''' its event. mID_he goes into each DiemMonHoc built for a student; in the second-major path
    ''' all four also form the student-list row filter.
    ''' </summary>
    Private mID_he As Integer
    Private mID_khoa As Integer
    Private mKHoa_hoc As Integer
    Private mID_chuyen_nganh As Integer
    ''' <summary>
    ''' ID lists reported by the selector. dsID_lop decides which students DanhSachSinhVien_BLL
    ''' returns for the main-major path.
    ''' </summary>
    Private dsID_lop As String, dsID_dt As String
    ''' <summary>
    ''' The last cell CellMouseEnter reported. The context-menu item reads it to know which row's
    ''' formula to show.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on toolStripItem1_Click binds to this one
    ''' instance, which is reused every time the columns are rebuilt.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem
    ''' <summary>
    ''' Set to True by every grdViewDiem cell value change.
    ''' </summary>
    Private DataChange As Boolean = False
    ''' <summary>
    ''' Replaced on each main-major selection; the second-major handler uses its own local object
    ''' instead.
    ''' </summary>
    Dim cls As New DanhSachSinhVien_BLL
    ''' <summary>
    ''' Student table behind the list. Its DefaultView is the list's DataSource, so the txtMa_sv
    ''' search filters this same view.
    ''' </summary>
    Dim mdtSv As DataTable
    ''' <summary>
    ''' Filled once at load from the system parameter of the same name.
    ''' </summary>
    Dim Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Code of the last student clicked; it only feeds the history message written on save.
    ''' </summary>
    Dim Ma_sv As String = ""
    ''' <summary>
    ''' mHoc_ky, mLan_hoc, mLan_thi, mHoc_ky_thi, mNam_hoc and mNam_hoc_thi are scratch values that
    ''' the save loop rewrites for each row before use.
    ''' </summary>
    Dim mHoc_ky As Integer
    Dim mLan_hoc As Integer, mLan_thi As Integer, mHoc_ky_thi As Integer
    Dim mNam_hoc As String = "", mNam_hoc_thi As String = ""
    ''' <summary>
    ''' Replaced on every student click. FormatDataView, KhoaDuLieu and cmdSave all read it, so each
    ''' assumes it was built for the student currently in grdViewDiem.
    ''' </summary>
    Dim clsDiemCore As New DiemMonHoc

#Region "Function"
    ''' <summary>
    ''' Has no handling of its own: any exception reaches the Load handler, which has no Try block.
    ''' </summary>
    Public Sub Doc_tham_so_he_thong()
        Try
            Dim cls As New ThamSoHeThong_BLL
            Don_vi_su_dung = cls.Doc_tham_so("Don_vi_su_dung")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Clears grdViewDiem's columns and rebuilds them. It must run after clsDiemCore is rebuilt,
    ''' because column visibility, headers and number formats come from that object's QuyChe and
    ''' component list. Column Names are the keys KhoaDuLieu and the context menu use;
    ''' DataPropertyName binds each column to the same-named field of the score table.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            Dim imgColumn As DataGridViewImageColumn
            grdViewDiem.AllowUserToOrderColumns = True
            ' Clearing first keeps repeated student clicks from piling up duplicate columns.
            grdViewDiem.Columns.Clear()

            '====== Image Column ====================
            imgColumn = New DataGridViewImageColumn
            ' Unbound image column; KhoaDuLieu puts a lock, edit or add image into it for each
            ' row.
            With imgColumn
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(imgColumn)

            '===== Ma Mon ==========
            Dim colTenMon As New DataGridViewTextBoxColumn
            With colTenMon
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = My.Resources.Ky_hieu
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colTenMon)


            '===== Ten Mon ==========
            Dim Ten_mon As New DataGridViewTextBoxColumn
            With Ten_mon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = My.Resources.Ten_mon
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ten_mon)


            '====== So Hoc Trinh ================================
            Dim colSoTin As New DataGridViewTextBoxColumn
            With colSoTin
                .Name = "So_hoc_trinh"
                .DataPropertyName = "So_hoc_trinh"
                .HeaderText = My.Resources.So_hoc_trinh
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colSoTin)

            '------ Hoc_ky_thi --------------------
            Dim Hoc_ky_thi As New DataGridViewTextBoxColumn
            ' Hoc_ky_thi, Nam_hoc_thi and Lan_thi are left editable. For each modified row,
            ' cmdSave reads them back from the DataView into the DiemThi it pushes.
            With Hoc_ky_thi
                .Name = "Hoc_ky_thi"
                .DataPropertyName = "Hoc_ky_thi"
                .HeaderText = My.Resources.Hoc_ky
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Hoc_ky_thi)

            '------ Nam_hoc_thi --------------------
            Dim Nam_hoc_thi As New DataGridViewTextBoxColumn
            With Nam_hoc_thi
                .Name = "Nam_hoc_thi"
                .DataPropertyName = "Nam_hoc_thi"
                .HeaderText = My.Resources.Nam_hoc
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Nam_hoc_thi)

            '------ Lan_thi --------------------
            Dim colLan_thi As New DataGridViewTextBoxColumn
            With colLan_thi
                .Name = "Lan_thi"
                .DataPropertyName = "Lan_thi"
                .HeaderText = My.Resources.Lan_thi
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colLan_thi)

            Dim Nhom_truoc As Integer = 0, Nhom_sau As Integer = -1
            ' Adds one read-only column per component whose Checked is True, named "TP" plus its
            ' ID. For example, ID 3 gives "TP3", so the score table needs a TP3 field or those
            ' cells stay blank.
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked = True Then
                    '------ Grid TPn--------------------
                    Dim colTPn As New DataGridViewTextBoxColumn
                    Dim item As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                    With colTPn
                        .Name = "TP" & item.ID_thanh_phan.ToString
                        .DataPropertyName = "TP" & item.ID_thanh_phan.ToString
                        ' With Tinh_theo_ty_le_thanh_phan 0 the header shows the group weight
                        ' Ty_le_nhom; otherwise it shows the component's own Ty_le. In both cases
                        ' a non-empty custom formula reduces the header to Ky_hieu alone. For
                        ' example, Ky_hieu "KT" with weight 20 and no formula gives "KT (20)".
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then 'tu viet cong thuc tinh diem 
                                .HeaderText = item.Ky_hieu
                            Else
                                .HeaderText = item.Ky_hieu & " (" & item.Ty_le_nhom.ToString & ")"
                            End If
                            If Not item.Thuc_hanh Then
                                If Nhom_sau <> item.Nhom_thanh_phan Then
                                    Nhom_truoc = Nhom_truoc + item.Ty_le_nhom
                                End If
                                Nhom_sau = item.Nhom_thanh_phan
                                .ToolTipText = item.Ten_thanh_phan
                            Else
                                If item.Thuc_hanh And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                                    If Nhom_sau <> item.Nhom_thanh_phan Then
                                        Nhom_truoc = Nhom_truoc + item.Ty_le_nhom
                                    End If
                                    Nhom_sau = item.Nhom_thanh_phan
                                    .ToolTipText = item.Ten_thanh_phan
                                Else
                                    .ToolTipText = item.Ten_thanh_phan
                                End If

                            End If
                        Else 'tinh theo ty le tung thanh phan dau diem danh
                            If clsDiemCore.Cong_thuc_tinh_diem_TBCHP <> "" Then 'tu viet cong thuc tinh diem 
                                .HeaderText = item.Ky_hieu
                            Else
                                .HeaderText = item.Ky_hieu & " (" & item.Ty_le.ToString & ")"
                            End If

                            If Not item.Thuc_hanh Then

                                Nhom_truoc = Nhom_truoc + item.Ty_le
                            End If
                        End If
                        ' The tooltip always ends up as the component's full name, whichever
                        ' branch ran above.
                        .ToolTipText = item.Ten_thanh_phan
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 40
                        ' Display format only. With ThanhPhan_lam_tron 1 the format is "N1", so
                        ' 7.26 shows as 7.3 while the bound value keeps 7.26.
                        .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                    grdViewDiem.Columns.Add(colTPn)
                End If
            Next

            '======= Trung binh cac bo phan diem =================================
            Dim colTBCBP As New DataGridViewTextBoxColumn
            ' Visibility is set twice in this block, and the test at 213 runs last, so it decides.
            With colTBCBP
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
                'Neu la mon thuc hanh, hoac tinh trung binh ty le ban diem bang trung binh
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If

                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            ' Whatever the regulation, TBCBP stays hidden when Don_vi_su_dung is PELVILIO.
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                colTBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(colTBCBP)

            '----- Diem_thuc_hanh -----------------------------------
            Dim colDiemThucHanh As New DataGridViewTextBoxColumn
            With colDiemThucHanh
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = My.Resources.Diem_thuc_hanh
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                ' Shown and editable only for practice or theory-plus-practice subjects;
                ' KhoaDuLieu can still make single cells read only.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If

                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDiemThucHanh)

            '----- Diem_thi -----------------------------------
            Dim colGia_tri As New DataGridViewTextBoxColumn
            With colGia_tri
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' For theory-plus-practice the header reads Diem_thi; for a theory subject it
                ' reads Thi; a practice-only subject hides the column. ReadOnly is not set, so the
                ' column stays editable unless a row is locked.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh = True Then
                    .HeaderText = My.Resources.Diem_thi
                Else
                    If clsDiemCore.Mon_thuc_hanh = True Then
                        .Visible = False
                    Else
                        .HeaderText = My.Resources.Thi
                        .Visible = True
                    End If
                End If
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(colGia_tri)

            '======= Trung binh diem thi =================================
            Dim TB_diem_thi As New DataGridViewTextBoxColumn
            With TB_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = My.Resources.TB_diem_thi
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Shown only for a theory-plus-practice subject whose regulation has
                ' Tinh_TBC_diem_thi_LT_TH equal to 1.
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
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(TB_diem_thi)


            '======= Trung bình chung hoc phan=================================
            Dim TBCMH As New DataGridViewTextBoxColumn
            ' Course average. AddContextMenu hangs the formula menu on this column, and it must
            ' exist before that call looks it up by name.
            With TBCMH
                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = My.Resources.TBCMH
                .ToolTipText = "TBCMH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            grdViewDiem.Columns.Add(TBCMH)
            ' Letter and numeric grade columns exist only under these three regulations. Under any
            ' other, Columns("Diem_chu") and Columns("Diem_so") return Nothing.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                '----- Diem_chu -----------------------------------
                Dim colDiem_chu As New DataGridViewTextBoxColumn
                With colDiem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = My.Resources.Diem_chu
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiem_chu)

                '----- Diem_so -----------------------------------
                Dim colDiem_so As New DataGridViewTextBoxColumn
                With colDiem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = My.Resources.Diem_so
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiem_so)
            End If

            '------ Ghi chu -----------------------------------
            Dim colGhiChu As New DataGridViewComboBoxColumn
            With colGhiChu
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
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colGhiChu)

            '------ Ghi chu khac -----------------------------------
            Dim colGhiChuKhac As New DataGridViewTextBoxColumn
            ' Free text; cmdSave copies it into DiemThi.Ghi_chu_khac.
            With colGhiChuKhac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = "Đơn vị công nhận điểm"
                .Width = 250
                .DefaultCellStyle.NullValue = ""
            End With
            grdViewDiem.Columns.Add(colGhiChuKhac)


            '------ Locked -----------------------------------
            Dim colLocked As New DataGridViewTextBoxColumn
            ' Hidden columns keep per-row values that grid code reads through Cells. KhoaDuLieu
            ' reads Locked and status_edit, and the context menu reads Cong_thuc_tinh_diem and
            ' Du_lieu_tinh_diem.
            With colLocked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colLocked)


            '------ status_edit - Phuc vu cho them dong diem moi -----------------------------------
            Dim col_status_edit As New DataGridViewTextBoxColumn
            With col_status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(col_status_edit)

            '------ Cong_thuc_tinh_diem -----------------------------------
            Dim colCong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With colCong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colCong_thuc_tinh_diem)


            '------ Du_lieu_tinh_diem -----------------------------------
            Dim colDu_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With colDu_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDu_lieu_tinh_diem)

            ' Must come after TBCMH is added, since AddContextMenu finds the column by name.
            AddContextMenu()
        Catch ex As Exception
            ' The error is shown, not rethrown, so the caller still goes on to KhoaDuLieu.
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs grid row i with dv.Item(i), which holds because every column is NotSortable and the
    ''' grid shows the view's order. A row counts as locked when its Locked, Locked_diem_thi or
    ''' Locked_diem_thuc_hanh value is True. Every editable cell in that row is then made read only
    ''' and shows the lock image.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dv As DataView = grdViewDiem.DataSource
            Dim count As Integer = 0
            '====Truong hop du lieu duoc lock tren giao dien========
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Or dv.Item(i).Item("Locked_diem_thi") = True Or dv.Item(i).Item("Locked_diem_thuc_hanh") = True Then
                    count = count + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu_khac").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Hoc_ky_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Nam_hoc_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Lan_thi").ReadOnly = True
                    Dim cell As New DataGridViewImageCell
                    cell.Value = My.Resources.Locked
                    cell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                ElseIf Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dv.Item(i).Item("Locked_diem_thi") = True Then
                    ' ===== Truong hop diem thi khong phai mon ly thuyet thuc hanh==========
                    count = count + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu_khac").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Hoc_ky_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Nam_hoc_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Lan_thi").ReadOnly = True
                    Dim cell As New DataGridViewImageCell
                    cell.Value = My.Resources.Locked
                    cell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                    '------------------------------
                ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And (dv.Item(i).Item("Locked_diem_thi") = True Or dv.Item(i).Item("Locked_diem_thuc_hanh") = True) Then
                    ' ===== Truong hop mon ly thuyet thuc hanh thi lock diem thi ly thuyet hoac diem thi thuc hanh. Neu khoa cot diem thi ly thuyet thi cung khoa luon cot diem thuc hanh
                    count = count + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu_khac").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Hoc_ky_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Nam_hoc_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Lan_thi").ReadOnly = True
                    Dim cell As New DataGridViewImageCell
                    cell.Value = My.Resources.Locked
                    cell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                Else
                    If dv.Item(i).Item("Locked_diem_thi") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    End If
                    If dv.Item(i).Item("Locked_diem_thuc_hanh") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If

                    ' An unlocked row shows the Edit image when status_edit is True and the Add
                    ' image otherwise.
                    If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                        Dim cell As New DataGridViewImageCell
                        cell.Value = My.Resources.Edit
                        cell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                    Else
                        Dim cell As New DataGridViewImageCell
                        cell.Value = My.Resources.Add
                        cell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cell.Value
                    End If

                End If
            Next

            ' Save is disabled only when every row is locked. For example, 4 rows with 4 locked
            ' gives count 4 and disables it; 4 rows with 3 locked, or an empty view, leaves it
            ' enabled.
            If dv IsNot Nothing AndAlso dv.Count = count And dv.Count > 0 Then
                cmdSave.Enabled = False
            Else
                cmdSave.Enabled = True
            End If
            'Phan quyen truy cap chức năng
            SetQuyenTruyCap(Nothing, cmdSave, Nothing, Nothing)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    Private Sub AddContextMenu()
        ' Only the TBCMH column gets the strip, so the formula item appears only when
        ' right-clicking that column.
        toolStripItem1.Text = "Công thức tính TBCHP"

        ' The strip the single toolStripItem1 field sits on (a new one the first time) is attached
        ' on each rebuild. That way the Handles clause on toolStripItem1_Click keeps working.
        Dim contextMenuStrip As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip())
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = contextMenuStrip
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub

    ''' <summary>
    ''' Works on the cell under the pointer when the menu opened and returns early for none or a
    ''' header cell, where an index is -1. It colours that cell red, reads the row's hidden formula
    ''' and data strings, and passes both to frmCongThucTinhDiemTBCHP in a modal dialog.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As Object, ByVal args As EventArgs) Handles toolStripItem1.Click
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.ColumnIndex < 0 Then Exit Sub
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        Dim CongThucTinhDiem As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim Du_lieu_tinh_diem As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Dim frm As New frmCongThucTinhDiemTBCHP
        frm.ShowDialog(CongThucTinhDiem, Du_lieu_tinh_diem)
    End Sub

    ''' <summary>
    ''' Records every cell entered, headers included; header cells carry index -1, which the menu
    ''' handler rejects.
    ''' </summary>
    Private Sub dataGridView_CellMouseEnter(ByVal sender As Object, ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        mouseLocation = location
    End Sub
    Private Sub grdViewDiem_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        DataChange = True
    End Sub

#End Region


    ''' <summary>
    ''' The selectors are filled, both grids set up, Delete-key handling attached and parameters
    ''' read before Loader turns True. This way, selection events raised during loading are ignored.
    ''' </summary>
    Private Sub frmBangDiemChiTietSinhVien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        HeKhoaKhoaNganh21.Load_HeKhoaKhoa()
        SetUpDataGridView(grdViewDanhSachSinhVien)
        SetUpDataGridView(grdViewDiem)
        HandleCombo_Delkey(HeKhoaKhoaLop1)
        Doc_tham_so_he_thong()
        Loader = True
    End Sub
    ''' <summary>
    ''' Fills the whole form with a vertical gradient from gBgColor1 at the top to gBgColor2 at the
    ''' bottom.
    ''' </summary>
    Private Sub frmBangDiemChiTietSinhVien_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Using linearBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90)
            e.Graphics.FillRectangle(linearBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Delete runs HandleCombo_Delkey on the whole form, and every key, Delete included, is also
    ''' forwarded to HeKhoaKhoaLop1.
    ''' </summary>
    Private Sub frmToChucThiAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)

    End Sub


#Region "Khoa"

    ''' <summary>
    ''' Acts only when loading is done and ID_he, ID_khoa and Khoa_hoc are all positive. chkThoiHoc
    ''' switches between the list of students who left and the normal class list for the same
    ''' dsID_lop. chkThoiHoc_CheckedChanged also calls it.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If Loader = True And HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                'Cap nhat cac module sử dụng.
                mID_he = HeKhoaKhoaLop1.ID_he
                mID_khoa = HeKhoaKhoaLop1.ID_khoa
                mKHoa_hoc = HeKhoaKhoaLop1.Khoa_hoc
                mID_chuyen_nganh = HeKhoaKhoaLop1.ID_chuyen_nganh

                dsID_dt = HeKhoaKhoaLop1.ID_dt_list
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                If chkThoiHoc.Checked Then
                    cls = New DanhSachSinhVien_BLL
                    mdtSv = cls.Danh_sach_sinh_vien_ThoiHoc_bang_diem(dsID_lop)
                Else
                    cls = New DanhSachSinhVien_BLL(dsID_lop, False)
                    mdtSv = cls.Danh_sach_sinh_vien
                End If

                ' Sorting by class and then student code keeps each class's students together in
                ' the list.
                mdtSv.DefaultView.Sort = "Ten_lop,Ma_sv"
                grdViewDanhSachSinhVien.DataSource = mdtSv.DefaultView

            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the whole second-major list, then narrows it with RowFilter. For example, IDs 1, 4, 15
    ''' and 7 give "ID_he=1 And ID_khoa=4 And Khoa_hoc=15 And ID_chuyen_nganh=7". An empty table
    ''' exits before touching the list, which then keeps its previous contents.
    ''' </summary>
    Private Sub HeKhoaKhoaLop21_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaNganh21.HeKhoaKhoaNganh2_Selected_
        Try
            If Loader = True And HeKhoaKhoaNganh21.ID_chuyen_nganh > 0 Then
                'Cap nhat cac module sử dụng.        
                mID_he = HeKhoaKhoaNganh21.ID_he
                mID_khoa = HeKhoaKhoaNganh21.ID_khoa
                mKHoa_hoc = HeKhoaKhoaNganh21.Khoa_hoc
                mID_chuyen_nganh = HeKhoaKhoaNganh21.ID_chuyen_nganh
                dsID_dt = HeKhoaKhoaNganh21.ID_dt_list
                ' This local cls hides the form-level field for the rest of the method.
                Dim cls As New DanhSachNganh2_BLL
                mdtSv = cls.Load_DanhSachSinhVienNganh2_List_All

                If mdtSv.Rows.Count <= 0 Then Exit Sub
                mdtSv.DefaultView.RowFilter = "ID_he=" & mID_he & " And ID_khoa=" & mID_khoa & " And Khoa_hoc=" & mKHoa_hoc & " And ID_chuyen_nganh=" & mID_chuyen_nganh
                mdtSv.DefaultView.Sort = "Ten_lop,Ma_sv"
                grdViewDanhSachSinhVien.DataSource = mdtSv.DefaultView
            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Bound to the grid's Click, not CellClick, so any click reloads the student in CurrentRow.
    ''' cmdSave and cmdChuyenNganh_SelectedIndexChanged also call it with Nothing arguments to
    ''' reload that student.
    ''' </summary>
    Private Sub grdViewSinhVien_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDanhSachSinhVien.Click
        'Kiem tra neu khong co sinh vien nao ma load diem len thi se bao loi, nen phai kiem tra ThoiHoc
        Dim dtKyHieuDiem As DataTable
        Try

            If Not Loader Then Exit Sub
            If grdViewDanhSachSinhVien.CurrentRow Is Nothing Then Exit Sub
            Dim dong As Integer = grdViewDanhSachSinhVien.CurrentRow.Index
            Dim dt As DataView = grdViewDanhSachSinhVien.DataSource
            Dim dtMonHoc As New DataTable
            Dim ID_dt As Integer = 0
            ' The program ID comes from ID_dt for the main major and from ID_dt2 for the second
            ' major; if neither radio is checked it stays 0.
            If radNganhChinh.Checked Then
                ID_dt = dt.Item(dong).Item("ID_dt")
            End If
            If radNganh2.Checked Then
                ID_dt = dt.Item(dong).Item("ID_dt2")
            End If
            ID_sv = dt.Item(dong).Item("ID_sv")
            Ma_sv = dt.Item(dong).Item("Ma_sv")
            ' Order matters. The new DiemMonHoc loads the scores, FormatDataView reads its
            ' settings to build columns, and KhoaDuLieu then needs the Locked, status_edit and
            ' imgLock columns that FormatDataView added.
            clsDiemCore = New DiemMonHoc(mID_he, ID_sv, ID_dt, 0)
            grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThiSinhVien
            dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List()

            FormatDataView(dtKyHieuDiem)
            KhoaDuLieu()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reruns the current-student load once the form has loaded.
    ''' </summary>
    Private Sub cmdChuyenNganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Loader Then grdViewSinhVien_CellClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Adds Hoc_ky_ct_dt and Nam_hoc_ct_dt when missing and fills them from the curriculum of
    ''' ID_dt. For each row it filters the curriculum by the row's ID_mon, for example "ID_mon=12",
    ''' and copies the first match; rows with no match keep DBNull. AcceptChanges then marks all
    ''' rows Unchanged, so these filled values never make a row count as Modified for cmdSave.
    ''' </summary>
    Private Function Add_Hocky_Namhoc_TheoChuongTrinh(ByVal dt As DataTable, ByVal ID_dt As Integer) As DataTable
        Try
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                If Not dt.Columns.Contains("Hoc_ky_ct_dt") Then
                    dt.Columns.Add("Hoc_ky_ct_dt")
                End If
                If Not dt.Columns.Contains("Nam_hoc_ct_dt") Then
                    dt.Columns.Add("Nam_hoc_ct_dt")
                End If
                Dim clsMonHoc As New DanhMuc_BLL
                Dim dtMonHoc As DataTable = clsMonHoc.DanhMuc_Load_SP("sp_svChuongTrinhDaoTao_HocKy_NamHoc", "ID_dt", ID_dt)
                If dtMonHoc.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        dtMonHoc.DefaultView.RowFilter = "ID_mon=" & dt.Rows(i).Item("ID_mon")
                        If dtMonHoc.DefaultView.Count > 0 Then
                            dt.Rows(i).Item("Hoc_ky_ct_dt") = dtMonHoc.DefaultView(0).Item("Hoc_ky_ct_dt")
                            dt.Rows(i).Item("Nam_hoc_ct_dt") = dtMonHoc.DefaultView(0).Item("Nam_hoc_ct_dt")
                        End If
                    Next
                End If
            End If
            dt.AcceptChanges()
            Return dt

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Function
#Region "Nhom buttom"

    ''' <summary>
    ''' Moving focus off the grid and calling EndEdit commits a cell still being edited, so its row
    ''' is already Modified when the loop checks RowState.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            txtMa_sv.Focus()
            Dim ID_media As Integer, idx_diem As Integer, idx_diem_thi As Integer
            Try
                If grdViewDiem.DataSource IsNot Nothing Then
                    grdViewDiem.EndEdit()
                    Dim dv As DataView = grdViewDiem.DataSource
                    Dim diem As New Diem 'Mot dong la mot bang diem cua 1 mon, 1 sinh vien
                    Dim tp As New DiemThanhPhan 'Tat ca cac dong, danh sach cac bang diem cua mot sinh vien
                    Dim diem_danh As New DiemDanh
                    Dim msg_ghi_lich_su As String = "Nhập điểm sinh viên " & Ma_sv & "; bao gồm các học phần: "
                    For i As Integer = 0 To dv.Count - 1
                        ' Only unlocked rows whose DataRow is Modified are pushed, so rows the
                        ' user did not touch are not resent.
                        If Not CBool(dv.Item(i).Item("Locked")) And dv.Item(i).Row.RowState = DataRowState.Modified Then
                            diem = New Diem
                            Dim diem_thi As New DiemThi
                            Dim diem_thuc_hanh As New DiemThucHanh

                            ' A row with an existing non-negative idx_diem is pushed with that
                            ' index and its ID_diem. An empty or negative one is pushed as
                            ' idx_diem -1 with ID_diem 0.
                            If dv.Item(i).Item("idx_diem").ToString <> "" AndAlso dv.Item(i).Item("idx_diem") >= 0 Then
                                idx_diem = dv.Item(i).Item("idx_diem").ToString
                                ID_media = dv.Item(i).Item("ID_diem").ToString
                            Else
                                idx_diem = -1
                                ID_media = 0
                            End If

                            idx_diem_thi = dv.Item(i).Item("idx_diem_thi")
                            ' Every pushed row uses study attempt 1.
                            mLan_hoc = 1
                            mLan_thi = dv.Item(i).Item("Lan_thi")
                            mHoc_ky_thi = dv.Item(i).Item("Hoc_ky_thi")
                            mNam_hoc_thi = dv.Item(i).Item("Nam_hoc_thi")
                            ' Semester and school year fall back to the exam values when empty.
                            ' For example, a blank Hoc_ky with Hoc_ky_thi 2 gives mHoc_ky 2.
                            If dv.Item(i).Item("Hoc_ky").ToString <> "" Then
                                mHoc_ky = dv.Item(i).Item("Hoc_ky")
                            Else
                                mHoc_ky = dv.Item(i).Item("Hoc_ky_thi")
                            End If
                            If dv.Item(i).Item("Nam_hoc").ToString <> "" Then
                                mNam_hoc = dv.Item(i).Item("Nam_hoc")
                            Else
                                mNam_hoc = dv.Item(i).Item("Nam_hoc_thi")
                            End If
                            diem.ID_diem = ID_media
                            diem.Hoc_ky = mHoc_ky
                            diem.Nam_hoc = mNam_hoc
                            diem.ID_mon = dv.Item(i).Item("ID_mon")
                            diem.ID_dt = dv.Item(i).Item("ID_dt")
                            diem.ID_sv = dv.Item(i).Item("ID_sv")
                            diem.ID_dv = gobjUser.ID_dv
                            diem.UserName = gobjUser.UserName

                            diem_thi.Edited = True
                            diem_thi.Lan_hoc_thi = mLan_hoc
                            diem_thi.Hoc_ky_thi = mHoc_ky_thi
                            diem_thi.Nam_hoc_thi = mNam_hoc_thi
                            diem_thi.Lan_thi = mLan_thi
                            If dv.Item(i).Item("Diem_thi").ToString = "" Then
                                'if Truong hop sua diem tren luoi, lam diem thi bi mat di, thi con gia tri = -1 -> Ky tra, neu so sanh voi gia tri ok thi co the mat diem, khi luu lai la bang 0
                                diem_thi.Diem_thi = -1
                            Else
                                diem_thi.Diem_thi = dv.Item(i).Item("Diem_thi")
                            End If
                            ' A chosen note overrides the -1 above. A blank score with a note
                            ' saves 0, while a blank score with no note stays -1.
                            If dv.Item(i).Item("Ghi_chu").ToString <> "" And dv.Item(i).Item("Diem_thi").ToString = "" Then
                                diem_thi.Diem_thi = 0
                            End If

                            diem_thi.Ghi_chu = dv.Item(i).Item("Ghi_chu").ToString
                            diem_thi.Ghi_chu_khac = dv.Item(i).Item("Ghi_chu_khac").ToString

                            ' Hash of the concatenated text of Lan_thi, Lan_hoc, Hoc_ky, Nam_hoc
                            ' and the score. It uses mHoc_ky and mNam_hoc, not the exam semester
                            ' and year.
                            diem_thi.Hash_code = (mLan_thi.ToString() & mLan_hoc.ToString() & mHoc_ky.ToString() & mNam_hoc.ToString() & diem_thi.Diem_thi.ToString()).GetHashCode()

                            diem_thi.UserName = gobjUser.UserName
                            ' Only queues the row in clsDiemCore; nothing is written until
                            ' Save_DiemThiLyThuyetVaThucHanh runs after the loop.
                            clsDiemCore.Push_DiemThiLyThuyet(idx_diem, diem, idx_diem_thi, diem_thi)
                            msg_ghi_lich_su = msg_ghi_lich_su & dv.Item(i).Item("Ky_hieu").ToString() & "; "
                        End If
                    Next
                    ' Save runs even when no row was pushed. The reload that follows rebinds a
                    ' fresh DiemMonHoc, so every row is unmodified again before the log entry and
                    ' the message.
                    clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                    grdViewSinhVien_CellClick(Nothing, Nothing)
                    SaveLog(LoaiSuKien.Them, msg_ghi_lich_su)
                    ThongBao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    ' Reached only when grdViewDiem has no DataSource, meaning no student has been
                    ' loaded.
                    ThongBao("Không có dữ liệu điểm thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            Catch ex As Exception
                ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End Try
        Catch ex As Exception
            ThongBao("Lỗi khi in bảng điểm sinh viên, thông tin lỗi: " & ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The cursor is reset after the Try block, and the Catch shows errors without rethrowing, so
    ''' the default cursor comes back whether or not the export fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim cls As New ExportToExcel
                Dim strHeader As String = ""
                cls.ExportFromDataGridViewToExcel(grdViewDiem, Nothing, 1, 1, "Times New Roman", 12)
            Else
                ThongBao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Escapes the typed text for a DataView LIKE expression. [, ], * and % are wrapped in brackets
    ''' and ' is doubled, so "ab%'" becomes "ab[%]''". The "1=1" base means empty text leaves no
    ''' condition. The new RowFilter replaces whatever filter the view had.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged
        Try
            Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
            If dv Is Nothing Then Exit Sub
            Dim filter As String = "1=1"
            If txtMa_sv.Text <> "" Then
                Dim tu_khoa As New System.Text.StringBuilder
                For Each ch As Char In txtMa_sv.Text
                    Select Case ch
                        Case "["c, "]"c, "*"c, "%"c
                            tu_khoa.Append("[").Append(ch).Append("]")
                        Case "'"c
                            tu_khoa.Append("''")
                        Case Else
                            tu_khoa.Append(ch)
                    End Select
                Next
                filter = filter & " And (Ma_sv like '%" & tu_khoa.ToString & "%' OR Ho_ten LIKE '%" & tu_khoa.ToString & "%')"
            End If
            dv.RowFilter = filter
            dv.Sort = "Ten_lop, Ma_sv"
            grdViewDanhSachSinhVien.DataSource = dv

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reruns the main-major selection so the list switches between students who left and the
    ''' normal class list; the handler's own Loader and ID checks still apply.
    ''' </summary>
    Private Sub chkThoiHoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkThoiHoc.CheckedChanged
        Try
            HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_()

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Bound to both radios, so it fires for each one that changes. Only the selector matching the
    ''' checked radio stays visible.
    ''' </summary>
    Private Sub radNganh2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radNganh2.CheckedChanged, radNganhChinh.CheckedChanged
        If radNganh2.Checked Then
            HeKhoaKhoaNganh21.Visible = True
            HeKhoaKhoaLop1.Visible = False
        ElseIf radNganhChinh.Checked Then
            HeKhoaKhoaNganh21.Visible = False
            HeKhoaKhoaLop1.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Handles cmdImport.Click and only moves focus to txtMa_sv.
    ''' </summary>
    Private Sub cmdPrintEn_Click(sender As System.Object, e As System.EventArgs) Handles cmdImport.Click
        Try
            txtMa_sv.Focus()
        Catch ex As Exception
            ThongBao("Lỗi khi in bảng điểm sinh viên, thông tin lỗi: " & ex.Message, MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
