' A Windows Forms screen lists exam scores for the exam session or exam room picked in a tree and
' lets the user lock or unlock the checked score records. Picking a node fetches the students
' through TochucThi_BLL and builds a DiemMonHoc from them. The DataView it returns is bound first,
' then FormatDataView rebuilds the columns from the grading rules, the display filter is applied,
' and KhoaDuLieu marks locked rows. The m-prefixed fields keep the last selection, so the
' study-attempt combo and the lock buttons can reuse it without reading the tree again. The Loader
' flag turns on only at the end of form load, and the handlers do nothing until it is set.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports C1.C1Report
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity
Public Class frmKhoaDulieuDiemThiTheoPhong
    Private So_diem_thi As Integer = 0
    Private Lam_tron_TBCMH As Integer = 0
    Private Lam_tron_diem_thi As Integer = 0

    ''' <summary>
    ''' Selection state copied from the tree node in trvPhongThi_Select;
    ''' cmbLan_hoc_SelectedIndexChanged and the lock buttons read it back later, so it only means
    ''' something after a node has been picked.
    ''' </summary>
    Dim mHoc_ky, mLan_hoc, mLan_kiem_tra, mID_mon As Integer
    ''' <summary>
    ''' Stays False while LoadComboBox sets the combo indexes during load, so the
    ''' SelectedIndexChanged handlers fired then return without touching the grid.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim mNam_hoc As String = ""
    Dim mID_thi As Integer = 0
    Dim mLan_thi As Integer = 0
    Dim mID_phong_thi As Integer = 0
    Dim mID_he As Integer = 0
    Dim mTen_mon As String = ""
    Dim mID_khoa As Integer = 0
    Dim mTen_khoa As String = ""
    Dim mNgay_thi As String = ""
    Dim mTen_phong As String = ""
    Dim clsTCThi As TochucThi_BLL
    ''' <summary>
    ''' Student list of the last selected session or room; cmbLan_hoc_SelectedIndexChanged builds a
    ''' new DiemMonHoc from this cached table instead of querying again.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable

    Dim mouseLocation As DataGridViewCellEventArgs

    ''' <summary>
    ''' A single menu item shared by every rebuilt TBCMH column; WithEvents lets its click be
    ''' handled at form level.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem
    ''' <summary>
    ''' Starts as an empty DiemMonHoc and is replaced on each load; FormatDataView and KhoaDuLieu
    ''' read its rules and course flags, so it must be replaced before they run.
    ''' </summary>
    Dim clsDiemCore As New DiemMonHoc
    Private DataChange As Boolean = False
    ''' <summary>
    ''' Called after the DataView is bound; each column's DataPropertyName picks up the matching
    ''' field. The Name values are what KhoaDuLieu and AddContextMenu look up, so renaming a column
    ''' breaks them. dtKyHieuDiem supplies the choices for the Ghi_chu drop-down.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            Me.grdViewDiem.AllowUserToOrderColumns = False
            ' Clearing first lets the method run on every reload without duplicating columns, and
            ' it also removes any columns the grid generated on its own when DataSource was set.
            Me.grdViewDiem.Columns.Clear()


            ' Unbound column; KhoaDuLieu fills each row's cell with a lock, edit or add image.
            Dim imgLock As New DataGridViewImageColumn
            With imgLock
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(imgLock)

            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Ma_sv)

            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Ho_ten)

            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Ngay_sinh)

            Dim KhongDuDKThi As New DataGridViewTextBoxColumn
            With KhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(KhongDuDKThi)

            ' Them cac thanh phan vao luoi
            Dim ty_le_tinh_diem As Integer = 0
            ' Holds the group of the previous component, so a group's weight is added only once
            ' for each run of consecutive components in the same group.
            Dim Nhom_thanh_phan_cu As Integer = -1
            ' Only checked components get a column, named "TP" plus the component ID to match the
            ' data field. In group mode (Tinh_theo_ty_le_thanh_phan = 0), suppose two theory
            ' components in group 1 have Ty_le_nhom 30 and are followed by a group 2 component
            ' with 20. The sum is 30 + 20 = 50, and the exam header becomes "Thi (50)".
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                If clsDiemCore.ThanhPhanDiem(i).Checked Then
                    Dim TP As New DataGridViewTextBoxColumn
                    Dim dtTP As ThanhPhanDiem = clsDiemCore.ThanhPhanDiem(i)
                    With TP
                        .Name = "TP" & dtTP.ID_thanh_phan.ToString
                        .DataPropertyName = "TP" & dtTP.ID_thanh_phan.ToString
                        ' Group mode shows the group weight in the header. Otherwise each
                        ' component shows its own Ty_le, and all non-practical Ty_le values are
                        ' summed.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            .HeaderText = dtTP.Ky_hieu & " (" & dtTP.Ty_le_nhom.ToString & ")"
                            If dtTP.Thuc_hanh = False Then
                                If Nhom_thanh_phan_cu <> dtTP.Nhom_thanh_phan Then
                                    ty_le_tinh_diem += dtTP.Ty_le_nhom
                                End If
                                Nhom_thanh_phan_cu = dtTP.Nhom_thanh_phan
                                .ToolTipText = dtTP.Ten_thanh_phan
                            ElseIf dtTP.Thuc_hanh = True And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                                If Nhom_thanh_phan_cu <> dtTP.Nhom_thanh_phan Then
                                    ty_le_tinh_diem += dtTP.Ty_le_nhom
                                End If
                                Nhom_thanh_phan_cu = dtTP.Nhom_thanh_phan
                                .ToolTipText = dtTP.Ten_thanh_phan
                            Else
                                .ToolTipText = dtTP.Ten_thanh_phan
                            End If
                        Else
                            .HeaderText = dtTP.Ky_hieu & " (" & dtTP.Ty_le.ToString & ")"
                            If dtTP.Thuc_hanh = False Then
                                ty_le_tinh_diem += dtTP.Ty_le
                            End If
                        End If

                        .ToolTipText = dtTP.Ten_thanh_phan

                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        .Width = 40
                        ' The decimals come from the regulation, so ThanhPhan_lam_tron = 2 gives
                        ' format "N2" and 8.456 displays as 8.46 with the culture's separators.
                        .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.NullValue = ""
                        .ReadOnly = True
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                    Me.grdViewDiem.Columns.Add(TP)
                End If
            Next
            Dim DiemTBCBP As New DataGridViewTextBoxColumn
            With DiemTBCBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""

                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If

                ' Only this second test decides the final visibility. VB gives And precedence over
                ' Or, so the column hides for a practical-only course, in group mode, or for a
                ' combined course whose Tinh_TBC_diem_thi_LT_TH is 0.
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or _
                    clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If

                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(DiemTBCBP)

            Dim Thi_TH As New DataGridViewTextBoxColumn
            With Thi_TH
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = "Thi TH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' ReadOnly is set to True again further down, so the practical exam column ends
                ' read-only.
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Thi_TH)

            ' This column never sets ReadOnly, so whether it can be edited depends on the grid
            ' defaults and on the per-cell locks KhoaDuLieu applies.
            Dim Thi As New DataGridViewTextBoxColumn
            With Thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"

                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = "Thi LT"
                Else
                    If clsDiemCore.Mon_thuc_hanh Then
                        .Visible = False
                    Else
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            ' In group mode the exam weight is what the components leave over;
                            ' with ty_le_tinh_diem = 50 the header reads "Thi (50)".
                            .HeaderText = "Thi (" & (100 - ty_le_tinh_diem).ToString & ")"
                        Else
                            .HeaderText = "Thi (" & clsDiemCore.QuyChe.Thi_he_so.ToString & ")"
                        End If
                        .Visible = True
                    End If
                End If

                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Thi)


            ' Shown only for a combined course when Tinh_TBC_diem_thi_LT_TH = 1, and rounded with
            ' the TBCBP setting.
            Dim TBDiemThi As New DataGridViewTextBoxColumn
            With TBDiemThi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60

                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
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
            Me.grdViewDiem.Columns.Add(TBDiemThi)

            Dim TBCMH As New DataGridViewTextBoxColumn
            With TBCMH
                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = "TBC HP"
                .ToolTipText = "TBCMH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(TBCMH)

            ' The letter-grade and grade-point columns are added only when Quy_che equals one of
            ' these three values; otherwise the grid has no Diem_chu or Diem_so column.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 _
                Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81 Then
                Dim DiemChu As New DataGridViewTextBoxColumn
                With DiemChu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                Me.grdViewDiem.Columns.Add(DiemChu)
                Dim DiemSo As New DataGridViewTextBoxColumn
                With DiemSo
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                Me.grdViewDiem.Columns.Add(DiemSo)
            End If


            ' Drop-down bound to the Ky_hieu field of dtKyHieuDiem. A bound value missing from
            ' that list raises the grid's DataError, which grdViewDiem_DataError absorbs.
            Dim Ghi_chu As New DataGridViewComboBoxColumn
            With Ghi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ghi chú"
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
            Me.grdViewDiem.Columns.Add(Ghi_chu)

            ' Hidden flag column; KhoaDuLieu reads it to decide whether a row is fully locked.
            Dim Locked As New DataGridViewTextBoxColumn
            With Locked
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Locked)

            ' Hidden flag column; KhoaDuLieu reads it to choose the edit or add icon for unlocked
            ' rows.
            Dim Status_edit As New DataGridViewTextBoxColumn
            With Status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Status_edit)

            Dim Cong_thuc_tinh As New DataGridViewTextBoxColumn
            With Cong_thuc_tinh
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Cong_thuc_tinh)

            Dim Du_lieu_tinh As New DataGridViewTextBoxColumn
            With Du_lieu_tinh
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            Me.grdViewDiem.Columns.Add(Du_lieu_tinh)

            ' Must follow the creation of the TBCMH column, because AddContextMenu looks that
            ' column up by name.
            Call AddContextMenu()
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Goes through the grid rows and the bound DataView with the same index i, which relies on the
    ''' grid showing the view's rows in order. It is called again after each rebind, filter or sort,
    ''' because the per-cell ReadOnly flags and images are set on the current grid rows.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dtView As DataView = CType(grdViewDiem.DataSource, DataView)
            ' Change format grdView
            Dim intCount As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                ' A row is fully locked when any of three conditions holds: its Locked flag is
                ' set; or the course is not combined and its exam score is locked; or the course
                ' is combined and both its theory and practical scores are locked.
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    intCount = intCount + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim imgcell As New DataGridViewImageCell()
                    imgcell.Value = My.Resources.Locked
                    imgcell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = imgcell.Value
                ElseIf Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dtView(i)("Locked_diem_thi") = True Then
                    intCount = intCount + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim imgcell As New DataGridViewImageCell()
                    imgcell.Value = My.Resources.Locked
                    imgcell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = imgcell.Value
                ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And dtView(i)("Locked_diem_thi") = True And dtView(i)("Locked_diem_thuc_hanh") = True Then
                    intCount = intCount + 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    Dim imgcell As New DataGridViewImageCell()
                    imgcell.Value = My.Resources.Locked
                    imgcell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = imgcell.Value
                Else
                    If dtView(i)("Locked_diem_thi") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    End If
                    If dtView(i)("Locked_diem_thuc_hanh") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If

                    ' The icon tells apart rows with status_edit set (edit image) from the rest
                    ' (add image).
                    If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                        Dim imgcell As New DataGridViewImageCell()
                        imgcell.Value = My.Resources.Edit
                        imgcell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = imgcell.Value
                    Else
                        Dim imgcell As New DataGridViewImageCell()
                        imgcell.Value = My.Resources.Add
                        imgcell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = imgcell.Value
                    End If
                End If

            Next
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces each digit with its Vietnamese word, turns the decimal point into ", " and
    ''' capitalises the first letter. Empty or Nothing input is returned unchanged.
    ''' </summary>
    Public Function Diem_chu(ByVal str As String) As String
        Dim Number(11) As String
        Number(0) = "không"
        Number(1) = "một"
        Number(2) = "hai"
        Number(3) = "ba"
        Number(4) = "bốn"
        Number(5) = "năm"
        Number(6) = "sáu"
        Number(7) = "bảy"
        Number(8) = "tám"
        Number(9) = "chín"
        Number(10) = "mười"
        If str <> "" Then
            ' Digits are replaced one at a time, starting from 0. So "8.25" becomes "8.hai5", then
            ' "8.hainăm", then "tám.hainăm", and finally "Tám, hainăm". Because "0" and "1" are
            ' replaced before i reaches 10, the text "10" comes out as "mộtkhông".
            For i As Integer = 0 To 10
                str = Replace(str, i.ToString, Number(i))
            Next
            str = Replace(str, ".", ", ")
            If str.Length >= 2 Then
                str = Mid(str, 1, 1).ToUpper + Mid(str, 2)
            End If
        End If

        Return str
    End Function

    ''' <summary>
    ''' Runs during load, before Loader is set, so the index changes made here do not trigger data
    ''' loading. If a combo is empty, setting SelectedIndex = 0 throws and the message is shown.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Call Add_Lanhoc(cmbLan_hoc)
            cmbLan_hoc.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' The one shared menu item sits in one ContextMenuStrip, made the first time and given to
    ''' each rebuilt TBCMH column.
    ''' </summary>
    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"

        ' On the first call the item has no ContextMenuStrip owner, so TryCast returns Nothing and
        ' a new strip is created. Later calls get back the strip the item is already in.
        Dim cmnu As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)
        Me.grdViewDiem.Columns.Item("TBCMH").ContextMenuStrip = cmnu
        Me.grdViewDiem.Columns.Item("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub



    ''' <summary>
    ''' The order matters: the combos are filled before Loader becomes True, so their change
    ''' handlers stay inert until the form is ready.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThiTheoPhong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call LoadComboBox()
            Call SetUpDataGridView(grdViewDiem)
            Loader = True

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints the whole client area with a top-to-bottom gradient between the two global colours,
    ''' and disposes the brush on every paint.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThiTheoPhong_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brush As Brush

        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
    ''' <summary>
    ''' Acts only after load and only when the node carries an exam session or room ID. The order
    ''' is: bind the data, build the columns, apply the display filter (which also runs KhoaDuLieu),
    ''' then lock again and show the count. Only the filter is reapplied here; the sort combo is
    ''' reapplied only by cmbLan_hoc_SelectedIndexChanged.
    ''' </summary>
    Private Sub trvPhongThi_Select() Handles trvPhongThi.TreeNodeSelected_
        Try

            If Loader Then
                If trvPhongThi.ID_thi > 0 Or trvPhongThi.ID_phong_thi > 0 Then
                    DataChange = False

                    mID_he = trvPhongThi.ID_he
                    mID_mon = trvPhongThi.ID_mon
                    mHoc_ky = trvPhongThi.Hoc_ky
                    mNam_hoc = trvPhongThi.Nam_hoc
                    ' Here the study attempt comes from SelectedValue, while
                    ' cmbLan_hoc_SelectedIndexChanged computes it as SelectedIndex + 1.
                    mLan_hoc = cmbLan_hoc.SelectedValue
                    mLan_thi = trvPhongThi.Lan_thi
                    mID_thi = trvPhongThi.ID_thi
                    mID_phong_thi = trvPhongThi.ID_phong_thi


                    Dim dtKyhieuDiem As New DataTable

                    clsTCThi = New TochucThi_BLL(mID_thi, False, 0)
                    ' With a room selected only that room's students are loaded; with only a
                    ' session selected, every student of the session is loaded.
                    If mID_phong_thi > 0 Then
                        mdtDanhSachSinhVien = clsTCThi.DanhSachSinhVienTheoPhongThi(mID_thi, mID_phong_thi)
                    Else
                        mdtDanhSachSinhVien = clsTCThi.DanhSachSinhVienTheoDotThi(mID_thi)
                    End If

                    ' Scores are loaded only when there are students and a subject ID; otherwise
                    ' the grid is unbound.
                    If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                        clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)
                        ' Load du lieu
                        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)


                        dtKyhieuDiem = clsDiemCore.Load_DiemKyHieu_List()

                        ' Format grdView
                        Call FormatDataView(dtKyhieuDiem)
                        Call cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)

                        ' Khoa du lieu
                        Call KhoaDuLieu()

                        If Not grdViewDiem.DataSource Is Nothing Then
                            ' Count is taken from the DataView, so it counts only the rows that
                            ' pass the current filter.
                            txtSo_sv.Text = grdViewDiem.DataSource.Count
                        End If


                    Else
                        grdViewDiem.DataSource = Nothing

                    End If
                    Me.Cursor = Cursors.Default
                Else
                    ' A node without session or room IDs clears the grid.
                    grdViewDiem.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the view's underlying table, so checked rows hidden by the current filter are locked
    ''' too. Rows with an empty ID_diem have no stored score and are skipped. The whole selection is
    ''' then reloaded from the tree, and the success message appears even when nothing was checked.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try


            Dim Datasoure As DataTable = CType(grdViewDiem.DataSource.Table, DataTable)
            Dim i As Integer
            For i = 0 To Datasoure.Rows.Count - 1
                If CBool(Datasoure.Rows(i)("Chon")) AndAlso Datasoure.Rows(i)("ID_diem").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(Datasoure.Rows(i)("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, True)
                End If
            Next
            Call trvPhongThi_Select()
            Call Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdLock_Click with the lock flag set to False; it also goes over every row of the
    ''' underlying table, filtered or not.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try


            Dim Datasoure As DataTable = CType(grdViewDiem.DataSource.Table, DataTable)
            Dim i As Integer
            For i = 0 To Datasoure.Rows.Count - 1
                If CBool(Datasoure.Rows(i)("Chon")) AndAlso Datasoure.Rows(i)("ID_diem").ToString <> "" Then
                    clsDiemCore.Locked_DiemThi(Datasoure.Rows(i)("ID_diem"), mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, False)
                End If
            Next
            Call trvPhongThi_Select()
            Call Thongbao("Mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Because this event is handled, the grid does not show its own error dialog, and bad cell
    ''' values such as an unlisted Ghi_chu are passed over silently.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Indexing the DataView reaches only the rows that pass the filter. Rows checked earlier but
    ''' now filtered out stay checked, and the lock buttons will still act on them. Errors are
    ''' rethrown here rather than shown.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dtView As DataView = CType(grdViewDiem.DataSource, DataView)
            If dtView Is Nothing Then Exit Sub
            For i As Integer = 0 To dtView.Count - 1
                dtView(i)("Chon") = chkAll.Checked
            Next
            grdViewDiem.DataSource = dtView
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim dtView As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim Filter As String = ""
                ' Index 1 shows only students repeating the course. For a retake exam (mLan_thi >=
                ' 2), index 2 replaces the filter with students not retaking. Any other index adds
                ' Thi_lai=1: for example, mLan_thi = 2 with index 1 gives "Hoc_lai=1 AND
                ' Thi_lai=1", and with index 0 gives "Thi_lai=1". With mLan_thi = 1 and index 0
                ' the filter is empty and every row shows.
                If cmbHien_thi.SelectedIndex = 1 Then
                    Filter = "Hoc_lai=1"
                End If
                If mLan_thi >= 2 Then
                    If cmbHien_thi.SelectedIndex = 2 Then
                        Filter = "Thi_lai=0"
                    Else
                        If Filter <> "" Then
                            Filter += " AND Thi_lai=1"
                        Else
                            Filter = "Thi_lai=1"
                        End If

                    End If
                End If
                dtView.RowFilter = Filter
                ' Changing the filter changes which grid rows exist, so the lock state and icons
                ' are applied again.
                Call KhoaDuLieu()
                If Not grdViewDiem.DataSource Is Nothing Then
                    txtSo_sv.Text = grdViewDiem.DataSource.Count
                End If
            End If

        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim dtView As DataView = CType(grdViewDiem.DataSource, DataView)
                If Not dtView Is Nothing Then
                    ' Index 0 sorts by student code and index 1 by Hoten_order; any other index
                    ' keeps the current sort.
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dtView.Sort = "Ma_sv"
                        Case 1
                            dtView.Sort = "Hoten_order"
                    End Select
                End If
                Call KhoaDuLieu()
                grdViewDiem.DataSource = dtView
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the scores for another study attempt (index 0 means attempt 1) using the cached
    ''' student list and the IDs from the last tree selection. Then it reapplies the sort and the
    ''' filter before locking. The cursor is also reset after the Try block, so it returns to normal
    ''' even when an exception is shown.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader Then

                mLan_hoc = cmbLan_hoc.SelectedIndex + 1
                Dim dtKyhieuDiem As New DataTable

                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then
                    clsDiemCore = New DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_thi, mID_phong_thi, 0, mdtDanhSachSinhVien)

                    ' Load du lieu
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)

                    dtKyhieuDiem = clsDiemCore.Load_DiemKyHieu_List()
                    ' Format grdView
                    Call FormatDataView(dtKyhieuDiem)
                    Call cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    Call cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)

                    ' Khoa du lieu
                    Call KhoaDuLieu()

                    If Not grdViewDiem.DataSource Is Nothing Then
                        txtSo_sv.Text = grdViewDiem.DataSource.Count
                    End If
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Call Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
