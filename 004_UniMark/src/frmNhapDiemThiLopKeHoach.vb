' Lets a user enter, save, delete, lock and print end-of-term exam and practical scores for the
' students of a course or class picked in the trvLopKeHoach tree. Selecting a node loads the
' student list, builds a DiemMonHoc business object in clsDiemCore, binds its score view to
' grdViewDiem and rebuilds the columns from that object's grading rules. It then reapplies filter,
' sort and per-row locks. The two attempt combos reload the same way, and
' cmbLan_hoc_SelectedIndexChanged is also the reload that save, delete, lock and unlock finish
' with. Edits set DataChange, so every reload first offers to save, and Loader keeps the handlers
' idle until Load has finished.
Imports Janus.Windows.GridEX
Imports GarviLin.MarkCore
Imports System.IO.File
Imports System.Threading

''' <summary>
''' One form instance holds a single selection at a time: the m-prefixed fields, mdtDanhSachSinhVien
''' and clsDiemCore all describe the node last chosen in the tree and are replaced together on each
''' selection.
''' </summary>
Public Class frmNhapDiemThiLopKeHoach
    ''' <summary>
    ''' Business object for the selected course and study attempt. It is rebuilt on tree selection,
    ''' on a study-attempt change and after delete, because attempt, term, course and class are
    ''' constructor arguments. FormatDataView, the lock routines and the reports all read its QuyChe
    ''' and course-type flags, so it must be rebuilt before the columns are.
    ''' </summary>
    Private clsDiemCore As New Business.DiemMonHoc
    ''' <summary>
    ''' False until the Load handler finishes. The combo, tree and save handlers test it, so
    ''' SelectedIndex assignments made while the form is setting up load nothing;
    ''' trvLopKeHoach_Select also clears it briefly while refilling cmbLan_thi.
    ''' </summary>
    Private Loader As Boolean = False

    ''' <summary>
    ''' Current selection, copied from the tree and combos. mLan_thi and mLan_hoc are 1-based
    ''' attempt numbers: combo index 0 gives attempt 1.
    ''' </summary>
    Private mID_he As Integer = 0
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mLan_thi As Integer = 1
    Private mLan_hoc As Integer = 1
    Private mID_mon As Integer = 0
    Private mID_lop As Integer = 0
    Private mTen_mon As String = ""
    Private mTen_lop As String = ""
    Private clsLopTC As GarviLin.BLL.Business.DanhSachLopTinChi_BLL
    ''' <summary>
    ''' Unsaved-edit flag: raised by grdViewDiem_CellValueChanged, cleared by saving and by
    ''' Check_DanhSachDiemThi_Thaydoi.
    ''' </summary>
    Private DataChange As Boolean = False
    Dim dtMon As DataTable
    ''' <summary>
    ''' Last cell the mouse entered, kept by grdViewDiem_CellMouseEnter so the TBCMH context menu
    ''' knows which row it was opened over.
    ''' </summary>
    Private mouseLocation As DataGridViewCellEventArgs
    ''' <summary>
    ''' Single menu item reused on every column rebuild; WithEvents keeps toolStripItem1_Click wired
    ''' to it.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem

    ''' <summary>
    ''' Students of the selected course and class, passed to each new DiemMonHoc; an empty table
    ''' stops the grid from being loaded.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable

    ''' <summary>
    ''' Upper bound for an exam score typed into the grid, checked in grdViewDiem_CellEndEdit. It
    ''' starts at 10, may be changed by TuyBienTheoDonViSuDung, and is replaced by
    ''' clsDiemCore.Thang_nhap_diem on every tree selection.
    ''' </summary>
    Dim Thang_nhap_diem As Integer = 10, Don_vi_su_dung As String = ""

#Region "Tuy bien theo don vi su dung"
    ''' <summary>
    ''' Applies per-deployment settings once, at the end of Load. The system parameter is accepted
    ''' only when it is numeric and above 10: "20" gives a limit of 20, while "8" or a non-number
    ''' keeps 10. Two deployment codes then force the limit to 1000 or 100 regardless of the
    ''' parameter, and one code shows the unlock button. Any limit set here lasts only until the
    ''' first tree selection, which reads the limit from clsDiemCore.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Dim clsThamSo_BLL As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        Dim str As String = clsThamSo_BLL.Doc_tham_so("Thang_nhap_diem")
        ' AndAlso keeps CInt from running on an empty or non-numeric string.
        If str <> "" AndAlso IsNumeric(str) AndAlso CInt(str) > 10 Then
            Thang_nhap_diem = CInt(str)
        End If
        Don_vi_su_dung = gDon_vi_su_dung
        If Don_vi_su_dung = "PELVILIO" Then
            cmdUnLock.Visible = True
        End If
        If Don_vi_su_dung = "LORRIRIX" Then
            Thang_nhap_diem = 1000
        End If
        If Don_vi_su_dung = "ZALRELIO" Then
            Thang_nhap_diem = 100
        End If
    End Sub
#End Region

#Region "Tu dong dien diem - chi de test he thong - an di truoc"
    ''' <summary>
    ''' Drives the form without user input. It seeds the tree with the given selection and runs the
    ''' Load and select handlers directly so the grid is loaded. It then writes a random exam score
    ''' into every row of the current view, marks the data changed and calls the save handler. Any
    ''' exception is swallowed and reported only as a False result.
    ''' </summary>
    Public Function AutoTest(ByVal ID_he As Integer, ByVal ID_lop As Integer, ByVal ID_mon As Integer, ByVal Hoc_ky As Integer, ByVal Nam_hoc As String) As Boolean
        Try
            trvLopKeHoach.KhoiTaoDuLieu(ID_he, ID_lop, ID_mon, Hoc_ky, Nam_hoc)
            Me.frmNhapDiemThiLopKeHoach_Load(Nothing, Nothing)
            Me.trvLopKeHoach_Select()
            ' The grid's data source is treated as a DataView throughout this form, so rows are
            ' addressed by view index.
            Dim DataView As DataView = grdViewDiem.DataSource
            Dim r As New Random
            Dim Diem As Integer = 0
            For i As Integer = 0 To DataView.Count - 1
                ' Random.Next excludes its upper bound, so scores run from 4 to 9; a draw of 5
                ' leaves the score empty instead.
                Diem = r.Next(4, 10)
                If Diem = 5 Then
                    DataView.Item(i).Item("Diem_thi") = DBNull.Value
                Else
                    DataView.Item(i).Item("Diem_thi") = Diem
                End If
            Next
            ' Set by hand because the values were written to the view, not typed into cells.
            DataChange = True
            Me.cmdSave_Click(Nothing, Nothing)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Load form"
    ''' <summary>
    ''' Fills the attempt combos only when they hold no selection. The exam-attempt list gets
    ''' So_lan_thi_lai + 1 entries, the first sitting plus each allowed retake: 2 retakes give 3
    ''' entries. The SelectedIndex assignments raise change events, which do nothing here because
    ''' Loader is still False. Any error is silently ignored.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            If cmbLan_thi.SelectedValue Is Nothing Then Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai + 1)
            If cmbLan_hoc.SelectedValue Is Nothing Then Add_Lanhoc(cmbLan_hoc)
            cmbLan_hoc.SelectedIndex = 0
            cmbHienThi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every grid column from clsDiemCore's rules, so it runs after each new DiemMonHoc
    ''' and each data-source reload. Column Names must match what KhoaDuLieu,
    ''' grdViewDiem_CellEndEdit and the context menu look up. Each DataPropertyName must match a
    ''' column of the loaded score table. Only Diem_thuc_hanh, Diem_thi, Ghi_chu and Ghi_chu_khac
    ''' stay editable. The hidden columns at the end carry lock, edit-state and formula values that
    ''' other methods read from cells.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = True
            ' Cleared first because this runs on every reload; otherwise each call would append a
            ' second copy of every column.
            grdViewDiem.Columns.Clear()

            ' Unbound image column with no DataPropertyName: its icon is written per row by
            ' KhoaDuLieu, so it is blank until that runs.
            Dim imgLock As New DataGridViewImageColumn
            With imgLock
                .Name = "imgLock"
                .HeaderText = My.Resources.imgLock
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(imgLock)


            '2.Ma_sv
            Dim Ma_sv As New DataGridViewTextBoxColumn
            With Ma_sv
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = My.Resources.Ma_sv
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ma_sv)

            '3.Ho_ten
            Dim Ho_ten As New DataGridViewTextBoxColumn
            With Ho_ten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = My.Resources.Ho_ten
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ho_ten)

            '4.Ngay_sinh
            Dim Ngay_sinh As New DataGridViewTextBoxColumn
            With Ngay_sinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = My.Resources.Ngay_sinh
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ngay_sinh)

            ' Class-name column appears only for one deployment code.
            If clsDiemCore.Don_vi_su_dung = "GARNENIA" Then

                'Ten_lop
                Dim Ten_lop As New DataGridViewTextBoxColumn
                With Ten_lop
                    .Name = "Ten_lop"
                    .DataPropertyName = "Ten_lop"
                    .HeaderText = My.Resources.Ten_lop
                    .Width = 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Ten_lop)
            End If

            '5.KhongDuDKThi
            Dim KhongDuDKThi As New DataGridViewTextBoxColumn
            With KhongDuDKThi
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = My.Resources.KhongDuDKThi
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(KhongDuDKThi)

            ' Smax adds up the weights of the counted components. newNhom_thanh_phan holds the
            ' group of the previous counted component, so a group weight is added once per run of
            ' components in the same group: groups 1, 1, 2 with group weights 30, 30, 70 give 30 +
            ' 70 = 100.
            Dim Smax As Integer = 0, newNhom_thanh_phan As Integer = -1

            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only components checked in clsDiemCore.ThanhPhanDiem get a column, named TP plus
                ' the component ID to match the score table's column.
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked Then
                    'thanh phan diem 
                    Dim ThanhPhanDiem As New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                        ThanhPhanDiem.Name = "TP" & .ID_thanh_phan.ToString
                        ThanhPhanDiem.DataPropertyName = "TP" & .ID_thanh_phan.ToString
                        ' When Tinh_theo_ty_le_thanh_phan is 0, headers and Smax use the group
                        ' weight Ty_le_nhom; otherwise they use the component's own Ty_le. A
                        ' non-empty TBCHP formula drops the weight from the header, so a component
                        ' with symbol X and weight 10 is headed "X (10)" only when no formula is
                        ' set.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            If Not clsDiemCore.Cong_thuc_tinh_diem_TBCHP = "" Then
                                ThanhPhanDiem.HeaderText = .Ky_hieu
                            Else
                                ThanhPhanDiem.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString & ")"
                            End If
                            ' Under group weights, theory components always count toward Smax.
                            If Not .Thuc_hanh Then
                                If newNhom_thanh_phan <> .Nhom_thanh_phan Then
                                    Smax += .Ty_le_nhom
                                End If
                                newNhom_thanh_phan = .Nhom_thanh_phan
                                ThanhPhanDiem.ToolTipText = .Ten_thanh_phan
                            Else
                                ' A practical component adds to Smax only when the course is not a
                                ' combined theory-and-practice course.
                                If .Thuc_hanh And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                                    If newNhom_thanh_phan <> .Nhom_thanh_phan Then
                                        Smax += .Ty_le_nhom
                                    End If
                                    newNhom_thanh_phan = .Nhom_thanh_phan
                                    ThanhPhanDiem.ToolTipText = .Ten_thanh_phan
                                Else
                                    ThanhPhanDiem.ToolTipText = .Ten_thanh_phan
                                End If
                            End If
                        Else
                            If Not clsDiemCore.Cong_thuc_tinh_diem_TBCHP = "" Then
                                ThanhPhanDiem.HeaderText = .Ky_hieu
                            Else
                                ThanhPhanDiem.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString & ")"
                            End If
                            ' Under per-component weights, practical components are left out of
                            ' Smax.
                            If Not .Thuc_hanh Then
                                Smax += .Ty_le
                            Else

                            End If
                        End If
                        ' Assigned again here so every branch ends with the component name as
                        ' tooltip.
                        ThanhPhanDiem.ToolTipText = .Ten_thanh_phan

                        ThanhPhanDiem.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        ThanhPhanDiem.Width = 40
                        ' Display format follows the rounding rule: a ThanhPhan_lam_tron of 1
                        ' gives "N1", showing 7.5.
                        ThanhPhanDiem.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString
                        ThanhPhanDiem.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ThanhPhanDiem.DefaultCellStyle.NullValue = ""
                        ThanhPhanDiem.ReadOnly = True
                        ThanhPhanDiem.SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                    grdViewDiem.Columns.Add(ThanhPhanDiem)
                End If
            Next


            '9. Trung binh ca bon phan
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
                ' This second test decides the final visibility: the column is hidden for
                ' practical courses, when Tinh_theo_ty_le_thanh_phan is 0, or for combined courses
                ' whose Tinh_TBC_diem_thi_LT_TH is 0, and one deployment code hides it in every
                ' case.
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or _
                    (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            If clsDiemCore.Don_vi_su_dung = "PELVILIO" Then
                TBCBP.Visible = False
            End If
            grdViewDiem.Columns.Add(TBCBP)

            '10.Diem_thuc_hanh
            Dim Diem_thuc_hanh As New DataGridViewTextBoxColumn
            With Diem_thuc_hanh
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = My.Resources.Diem_thuc_hanh
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Editable practical-score column, shown only for combined and practical courses;
                ' both score columns use the Thi_lam_tron rounding.
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Diem_thuc_hanh)

            '10.Diem_thi
            Dim Diem_thi As New DataGridViewTextBoxColumn
            With Diem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' Exam-score header and visibility depend on the course type. Combined courses get
                ' the Diem_thi header, practical-only courses hide the column, and all others get
                ' the Thi header. ReadOnly is left at its default, so this column stays editable.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .HeaderText = My.Resources.Diem_thi
                Else
                    If clsDiemCore.Mon_thuc_hanh Then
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
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Diem_thi)

            '10.TB_diem_thi
            Dim TB_diem_thi As New DataGridViewTextBoxColumn
            With TB_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = My.Resources.TB_diem_thi
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Average of exam and practical scores, shown only for combined courses whose
                ' Tinh_TBC_diem_thi_LT_TH is 1.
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


            'Trung binh chung mon hoc
            Dim TBCHP As New DataGridViewTextBoxColumn
            With TBCHP
                ' Named TBCMH because AddContextMenu looks the column up by that name.
                ' cmdLock_Click and cmdUnLock_Click test the TBCMH data value to decide which rows
                ' to change.
                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = My.Resources.TBCMH
                .ToolTipText = "TBCMH"
                .Width = 50
                ' Graduation courses use their own rounding for the course average.
                If clsDiemCore.Mon_tot_nghiep Then
                    .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_tot_nghiep_lam_tron.ToString
                Else
                    .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_lam_tron.ToString
                End If

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(TBCHP)

            ' Letter and converted-number grade columns are added only under the three
            ' credit-based regulations.
            If clsDiemCore.QuyChe.Quy_che = DiemQuyChe.QuyTheTinChi Or _
                clsDiemCore.QuyChe.Quy_che = DiemQuyChe.TinChiNgoaiSu Or _
                clsDiemCore.QuyChe.Quy_che = DiemQuyChe.TinhChi_ZENLEREL Then
                'Diem chu
                Dim Diem_chu As New DataGridViewTextBoxColumn
                With Diem_chu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = My.Resources.Diem_chu
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_chu)

                'Diem so
                Dim Diem_so As New DataGridViewTextBoxColumn
                With Diem_so
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = My.Resources.Diem_so
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(Diem_so)
            End If

            '15.Ghi_chu
            Dim Ghi_chu As New DataGridViewComboBoxColumn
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
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ghi_chu)

            Dim Ghi_chu_khac As New DataGridViewTextBoxColumn
            With Ghi_chu_khac
                .Name = "Ghi_chu_khac"
                .DataPropertyName = "Ghi_chu_khac"
                .HeaderText = My.Resources.Ghi_chu_khac
                .Width = 80
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Ghi_chu_khac)
            ' Hidden bound columns: KhoaDuLieu reads Locked and status_edit from cells, and the
            ' context-menu handler reads Cong_thuc_tinh_diem and Du_lieu_tinh_diem.
            Dim Lock As New DataGridViewTextBoxColumn
            With Lock
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Lock)

            Dim status_edit As New DataGridViewTextBoxColumn
            With status_edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(status_edit)

            '!5.Cong_thuc_tinh_diem
            Dim Cong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Cong_thuc_tinh_diem)

            '16.Du_lieu_tinh_diem
            Dim Du_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With Du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Du_lieu_tinh_diem)

            ' Runs last because it looks up the TBCMH column, which must already exist; the menu
            ' is attached again because the column is new.
            AddContextMenu()

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Khoa du lieu"
    ''' <summary>
    ''' Applies lock state cell by cell after every reload, filter or sort, since cell ReadOnly
    ''' flags and unbound icon values do not follow the rows when the view changes. Grid row i is
    ''' read together with DataView item i, so the grid must show exactly the view's rows in the
    ''' same order. A row counts as locked when its Locked cell or either part lock is True; it then
    ''' gets read-only score and note cells and the lock icon. Other rows get the edit icon when
    ''' status_edit is True and the add icon otherwise.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            Dim dtDanhSachDiemThi As DataView = grdViewDiem.DataSource
            Dim cmdKhoaImage As DataGridViewImageCell, cmdEdit As DataGridViewImageCell
            Dim cmdKhoaDiemThi As DataGridViewImageCell, cmdKhoaDiemThucHanh As DataGridViewImageCell
            Dim NewDiem As DataGridViewImageCell
            ' Counts locked rows to decide whether the toolbar actions stay available.
            Dim SoLuongDaKhoa As Integer = 0
            For i As Integer = 0 To grdViewDiem.RowCount - 1
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Or dtDanhSachDiemThi.Item(i).Item("Locked_diem_thi") = True Or dtDanhSachDiemThi.Item(i).Item("Locked_diem_thuc_hanh") = True Then
                    SoLuongDaKhoa += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    'Edit
                    cmdKhoaImage = New DataGridViewImageCell()
                    cmdKhoaImage.Value = My.Resources.Locked
                    cmdKhoaImage.ImageLayout = DataGridViewImageCellLayout.Normal
                    ' The lock column is unbound, so its icon is set as the value of the row's cell.
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cmdKhoaImage.Value
                ElseIf Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dtDanhSachDiemThi.Item(i).Item("Locked_diem_thi") = True Then
                    SoLuongDaKhoa += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    'Edit
                    cmdKhoaDiemThi = New DataGridViewImageCell()
                    cmdKhoaDiemThi.Value = My.Resources.Locked
                    cmdKhoaDiemThi.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cmdKhoaDiemThi.Value
                ElseIf clsDiemCore.Mon_ly_thuyet_thuc_hanh And (dtDanhSachDiemThi.Item(i).Item("Locked_diem_thi") = True Or dtDanhSachDiemThi.Item(i).Item("Locked_diem_thuc_hanh") = True) Then
                    SoLuongDaKhoa += 1
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True
                    'Edit
                    cmdKhoaDiemThucHanh = New DataGridViewImageCell()
                    cmdKhoaDiemThucHanh.Value = My.Resources.Locked
                    cmdKhoaDiemThucHanh.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = cmdKhoaDiemThucHanh.Value
                Else
                    If dtDanhSachDiemThi.Item(i).Item("Locked_diem_thi") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    End If
                    If dtDanhSachDiemThi.Item(i).Item("Locked_diem_thuc_hanh") = True Then
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    End If
                    'Edit
                    If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                        cmdEdit = New DataGridViewImageCell()
                        cmdEdit.Value = My.Resources.Edit
                        cmdEdit.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = cmdEdit.Value
                    Else
                        'New
                        NewDiem = New DataGridViewImageCell()
                        NewDiem.Value = My.Resources.Add
                        NewDiem.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = NewDiem.Value
                    End If

                End If
            Next
            ' Counts are over the filtered view: with 30 rows shown and all 30 locked, save,
            ' delete and lock are disabled, while an empty view keeps them enabled. When they are
            ' enabled, SetQuyenTruyCap is applied again so the user's permissions can still turn
            ' them off.
            If dtDanhSachDiemThi IsNot Nothing AndAlso dtDanhSachDiemThi.Count = SoLuongDaKhoa And dtDanhSachDiemThi.Count > 0 Then
                cmdSave.Enabled = False
                cmdDelete.Enabled = False
                cmdLock.Enabled = False
            Else
                cmdSave.Enabled = True
                cmdDelete.Enabled = True
                cmdLock.Enabled = True
                SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                SetQuyenTruyCap(Nothing, cmdLock, Nothing, Nothing)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Khoa du lieu"
    ''' <summary>
    ''' Part-level variant: it only makes Diem_thi or Diem_thuc_hanh read-only where that part's
    ''' lock is True, sets no icons and leaves the buttons alone. The ToString test skips null lock
    ''' values before the Boolean comparison.
    ''' </summary>
    Private Sub KhoaDuLieu_DiemThi_DiemThucHanh()
        Try
            Dim dtDanhSachDiemThi As DataView = grdViewDiem.DataSource
            For i As Integer = 0 To grdViewDiem.RowCount - 1

                If Not dtDanhSachDiemThi.Item(i).Item("Locked_diem_thi").ToString = "" AndAlso dtDanhSachDiemThi.Item(i).Item("Locked_diem_thi") = True Then
                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                End If

                If Not dtDanhSachDiemThi.Item(i).Item("Locked_diem_thuc_hanh").ToString = "" AndAlso dtDanhSachDiemThi.Item(i).Item("Locked_diem_thuc_hanh") = True Then
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                End If
            Next

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Add Context Menu"

    ''' <summary>
    ''' The same toolStripItem1 instance is added on each rebuild to the strip it already sits on
    ''' (a new one the first time), and the WithEvents Click handler stays wired to it.
    ''' </summary>
    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"

        ' TryCast yields Nothing on the first build, when the item has no owner yet, so a new
        ' strip is created; afterwards the strip already holding the item is reused.
        Dim cms As ContextMenuStrip = If(TryCast(toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)
        ' FormatDataView creates a fresh TBCMH column each time, so the strip has to be attached
        ' to the new column.
        grdViewDiem.Columns("TBCMH").ContextMenuStrip = cms

        'OK, add items into menu
        grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(toolStripItem1)
    End Sub
#End Region

#Region "Menu"
    ''' <summary>
    ''' Opens the formula dialog for the row the menu was opened over. The row comes from
    ''' mouseLocation, the last cell the pointer entered; header cells report index -1 and are
    ''' rejected. The clicked cell is painted red and stays red until the columns are rebuilt. The
    ''' hidden formula and data values of that row are passed to frmCongThucTinhDiemTBCHP.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As Object, ByVal args As EventArgs) Handles toolStripItem1.Click
        If mouseLocation Is Nothing OrElse mouseLocation.RowIndex < 0 OrElse mouseLocation.ColumnIndex < 0 Then Exit Sub
        grdViewDiem.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        Dim CongThuc As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim DuLieu As String = grdViewDiem.Rows(mouseLocation.RowIndex).Cells(grdViewDiem.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Dim frm As New frmCongThucTinhDiemTBCHP()
        frm.ShowDialog(CongThuc, DuLieu)

    End Sub

    ''' <summary>
    ''' Records every cell the pointer enters, headers included.
    ''' </summary>
    Private Sub grdViewDiem_CellMouseEnter(ByVal sender As Object, ByVal location As DataGridViewCellEventArgs) Handles grdViewDiem.CellMouseEnter
        mouseLocation = location
    End Sub
#End Region

#Region "Check_DanhSachDiemThi_Thaydoi"
    ''' <summary>
    ''' Called before any reload. It asks only when there are unsaved edits and saving is enabled,
    ''' so when all shown rows are locked and save is disabled the edits are dropped without asking.
    ''' DataChange is cleared whatever the answer, so the reload that follows starts clean.
    ''' </summary>
    Private Sub Check_DanhSachDiemThi_Thaydoi()
        If DataChange And cmdSave.Enabled Then
            If ThongBao("Bạn vừa nhập mới hoặc thay đổi điểm, bạn có muốn lưu lại không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                cmdSave_Click(Nothing, Nothing)
            End If
        End If
        DataChange = False
    End Sub
#End Region

#Region "Nhap diem"
    ''' <summary>
    ''' Order matters. The combos are filled and their indexes set while Loader is still False, so
    ''' their change handlers load nothing. The deployment settings follow, and Loader is set last
    ''' so later combo and tree events load data.
    ''' </summary>
    Private Sub frmNhapDiemThiLopKeHoach_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewDiem)
            SetQuyenTruyCap(Nothing, cmdSave, cmdUnLock, cmdDelete)
            SetQuyenTruyCap(Nothing, cmdLock, cmdKy_hieu, Nothing)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)
            cmbHienThi.SelectedIndex = 0
            Me.TuyBienTheoDonViSuDung()
            Loader = True
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints a vertical gradient over the whole form, from gBgColor1 at the top to gBgColor2 at
    ''' the bottom; the brush is created and disposed on each paint.
    ''' </summary>
    Private Sub frmNhapDiemThiLopKeHoach_Paint(ByVal sender As System.Object, _
                                       ByVal e As System.Windows.Forms.PaintEventArgs) _
                                       Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim BG_Brush = New Drawing2D.LinearGradientBrush(rect, _
                                                         gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(BG_Brush, 0, 0, Me.Width, Me.Height)
        BG_Brush.Dispose()
    End Sub
#End Region

#Region "Toolbar"

    ''' <summary>
    ''' Saves edited rows in one batch. Each Modified row is turned into score entities and pushed
    ''' into clsDiemCore, then Save_DiemThiLyThuyetVaThucHanh writes them together and the grid is
    ''' reloaded through cmbLan_hoc_SelectedIndexChanged. A row counts only if its DataRow is
    ''' Modified, so rows never edited are not sent. The loop walks the view, so only rows passing
    ''' the current filter are considered.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Moves focus off the grid so a cell still being edited is ended before rows are read.
            lblTongSo.Focus()
            If Loader Then
                Dim Ma_diem As Integer, Ma_diem_thi As Integer, Ma_diem_thuc_hanh As Integer

                Dim DataView As DataView = grdViewDiem.DataSource
                Dim Str As String = "Nhập điểm thi học kỳ " & trvLopKeHoach.Hoc_ky.ToString & " năm học " & trvLopKeHoach.Nam_hoc & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                Str &= " hoc phần " & trvLopKeHoach.Ten_mon & " gồm những sinh viên sau: "

                ' The recalculation checkbox state is handed to the business object before
                ' anything is pushed.
                Me.clsDiemCore.Cap_nhat_diem_hoc_phan = chkTinhLaiDiem.Checked

                For i As Integer = 0 To DataView.Count - 1
                    If DataView.Item(i).Row.RowState = DataRowState.Modified Then
                        Dim clsDiem As New GarviLin.MarkCore.Entity.Diem
                        Dim clsDiemThi As New GarviLin.MarkCore.Entity.DiemThi
                        Dim clsDiemThucHanh As New GarviLin.MarkCore.Entity.DiemThucHanh

                        Ma_diem = DataView.Item(i).Item("idx_diem")
                        Ma_diem_thi = DataView.Item(i).Item("idx_diem_thi")
                        Ma_diem_thuc_hanh = DataView.Item(i).Item("idx_diem_thuc_hanh")
                        'noi dung cua bang diem        

                        With clsDiem
                            .Hoc_ky = mHoc_ky
                            .Nam_hoc = mNam_hoc
                            .ID_mon = Me.mID_mon
                            .ID_dv = gobjUser.ID_dv
                            .ID_sv = DataView.Item(i).Item("ID_sv")
                            ' ID_dt2 takes precedence when positive; ID_dt2 = 0 falls back to
                            ' ID_dt.
                            If DataView.Item(i).Item("ID_dt2") > 0 Then
                                .ID_dt = DataView.Item(i).Item("ID_dt2")
                            Else
                                .ID_dt = DataView.Item(i).Item("ID_dt")
                            End If
                            .Hoc_lai = DataView.Item(i).Item("Hoc_lai")

                            .UserName = gobjUser.UserName
                        End With

                        '.Edited se giup biet dc cac gia tri diem co ton tai trong CSDL ko
                        'CSDL khong ton tai thi se insert, ton tai thi update
                        With clsDiemThi
                            .Edited = True
                            .Lan_hoc_thi = Me.mLan_hoc
                            .Hoc_ky_thi = mHoc_ky
                            .Nam_hoc_thi = mNam_hoc
                            .Lan_thi = mLan_thi
                            ' An empty exam score is sent as -1. If the row has a note but no
                            ' score, the score is sent as 0 instead. A note with an empty score
                            ' gives 0; a score of 7 with a note stays 7.
                            If DataView.Item(i).Item("Diem_thi").ToString = "" Then
                                .Diem_thi = -1
                            Else
                                .Diem_thi = DataView.Item(i).Item("Diem_thi")

                            End If
                            If Not DataView.Item(i).Item("Ghi_chu").ToString = "" And DataView.Item(i).Item("Diem_thi").ToString = "" Then
                                .Diem_thi = 0
                            End If
                            .Ghi_chu = DataView.Item(i).Item("Ghi_chu").ToString()
                            .Ghi_chu_khac = DataView.Item(i).Item("Ghi_chu_khac").ToString()
                            ' The hash is taken over the concatenated attempt, term and score
                            ' text: for exam attempt 1, study attempt 1, term 2 and score 7 the
                            ' string is "11227".
                            .Hash_code = String.Concat(Me.mLan_thi.ToString(), Me.mLan_hoc.ToString(), Me.mHoc_ky.ToString(), Me.mHoc_ky.ToString(), clsDiemThi.Diem_thi.ToString).GetHashCode()
                            .UserName = gobjUser.UserName
                        End With

                        ' Push only queues the row in clsDiemCore; nothing is written until
                        ' Save_DiemThiLyThuyetVaThucHanh below. Both pushes use the same Ma_diem
                        ' and clsDiem.
                        Me.clsDiemCore.Push_DiemThiLyThuyet(Ma_diem, clsDiem, Ma_diem_thi, clsDiemThi)

                        '.Edited se giup biet dc cac gia tri diem co ton tai trong CSDL ko
                        'CSDL khong ton tai thi se insert, ton tai thi update
                        With clsDiemThucHanh
                            .Edited = True
                            .Hoc_ky_thuc_hanh = mHoc_ky
                            .Nam_hoc_thuc_hanh = mNam_hoc
                            .Lan_hoc_thuc_hanh = mLan_hoc
                            .Lan_thi_thuc_hanh = mLan_thi
                            ' An empty practical score is sent as -1; unlike the exam score, a
                            ' note does not turn it into 0.
                            If DataView.Item(i).Item("Diem_thuc_hanh").ToString = "" Then
                                .Diem_thuc_hanh = -1
                            Else
                                .Diem_thuc_hanh = DataView.Item(i).Item("Diem_thuc_hanh")
                            End If
                            .UserName = gobjUser.UserName
                        End With

                        Me.clsDiemCore.Push_DiemThiThucHanh(Ma_diem, clsDiem, Ma_diem_thuc_hanh, clsDiemThucHanh)
                        ' Each pushed student's code is appended to the log text.
                        Str = Str & DataView.Item(i).Item("Ma_sv").ToString() & "; "
                    End If
                Next

                ' One batch save after the loop; the log entry is written only after it returns
                ' without error.
                Me.clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()

                ' Cleared before the reload, so Check_DanhSachDiemThi_Thaydoi inside it does not
                ' ask again.
                DataChange = False
                SaveLog(LoaiSuKien.Them, Str)
                'tai lai
                Me.cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            End If

            ' Cleared again once the reload has finished.
            DataChange = False
            ThongBao("Đã lưu điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, clears exam and practical scores for every unlocked row of the
    ''' underlying table, including rows the current filter hides. Rows locked as a whole are
    ''' skipped; within an unlocked row, each part is deleted only when its own lock is off and it
    ''' has a value. A fresh DiemMonHoc with Cap_nhat_diem_hoc_phan True is then saved. The grid is
    ''' reloaded and formatted, the log written, and cmbLan_hoc_SelectedIndexChanged run so filter,
    ''' sort and locks apply again.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If ThongBao("Chắc chắn bạn muốn xoá điểm của tất cả các sinh viên không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim Ma_diem As Integer
                Dim dt As DataTable = grdViewDiem.DataSource.Table
                Dim Str As String = "Xóa điểm thi học kỳ " & trvLopKeHoach.Hoc_ky.ToString & " năm học " & trvLopKeHoach.Nam_hoc & " lần học " & cmbLan_hoc.Text & " lần thi " & cmbLan_thi.Text
                Str &= " hoc phần " & trvLopKeHoach.Ten_mon & " gồm những sinh viên sau: "
                For i As Integer = 0 To dt.Rows.Count - 1
                    'Chi xoa duoc diem cua nhung dong chua lock
                    If Not CBool(dt.Rows(i)("Locked")) Then
                        'Neu diem chua lock thi kiem tra diem thi
                        If Not CBool(dt.Rows(i)("Locked_diem_thi")) And Not dt.Rows(i)("Diem_thi").ToString() = "" Then
                            ' Prefixing "0" turns an empty ID into 0 and leaves others unchanged:
                            ' "" becomes "0" and "125" becomes "0125", which parse to 0 and 125.
                            Ma_diem = CInt("0" & dt.Rows(i)("ID_diem").ToString())
                            clsDiemCore.Delete_DiemThi(Ma_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        If Not CBool(dt.Rows(i)("Locked_diem_thuc_hanh")) And Not dt.Rows(i)("Diem_thuc_hanh").ToString() = "" Then
                            Ma_diem = CInt("0" & dt.Rows(i)("ID_diem").ToString())
                            clsDiemCore.Delete_DiemThucHanh(Ma_diem, mLan_thi, mLan_hoc, mHoc_ky, mNam_hoc, gobjUser.UserName)
                        End If
                        ' The student's code is logged for every unlocked row, even when no part
                        ' of it had a score to delete.
                        Str = Str & dt.Rows(i)("Ma_sv").ToString() & "; "
                    End If
                Next
                'Save_DiemThiLyThuyetVaThucHanh deu khong tra ket qua ve nen phai load lai du lieu sau khi delete
                clsDiemCore = New Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_lop, mdtDanhSachSinhVien, False)
                clsDiemCore.Cap_nhat_diem_hoc_phan = True
                clsDiemCore.Save_DiemThiLyThuyetVaThucHanh()
                'Load danh sach diem sau khi da delete
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(Me.mLan_thi)
                FormatDataView(clsDiemCore.Load_DiemKyHieu_List())
                SaveLog(LoaiSuKien.Xoa, Str)
                Me.cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
                ThongBao("Đã xoá điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the note-symbol catalogue modally; the Ghi_chu drop-down picks up changes only at the
    ''' next reload, when FormatDataView reads the symbols again.
    ''' </summary>
    Private Sub cmdKy_hieu_Click(sender As System.Object, e As System.EventArgs) Handles cmdKy_hieu.Click
        Dim frm As New GarviLin.Catalogue.frmDMDiemKyHieu()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the grid as shown, under four title lines placed in cells A1 to A4. The wait cursor
    ''' is reset after the Try block, so it is also restored when the export fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim Excel As New GarviLin.UniLibrary.ExportToExcel
            Dim arrTitles As New ArrayList
            ' thiet lap noi dung, font css, vi tri dong, cot excel
            arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A1", "A1", "BẢNG ĐIỂM THI KẾT THÚC HỌC PHẦN", _
                                   New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A2", "A2", "Lần thi:" + cmbLan_thi.Text + "Học kỳ : " + mHoc_ky.ToString + " Năm học : " + mNam_hoc, _
                                      New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A3", "A3", "Lớp tín chỉ: " & trvLopKeHoach.Ten_lop, _
                                  New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            arrTitles.Add(New GarviLin.UniLibrary.Xls_title("A4", "A4", "Học phần: " & trvLopKeHoach.Ten_mon, _
                                      New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))

            Excel.ExportFromDataGridViewToExcel(grdViewDiem, arrTitles, 5, 1, "Times New Roman", 12)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#Region "Khoa du lieu"
    ''' <summary>
    ''' Locks scores for every row of the underlying table whose TBCMH value is not empty, so rows
    ''' without a course result stay open; filtered-out rows are included. The practical lock is set
    ''' only for combined or practical courses, the exam lock always. Attempts come from combo index
    ''' + 1. The two calls take the attempts in different orders: study then exam for practical,
    ''' exam then study for theory.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                If Not dt.Rows(i)("TBCMH").ToString() = "" Then
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                        'Locked cho diem thuc hanh
                        clsDiemCore.Locked_DiemThucHanh(dt.Rows(i)("ID_diem"), cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, cmbLan_thi.SelectedIndex + 1, True)
                    End If
                    'Locked cho diem thi
                    clsDiemCore.Locked_DiemThi(dt.Rows(i)("ID_diem"), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, True)
                End If
            Next
            ' Reload so KhoaDuLieu shows the new locks and disables the buttons when every shown
            ' row is locked.
            Me.cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            ThongBao("Đã khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "UnLock"
    ''' <summary>
    ''' Mirror of cmdLock_Click with the lock flag False, over the same rows. The button is made
    ''' visible only for one deployment code in TuyBienTheoDonViSuDung, and access rights are
    ''' applied to it at Load.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            For i As Integer = 0 To dt.Rows.Count - 1
                If Not dt.Rows(i)("TBCMH").ToString() = "" Then
                    ' The theory exam lock is cleared here, and for courses with a practical part
                    ' the practical lock set by cmdLock_Click is cleared too.
                    If clsDiemCore.Mon_ly_thuyet_thuc_hanh Or clsDiemCore.Mon_thuc_hanh Then
                        clsDiemCore.Locked_DiemThucHanh(dt.Rows(i)("ID_diem"), cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, cmbLan_thi.SelectedIndex + 1, False)
                    End If
                    clsDiemCore.Locked_DiemThi(dt.Rows(i)("ID_diem"), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, mHoc_ky, mNam_hoc, False)
                End If
            Next
            ' Reload so the read-only cells and lock icons are cleared.
            Me.cmbLan_hoc_SelectedIndexChanged(Nothing, Nothing)
            ThongBao("Đã mở khoá điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Print"

    ''' <summary>
    ''' Prints the exam report for the selected class. It works on a copy of the grid's table, so
    ''' the bound data is not altered, and the copy holds every row, including those the filter
    ''' hides. Five title columns are added and filled on the first row only: the two headings from
    ''' BaoCaoTieuDe_BLL, or empty strings when it has none, and the three titles built here.
    ''' </summary>
    Private Sub cmdBienBanThi_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Tieu_de1 As String, Tieu_de2 As String, Tieu_de3 As String
                If trvLopKeHoach.ID_lop.ToString <> "" Then
                    Tieu_de1 = "BIÊN BẢN THI LẦN: " & cmbLan_thi.Text & ", LỚP TÍN CHỈ: " & trvLopKeHoach.Ten_lop
                    Tieu_de2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & ", Năm học: " & trvLopKeHoach.Nam_hoc
                    Tieu_de3 = "Môn học: " & trvLopKeHoach.Ten_mon
                Else
                    ThongBao("Bạn phải chọn đến lớp học", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                Dim _table As DataTable = grdViewDiem.DataSource.Table
                ' An empty table opens no report.
                If _table.Rows.Count > 0 Then
                    Dim _dtTitles As DataTable = _table.Copy()
                    _dtTitles.Columns.Add("Tieu_de_ten_bo")
                    _dtTitles.Columns.Add("Tieu_de_Ten_truong")
                    _dtTitles.Columns.Add("Tieu_de1")
                    _dtTitles.Columns.Add("Tieu_de2")
                    _dtTitles.Columns.Add("Tieu_de3")

                    Dim clsBaoCao As New GarviLin.BLL.Business.BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
                    If clsBaoCao.Count > 0 Then
                        _dtTitles.Rows(0)("Tieu_de_ten_bo") = clsBaoCao.BaoCaoTieuDe(0).Tieu_de_ten_bo
                        _dtTitles.Rows(0)("Tieu_de_Ten_truong") = clsBaoCao.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                    Else
                        _dtTitles.Rows(0)("Tieu_de_ten_bo") = ""
                        _dtTitles.Rows(0)("Tieu_de_Ten_truong") = ""
                    End If
                    _dtTitles.Rows(0)("Tieu_de1") = Tieu_de1
                    _dtTitles.Rows(0)("Tieu_de2") = Tieu_de2
                    _dtTitles.Rows(0)("Tieu_de3") = Tieu_de3

                    Dim _frmReportView As New frmReportView
                    _frmReportView.ShowDialog("rpBienBanThi", _dtTitles, Tieu_de1, _
                                              Tieu_de2, Tieu_de3, "", False)
                End If
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#End Region

#Region "Format data"
    ''' <summary>
    ''' Sorts the view by student code at index 0 or by the Hoten_order column at index 1; other
    ''' indexes leave the sort unchanged. KhoaDuLieu then reapplies locks, since the sort reorders
    ''' the rows under the cell-level settings.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim dataView As DataView = grdViewDiem.DataSource
                If dataView IsNot Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dataView.Sort = "Ma_sv"
                        Case 1
                            dataView.Sort = "Hoten_order"
                    End Select
                End If
                'Chu y khi set sort roi phai set lai cac cot ve mau xanh 
                'Vi set sort lam cac cot nay bi mat mau xanh khi dirty
                'Vi vay phai thiet lap theo Locked
                KhoaDuLieu()
                'Datasouce ko tu dong update sort nen phai set lai 
                grdViewDiem.DataSource = dataView
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the row filter from the display choice and the exam attempt. Index 1 alone gives
    ''' Hoc_lai=1. For a retake attempt, with exam combo index 1 or more, index 2 gives Thi_lai=0,
    ''' index 0 gives Thi_lai=1 OR Diem_thi&gt;0, and index 1 appends that retake condition to
    ''' Hoc_lai=1. On the first attempt, indexes 0 and 2 show all rows. Locks are reapplied and the
    ''' shown count updated afterwards.
    ''' </summary>
    Private Sub cmbHienThi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHienThi.SelectedIndexChanged
        Try

            If Loader And grdViewDiem.DataSource IsNot Nothing Then
                Dim DataView As DataView
                DataView = grdViewDiem.DataSource
                Dim str As String = ""
                If cmbHienThi.SelectedIndex = 1 Then
                    str = "Hoc_lai=1"
                End If

                If cmbLan_thi.SelectedIndex >= 1 Then
                    If cmbHienThi.SelectedIndex = 2 Then
                        str = "Thi_lai=0"
                    ElseIf str <> "" Then
                        str += "AND Thi_lai=1 OR Diem_thi>0"
                    Else
                        str = "Thi_lai=1 OR Diem_thi>0"
                    End If
                End If

                DataView.RowFilter = str

                KhoaDuLieu()
                If grdViewDiem.DataSource IsNot Nothing Then
                    ' txtSo_sv shows the number of rows passing the filter.
                    txtSo_sv.Text = grdViewDiem.DataSource.Count()
                End If
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Load du lieu select control"

    ''' <summary>
    ''' Central reload, also called by save, delete, lock and unlock. It offers to save and takes
    ''' the study attempt from combo index + 1. It builds a new DiemMonHoc, because the attempt is a
    ''' constructor argument, loads the view for mLan_thi and rebuilds the columns. Filter and sort
    ''' are then applied, and both rerun KhoaDuLieu. With no students or no course the grid is
    ''' emptied.
    ''' </summary>
    Private Sub cmbLan_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader Then
                'Truoc khi nhay den sinh vien tiep theo se hoi xem trong luoi diem
                'co su thay doi ma chua luu lai hay khong 'de luu lai cho phep thay doi nay
                Check_DanhSachDiemThi_Thaydoi()
                ' Index 0 means study attempt 1; trvLopKeHoach_Select reads SelectedValue instead.
                mLan_hoc = cmbLan_hoc.SelectedIndex + 1
                Dim dtKyHieuDiem As New DataTable
                If Me.mdtDanhSachSinhVien.Rows.Count > 0 And Me.mID_mon > 0 Then
                    clsDiemCore = New Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_lop, mdtDanhSachSinhVien, False)
                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(Me.mLan_thi)
                    dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List()
                    FormatDataView(dtKyHieuDiem)
                    cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                    ' Filter before sort; each runs KhoaDuLieu, so the locks match the final row
                    ' order.
                    cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                    If grdViewDiem.DataSource IsNot Nothing Then
                        txtSo_sv.Text = grdViewDiem.DataSource.Count()
                    End If
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#Region "thay doi lan thi"
    ''' <summary>
    ''' The exam attempt is only an argument of Load_DanhSachDiemThi, so the existing clsDiemCore is
    ''' reused and the columns are not rebuilt. Filter and sort are reapplied because the filter
    ''' depends on the exam attempt. The SelectedIndex test skips the event raised while the combo
    ''' is empty.
    ''' </summary>
    Private Sub cmbLan_thi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLan_thi.SelectedIndexChanged
        Try
            'Truoc khi nhay den sinh vien tiep theo se hoi xem trong luoi diem
            'co su thay doi ma chua luu lai hay khong 'de luu lai cho phep thay doi nay
            If Loader And cmbLan_thi.SelectedIndex >= 0 Then
                Check_DanhSachDiemThi_Thaydoi()
                Dim dtKyHieuDiem As New DataTable
                mLan_thi = cmbLan_thi.SelectedIndex + 1
                grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(Me.mLan_thi)
                cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                cmbOrder_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Select du lieu khi click chuot vao tung sinh vien"
    ''' <summary>
    ''' Loads a new selection from the tree. A node with neither a course nor a class ID empties the
    ''' grid. A node with only a class loads the student list but, lacking a course, empties the
    ''' grid too. For a usable node, the score limit comes from the new DiemMonHoc and the
    ''' exam-attempt list is rebuilt from its retake count. The grid is then loaded, formatted,
    ''' filtered and sorted before permissions are reapplied.
    ''' </summary>
    Private Sub trvLopKeHoach_Select() Handles trvLopKeHoach.TreeNodeSelected_
        Me.Cursor = Cursors.WaitCursor
        Try
            If Loader Then
                'Truoc khi nhay den sinh vien tiep theo se hoi xem trong luoi diem
                'co su thay doi ma chua luu lai hay khong 'de luu lai cho phep thay doi nay
                Check_DanhSachDiemThi_Thaydoi()
                If trvLopKeHoach.ID_mon > 0 Or trvLopKeHoach.ID_lop > 0 Then
                    DataChange = False

                    mID_he = trvLopKeHoach.ID_he
                    mID_mon = trvLopKeHoach.ID_mon
                    mID_mon = trvLopKeHoach.ID_mon
                    mID_lop = trvLopKeHoach.ID_lop
                    mHoc_ky = trvLopKeHoach.Hoc_ky
                    mNam_hoc = trvLopKeHoach.Nam_hoc
                    mLan_hoc = cmbLan_hoc.SelectedValue
                    mLan_thi = cmbLan_thi.SelectedIndex + 1
                    Dim dtKyHieuDiem As New DataTable
                    clsLopTC = New GarviLin.BLL.Business.DanhSachLopTinChi_BLL
                    ' Fetched before the check below, since an empty student list means there is
                    ' nothing to load.
                    mdtDanhSachSinhVien = clsLopTC.Danh_sach_sinh_vien_ke_hoach_mon(mHoc_ky, mNam_hoc, mID_mon, mID_lop)
                    If Me.mdtDanhSachSinhVien.Rows.Count > 0 And Me.mID_mon > 0 Then
                        clsDiemCore = New Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, mID_lop, mdtDanhSachSinhVien, False)
                        ' The business object's limit overrides whatever TuyBienTheoDonViSuDung
                        ' set.
                        Thang_nhap_diem = CInt(clsDiemCore.Thang_nhap_diem)
                        ' Loader is cleared so the change event raised while Add_LanThi refills
                        ' the combo does not start a separate load; the full load follows on the
                        ' next lines.
                        Loader = False
                        Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai + 1)
                        Loader = True
                        grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(Me.mLan_thi)
                        dtKyHieuDiem = clsDiemCore.Load_DiemKyHieu_List()
                        FormatDataView(dtKyHieuDiem)
                        cmbHienThi_SelectedIndexChanged(Nothing, Nothing)
                        cmbOrder_SelectedIndexChanged(Nothing, Nothing)
                        If grdViewDiem.DataSource IsNot Nothing Then
                            txtSo_sv.Text = grdViewDiem.DataSource.Count()
                        End If
                    Else
                        grdViewDiem.DataSource = Nothing
                    End If
                    Me.Cursor = Cursors.Default
                    SetQuyenTruyCap(Nothing, cmdSave, Nothing, cmdDelete)
                Else
                    grdViewDiem.DataSource = Nothing
                    Me.Cursor = Cursors.Default
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Checks only the exam-score column when an edit ends. A non-numeric entry is reported and
    ''' cleared, and so is a number outside 0 to Thang_nhap_diem. With the default limit of 10,
    ''' "7.5" is kept, while "11" and "-1" are cleared. "abc" is cleared by the first test, so the
    ''' range test sees an empty cell and skips.
    ''' </summary>
    Private Sub grdViewDiem_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellEndEdit
        If e.ColumnIndex = grdViewDiem.Columns("Diem_thi").Index Then
            If grdViewDiem.CurrentCell.Value.ToString = "" OrElse IsNumeric(grdViewDiem.CurrentCell.Value) Then
            Else
                ThongBao("Bạn phải nhập điểm là số !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
            If Not grdViewDiem.CurrentCell.Value.ToString = "" AndAlso (grdViewDiem.CurrentCell.Value < 0 Or grdViewDiem.CurrentCell.Value > Thang_nhap_diem) Then
                ThongBao("Bạn phải nhập điểm là số từ 0 đến " & Thang_nhap_diem.ToString & " !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                grdViewDiem.CurrentCell.Value = DBNull.Value
            End If
        End If

    End Sub

#Region "double click xem thong tin diem chi tiet sinh vien"
    ''' <summary>
    ''' Opens the detail form for the score record of the current row. Rows whose ID_diem is empty
    ''' have no record and are ignored, and the grid row index is used directly as the view index.
    ''' </summary>
    Private Sub grdViewDiem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DoubleClick
        Try
            If grdViewDiem.CurrentRow IsNot Nothing Then
                Dim dataView As DataView = grdViewDiem.DataSource
                Dim IDX As Integer = grdViewDiem.CurrentRow.Index
                If IDX >= 0 AndAlso dataView.Item(IDX).Item("ID_diem").ToString <> "" Then
                    Dim ID_diem As Integer = dataView.Item(IDX).Item("ID_diem")
                    Dim frm As New frmThongTinDiemChiTietSinhVienMonHoc(ID_diem)
                    frm.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Any cell value change marks the data as unsaved; the flag is what
    ''' Check_DanhSachDiemThi_Thaydoi tests before each reload.
    ''' </summary>
    Private Sub grdViewDiem_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewDiem.CellValueChanged
        DataChange = True
    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog, for example when
    ''' typed text cannot be converted to the column type or a note value is not in the drop-down
    ''' list. The error is dropped.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "Bao cao"
#Region "In bang diem qua trinh bien dong"
    ''' <summary>
    ''' Prints the component-score report for practical courses, using the components chosen for the
    ''' course from DanhSachThanhPhanChon. An empty Ten_lop selects the many-class layout; otherwise
    ''' the one-class layout is used, with the class name in the third title. The grid's own view is
    ''' passed, so the report shows the rows and order currently shown.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhHocPhanThucHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanThucHanh.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            If grdViewDiem.DataSource IsNot Nothing Then

                Dim _dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim _dataView As DataView = grdViewDiem.DataSource

                Dim _NameReport As String = "", Title1 As String, Title2 As String, Title3 As String
                If Not trvLopKeHoach.Ten_lop = "" Then
                    Title1 = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " - Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString & " - " & trvLopKeHoach.Ten_lop.ToUpper
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiMotLop"
                    TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2790, 6034, 360, 360, _NameReport, _
                                        _dataView, Title1, Title2, Title3, _dtThanhPhan)

                Else
                    Title1 = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiNhieuLop"
                    TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2790, 6034, 360, 360, _NameReport, _
                                        _dataView, Title1, Title2, Title3, _dtThanhPhan)
                End If

                ' The viewer gets the view and report name along with the report built into
                ' C1Report1.
                Dim _frmReportView As New frmReportView
                _frmReportView.mdtData = _dataView
                _frmReportView.mReportName = _NameReport
                _frmReportView.ShowDialog(Me.C1Report1, False)
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Theory counterpart of the practical print, with the same title rules and report choice, but
    ''' the report is built by TaoBaoCaoBangDiemQuaTrinhBienDong.
    ''' </summary>
    Private Sub cmdPrintBangDiemQuaTrinhHocPhanLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangDiemQuaTrinhHocPhanLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then

                Dim _dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim _dataView As DataView = grdViewDiem.DataSource

                Dim _NameReport As String = ""
                Dim _frmReportView As New frmReportView
                Dim Title1 As String, Title2 As String, Title3 As String
                If Not trvLopKeHoach.Ten_lop = "" Then
                    Title1 = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString & " - " & trvLopKeHoach.Ten_lop.ToUpper
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop"
                    TaoBaoCaoBangDiemQuaTrinhBienDong(Me.C1Report1, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop", _
                                        _dataView, Title1, Title2, Title3, _dtThanhPhan)
                Else
                    Title1 = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop"
                    TaoBaoCaoBangDiemQuaTrinhBienDong(Me.C1Report1, "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop", _
                                       _dataView, Title1, Title2, Title3, _dtThanhPhan)
                End If

                _frmReportView.mdtData = _dataView
                _frmReportView.mReportName = _NameReport
                _frmReportView.ShowDialog(Me.C1Report1, False)

            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "In bang cham diem thi"
    ''' <summary>
    ''' Prints the grading sheet. For one deployment code the named report is opened directly with
    ''' the view and titles; otherwise it is first built into C1Report1 with the component list and
    ''' then shown.
    ''' </summary>
    Private Sub cmdPrintBangChamDiemThiLyThuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBangChamDiemThiLyThuyet.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then

                Dim _dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim _dataView As DataView = grdViewDiem.DataSource

                Dim _NameReport As String = ""
                Dim _frmReportView As New frmReportView

                ' Compared in upper case, so the code matches in any letter case.
                If gDon_vi_su_dung.ToUpper = "ZENLEREL" Then
                    Dim Title1 As String, Title2 As String, Title3 As String
                    If Not trvLopKeHoach.Ten_lop = "" Then
                        Title1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                        Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString & " - " & trvLopKeHoach.Ten_lop.ToUpper
                        _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem"

                    Else
                        Title1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                        Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString
                        _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem"

                    End If

                    _frmReportView.ShowDialog(_NameReport, _dataView, Title1, Title2, Title3, "", False)
                Else
                    Dim Title1 As String, Title2 As String, Title3 As String
                    If Not trvLopKeHoach.Ten_lop = "" Then
                        Title1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                        Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString & " - " & trvLopKeHoach.Ten_lop.ToUpper
                        _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLop_chamdiem"
                        TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2205, 6034, 360, 360, _NameReport, _
                                            _dataView, Title1, Title2, Title3, _dtThanhPhan)

                    Else
                        Title1 = "BẢNG CHẤM ĐIỂM HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                        Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                        Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString
                        _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop_chamdiem"
                        TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2205, 6034, 360, 360, _NameReport, _
                                           _dataView, Title1, Title2, Title3, _dtThanhPhan)
                    End If

                    _frmReportView.mReportName = _NameReport
                    _frmReportView.mdtData = _dataView
                    _frmReportView.ShowDialog(Me.C1Report1, False)
                End If

            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "In Theo so chu"
    ''' <summary>
    ''' Prints the grid's view in the BangDiemThiSoChu report; the third title always appends the
    ''' class name, even when Ten_lop is empty.
    ''' </summary>
    Private Sub cmdPrintThisoChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintThisoChu.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then
                Dim Title1 As String = "BẢNG ĐIỂM THI HỌC PHẦN LẦN THI " & cmbLan_thi.Text
                Dim Title2 As String = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                Dim Title3 As String = "Học phần: " & trvLopKeHoach.Ten_mon.ToString & " - " & trvLopKeHoach.Ten_lop.ToUpper
                Dim dt As DataView = grdViewDiem.DataSource
                Dim _frmReportView As New frmReportView
                _frmReportView.ShowDialog("BangDiemThiSoChu", dt, Title1, Title2, Title3, "", False)
            Else
                ThongBao("Không có dữ liệu, Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "In Theo so chu A4 ngang"
    ''' <summary>
    ''' A4 landscape print. Only the one-class case uses the landscape report and its wider layout
    ''' values; the many-class case builds the standard many-class theory report with the standard
    ''' values.
    ''' </summary>
    Private Sub cmdBangKetQuaA4Ngang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangKetQuaA4Ngang.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If grdViewDiem.DataSource IsNot Nothing Then

                Dim _dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim _dataView As DataView = grdViewDiem.DataSource

                Dim _NameReport As String = ""
                Dim _frmReportView As frmReportView

                Dim Title1 As String, Title2 As String, Title3 As String
                If Not trvLopKeHoach.Ten_lop = "" Then
                    Title1 = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString & " - " & trvLopKeHoach.Ten_lop.ToUpper
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiMotLopA4Ngang"
                    TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2226, 11062, 360, 360, _NameReport, _
                                        _dataView, Title1, Title2, Title3, _dtThanhPhan)

                Else
                    Title1 = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Title2 = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Title3 = "Học phần: " & trvLopKeHoach.Ten_mon.ToString
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanLyThuyetTinChiNhieuLop"
                    TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2205, 6034, 360, 360, _NameReport, _
                                        _dataView, Title1, Title2, Title3, _dtThanhPhan)
                End If
                _frmReportView = New frmReportView
                _frmReportView.mdtData = _dataView
                _frmReportView.mReportName = _NameReport
                _frmReportView.ShowDialog(Me.C1Report1, False)

            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' Prints the practical-style results report for rows whose note is NC only, taken from the
    ''' table under the grid and kept in the grid's sort order. Unlike the other print buttons, it
    ''' shows no wait cursor.
    ''' </summary>
    Private Sub cmdBangDiemThiCaiThien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBangDiemThiCaiThien.Click
        Try
            If grdViewDiem.DataSource IsNot Nothing Then

                Dim _dtThanhPhan As DataTable = clsDiemCore.DanhSachThanhPhanChon()
                Dim _dataView As DataView = grdViewDiem.DataSource
                ' CurrentRows gives the current values of added, modified and unchanged rows; the
                ' grid's own filter is not carried over, only its sort.
                Dim _table As DataView = New DataView(_dataView.Table, "", _dataView.Sort, DataViewRowState.CurrentRows)
                ' _table is a separate DataView over the same table, so this filter leaves the
                ' grid's own filter and lock states as they are.
                _table.RowFilter = "Ghi_chu = 'NC'"

                Dim _NameReport As String = ""
                Dim _frmReportView As frmReportView

                If Not trvLopKeHoach.Ten_lop = "" Then
                    Dim Title1 As String = "KẾT QUẢ HỌC TẬP HỌC PHẦN LẦN: " & cmbLan_thi.Text
                    Dim Title2 As String = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " - Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Dim Title3 As String = "Học phần: " & trvLopKeHoach.Ten_mon.ToString & " - " & trvLopKeHoach.Ten_lop.ToUpper
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiMotLop"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2790, 6034, 360, 360, _NameReport, _table, Title1, Title2, Title3, _dtThanhPhan)
                Else
                    Dim Title1 As String = "KẾT QUẢ HỌC TẬP LẦN:" & cmbLan_thi.Text
                    Dim Title2 As String = "Học kỳ: " & trvLopKeHoach.Hoc_ky.ToString & " Năm học: " & trvLopKeHoach.Nam_hoc.ToString
                    Dim Title3 As String = "Học phần: " & trvLopKeHoach.Ten_mon.ToString
                    _NameReport = "BangKetQuaDiemQuaTrinhHocPhanThucHanhTinChiNhieuLop"
                    Call TaoBaoCaoBangKetQuaDiemHocPhan(Me.C1Report1, 2790, 6034, 360, 360, _NameReport, _table, Title1, Title2, Title3, _dtThanhPhan)
                End If

                _frmReportView = New frmReportView
                _frmReportView.mReportName = _NameReport
                _frmReportView.ShowDialog(Me.C1Report1, False)
            Else
                ThongBao("Bạn phải chọn học phần trước", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class
