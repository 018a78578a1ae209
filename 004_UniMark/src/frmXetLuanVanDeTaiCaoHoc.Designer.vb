<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetLuanVanDeTaiCaoHoc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetLuanVanDeTaiCaoHoc))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdCapNhatDeTai = New System.Windows.Forms.ToolStripButton()
        Me.cmdImportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdQuanLyHoiDong = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.TabXetLuanVan = New System.Windows.Forms.TabControl()
        Me.TabDeTai = New System.Windows.Forms.TabPage()
        Me.chkAllKhoaLuan = New System.Windows.Forms.CheckBox()
        Me.labSo_sv_DA_KL = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdViewDeTai = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_xet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten_huong_dan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Don_vi_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_giao_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_bao_ve1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Duyet_huong_dan = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Duyet_phan_bien = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPhanHoiDong = New System.Windows.Forms.TabPage()
        Me.btnSave_hoan_thanh = New System.Windows.Forms.Button()
        Me.btnDelete_sinh_vien = New System.Windows.Forms.Button()
        Me.btnAdd_sinh_vien = New System.Windows.Forms.Button()
        Me.labSo_sv_DaPhan_detai = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkAllBaoVe = New System.Windows.Forms.CheckBox()
        Me.grdViewSinhVienDaPhanHoiDong = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoan_thanh_sua_chua = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grdViewSinhVienChuaPhanHoiDong = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.labSo_sv_ChuaPhan_detai = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grdViewHoiDong = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_bao_ve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkAllTN = New System.Windows.Forms.CheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbLan_thu = New System.Windows.Forms.ComboBox()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.ToolStrip.SuspendLayout()
        Me.TabXetLuanVan.SuspendLayout()
        Me.TabDeTai.SuspendLayout()
        CType(Me.grdViewDeTai, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPhanHoiDong.SuspendLayout()
        CType(Me.grdViewSinhVienDaPhanHoiDong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewSinhVienChuaPhanHoiDong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewHoiDong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdCapNhatDeTai, Me.cmdImportExcel, Me.cmdQuanLyHoiDong, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdCapNhatDeTai
        '
        Me.cmdCapNhatDeTai.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdCapNhatDeTai, "cmdCapNhatDeTai")
        Me.cmdCapNhatDeTai.Name = "cmdCapNhatDeTai"
        '
        'cmdImportExcel
        '
        Me.cmdImportExcel.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdImportExcel, "cmdImportExcel")
        Me.cmdImportExcel.Name = "cmdImportExcel"
        '
        'cmdQuanLyHoiDong
        '
        Me.cmdQuanLyHoiDong.Image = My.Resources.Resources.sign_up
        resources.ApplyResources(Me.cmdQuanLyHoiDong, "cmdQuanLyHoiDong")
        Me.cmdQuanLyHoiDong.Name = "cmdQuanLyHoiDong"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'TabXetLuanVan
        '
        resources.ApplyResources(Me.TabXetLuanVan, "TabXetLuanVan")
        Me.TabXetLuanVan.Controls.Add(Me.TabDeTai)
        Me.TabXetLuanVan.Controls.Add(Me.TabPhanHoiDong)
        Me.TabXetLuanVan.Name = "TabXetLuanVan"
        Me.TabXetLuanVan.SelectedIndex = 0
        '
        'TabDeTai
        '
        Me.TabDeTai.Controls.Add(Me.chkAllKhoaLuan)
        Me.TabDeTai.Controls.Add(Me.labSo_sv_DA_KL)
        Me.TabDeTai.Controls.Add(Me.Label4)
        Me.TabDeTai.Controls.Add(Me.grdViewDeTai)
        resources.ApplyResources(Me.TabDeTai, "TabDeTai")
        Me.TabDeTai.Name = "TabDeTai"
        Me.TabDeTai.UseVisualStyleBackColor = True
        '
        'chkAllKhoaLuan
        '
        resources.ApplyResources(Me.chkAllKhoaLuan, "chkAllKhoaLuan")
        Me.chkAllKhoaLuan.Name = "chkAllKhoaLuan"
        Me.chkAllKhoaLuan.UseVisualStyleBackColor = True
        '
        'labSo_sv_DA_KL
        '
        resources.ApplyResources(Me.labSo_sv_DA_KL, "labSo_sv_DA_KL")
        Me.labSo_sv_DA_KL.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv_DA_KL.Name = "labSo_sv_DA_KL"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'grdViewDeTai
        '
        Me.grdViewDeTai.AllowUserToAddRows = False
        Me.grdViewDeTai.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDeTai, "grdViewDeTai")
        Me.grdViewDeTai.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDeTai.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTai.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDeTai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Lan_xet, Me.Ten_de_tai, Me.Ho_ten_huong_dan1, Me.Don_vi_cong_tac, Me.Ngay_giao_de_tai, Me.Ngay_bao_ve1, Me.Duyet_huong_dan, Me.Duyet_phan_bien, Me.Ghi_chu, Me.CreateUserName, Me.CreateDate})
        Me.grdViewDeTai.Name = "grdViewDeTai"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTai.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle10
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        Me.Ma_sv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        Me.Ngay_sinh.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        Me.Ten_lop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Lan_xet
        '
        Me.Lan_xet.DataPropertyName = "Lan_xet"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_xet.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Lan_xet, "Lan_xet")
        Me.Lan_xet.Name = "Lan_xet"
        Me.Lan_xet.ReadOnly = True
        Me.Lan_xet.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ten_de_tai
        '
        Me.Ten_de_tai.DataPropertyName = "Ten_de_tai"
        resources.ApplyResources(Me.Ten_de_tai, "Ten_de_tai")
        Me.Ten_de_tai.Name = "Ten_de_tai"
        '
        'Ho_ten_huong_dan1
        '
        Me.Ho_ten_huong_dan1.DataPropertyName = "Ho_ten_huong_dan1"
        resources.ApplyResources(Me.Ho_ten_huong_dan1, "Ho_ten_huong_dan1")
        Me.Ho_ten_huong_dan1.Name = "Ho_ten_huong_dan1"
        '
        'Don_vi_cong_tac
        '
        Me.Don_vi_cong_tac.DataPropertyName = "Don_vi_cong_tac"
        resources.ApplyResources(Me.Don_vi_cong_tac, "Don_vi_cong_tac")
        Me.Don_vi_cong_tac.Name = "Don_vi_cong_tac"
        '
        'Ngay_giao_de_tai
        '
        Me.Ngay_giao_de_tai.DataPropertyName = "Ngay_giao_de_tai"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Format = "dd/MM/yyyy"
        Me.Ngay_giao_de_tai.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Ngay_giao_de_tai, "Ngay_giao_de_tai")
        Me.Ngay_giao_de_tai.Name = "Ngay_giao_de_tai"
        Me.Ngay_giao_de_tai.ReadOnly = True
        '
        'Ngay_bao_ve1
        '
        Me.Ngay_bao_ve1.DataPropertyName = "Ngay_bao_ve"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "dd/MM/yyyy"
        Me.Ngay_bao_ve1.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Ngay_bao_ve1, "Ngay_bao_ve1")
        Me.Ngay_bao_ve1.Name = "Ngay_bao_ve1"
        Me.Ngay_bao_ve1.ReadOnly = True
        '
        'Duyet_huong_dan
        '
        Me.Duyet_huong_dan.DataPropertyName = "Duyet_huong_dan"
        resources.ApplyResources(Me.Duyet_huong_dan, "Duyet_huong_dan")
        Me.Duyet_huong_dan.Name = "Duyet_huong_dan"
        Me.Duyet_huong_dan.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Duyet_huong_dan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Duyet_phan_bien
        '
        Me.Duyet_phan_bien.DataPropertyName = "Duyet_phan_bien"
        resources.ApplyResources(Me.Duyet_phan_bien, "Duyet_phan_bien")
        Me.Duyet_phan_bien.Name = "Duyet_phan_bien"
        Me.Duyet_phan_bien.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Duyet_phan_bien.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        Me.Ghi_chu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreateUserName.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreateDate.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        '
        'TabPhanHoiDong
        '
        Me.TabPhanHoiDong.Controls.Add(Me.btnSave_hoan_thanh)
        Me.TabPhanHoiDong.Controls.Add(Me.btnDelete_sinh_vien)
        Me.TabPhanHoiDong.Controls.Add(Me.btnAdd_sinh_vien)
        Me.TabPhanHoiDong.Controls.Add(Me.labSo_sv_DaPhan_detai)
        Me.TabPhanHoiDong.Controls.Add(Me.Label2)
        Me.TabPhanHoiDong.Controls.Add(Me.chkAllBaoVe)
        Me.TabPhanHoiDong.Controls.Add(Me.grdViewSinhVienDaPhanHoiDong)
        Me.TabPhanHoiDong.Controls.Add(Me.grdViewSinhVienChuaPhanHoiDong)
        Me.TabPhanHoiDong.Controls.Add(Me.labSo_sv_ChuaPhan_detai)
        Me.TabPhanHoiDong.Controls.Add(Me.Label12)
        Me.TabPhanHoiDong.Controls.Add(Me.grdViewHoiDong)
        Me.TabPhanHoiDong.Controls.Add(Me.chkAllTN)
        resources.ApplyResources(Me.TabPhanHoiDong, "TabPhanHoiDong")
        Me.TabPhanHoiDong.Name = "TabPhanHoiDong"
        Me.TabPhanHoiDong.UseVisualStyleBackColor = True
        '
        'btnSave_hoan_thanh
        '
        resources.ApplyResources(Me.btnSave_hoan_thanh, "btnSave_hoan_thanh")
        Me.btnSave_hoan_thanh.BackColor = System.Drawing.Color.Transparent
        Me.btnSave_hoan_thanh.ForeColor = System.Drawing.Color.Black
        Me.btnSave_hoan_thanh.Image = My.Resources.Resources.Save
        Me.btnSave_hoan_thanh.Name = "btnSave_hoan_thanh"
        Me.btnSave_hoan_thanh.UseVisualStyleBackColor = False
        '
        'btnDelete_sinh_vien
        '
        resources.ApplyResources(Me.btnDelete_sinh_vien, "btnDelete_sinh_vien")
        Me.btnDelete_sinh_vien.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete_sinh_vien.ForeColor = System.Drawing.Color.Black
        Me.btnDelete_sinh_vien.Image = My.Resources.Resources.Delete
        Me.btnDelete_sinh_vien.Name = "btnDelete_sinh_vien"
        Me.btnDelete_sinh_vien.UseVisualStyleBackColor = False
        '
        'btnAdd_sinh_vien
        '
        resources.ApplyResources(Me.btnAdd_sinh_vien, "btnAdd_sinh_vien")
        Me.btnAdd_sinh_vien.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd_sinh_vien.ForeColor = System.Drawing.Color.Black
        Me.btnAdd_sinh_vien.Image = My.Resources.Resources.Add
        Me.btnAdd_sinh_vien.Name = "btnAdd_sinh_vien"
        Me.btnAdd_sinh_vien.UseVisualStyleBackColor = False
        '
        'labSo_sv_DaPhan_detai
        '
        resources.ApplyResources(Me.labSo_sv_DaPhan_detai, "labSo_sv_DaPhan_detai")
        Me.labSo_sv_DaPhan_detai.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv_DaPhan_detai.Name = "labSo_sv_DaPhan_detai"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'chkAllBaoVe
        '
        resources.ApplyResources(Me.chkAllBaoVe, "chkAllBaoVe")
        Me.chkAllBaoVe.Name = "chkAllBaoVe"
        Me.chkAllBaoVe.UseVisualStyleBackColor = True
        '
        'grdViewSinhVienDaPhanHoiDong
        '
        Me.grdViewSinhVienDaPhanHoiDong.AllowUserToAddRows = False
        Me.grdViewSinhVienDaPhanHoiDong.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewSinhVienDaPhanHoiDong, "grdViewSinhVienDaPhanHoiDong")
        Me.grdViewSinhVienDaPhanHoiDong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewSinhVienDaPhanHoiDong.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewSinhVienDaPhanHoiDong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdViewSinhVienDaPhanHoiDong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.Hoan_thanh_sua_chua})
        Me.grdViewSinhVienDaPhanHoiDong.Name = "grdViewSinhVienDaPhanHoiDong"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewSinhVienDaPhanHoiDong.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn7.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Hoan_thanh_sua_chua
        '
        Me.Hoan_thanh_sua_chua.DataPropertyName = "Hoan_thanh_sua_chua"
        resources.ApplyResources(Me.Hoan_thanh_sua_chua, "Hoan_thanh_sua_chua")
        Me.Hoan_thanh_sua_chua.Name = "Hoan_thanh_sua_chua"
        Me.Hoan_thanh_sua_chua.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Hoan_thanh_sua_chua.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'grdViewSinhVienChuaPhanHoiDong
        '
        Me.grdViewSinhVienChuaPhanHoiDong.AllowUserToAddRows = False
        Me.grdViewSinhVienChuaPhanHoiDong.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewSinhVienChuaPhanHoiDong, "grdViewSinhVienChuaPhanHoiDong")
        Me.grdViewSinhVienChuaPhanHoiDong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewSinhVienChuaPhanHoiDong.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewSinhVienChuaPhanHoiDong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdViewSinhVienChuaPhanHoiDong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.grdViewSinhVienChuaPhanHoiDong.Name = "grdViewSinhVienChuaPhanHoiDong"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewSinhVienChuaPhanHoiDong.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'labSo_sv_ChuaPhan_detai
        '
        resources.ApplyResources(Me.labSo_sv_ChuaPhan_detai, "labSo_sv_ChuaPhan_detai")
        Me.labSo_sv_ChuaPhan_detai.BackColor = System.Drawing.Color.Transparent
        Me.labSo_sv_ChuaPhan_detai.Name = "labSo_sv_ChuaPhan_detai"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'grdViewHoiDong
        '
        Me.grdViewHoiDong.AllowUserToAddRows = False
        Me.grdViewHoiDong.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewHoiDong, "grdViewHoiDong")
        Me.grdViewHoiDong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewHoiDong.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHoiDong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.grdViewHoiDong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.Ngay_bao_ve})
        Me.grdViewHoiDong.Name = "grdViewHoiDong"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHoiDong.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ten_hoi_dong"
        Me.DataGridViewTextBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ngay_bao_ve
        '
        Me.Ngay_bao_ve.DataPropertyName = "Ngay_bao_ve"
        resources.ApplyResources(Me.Ngay_bao_ve, "Ngay_bao_ve")
        Me.Ngay_bao_ve.Name = "Ngay_bao_ve"
        '
        'chkAllTN
        '
        resources.ApplyResources(Me.chkAllTN, "chkAllTN")
        Me.chkAllTN.Name = "chkAllTN"
        Me.chkAllTN.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'cmbNam_hoc
        '
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.FormattingEnabled = True
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'cmbLan_thu
        '
        resources.ApplyResources(Me.cmbLan_thu, "cmbLan_thu")
        Me.cmbLan_thu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thu.FormattingEnabled = True
        Me.cmbLan_thu.Items.AddRange(New Object() {resources.GetString("cmbLan_thu.Items"), resources.GetString("cmbLan_thu.Items1"), resources.GetString("cmbLan_thu.Items2"), resources.GetString("cmbLan_thu.Items3"), resources.GetString("cmbLan_thu.Items4"), resources.GetString("cmbLan_thu.Items5"), resources.GetString("cmbLan_thu.Items6"), resources.GetString("cmbLan_thu.Items7"), resources.GetString("cmbLan_thu.Items8"), resources.GetString("cmbLan_thu.Items9")})
        Me.cmbLan_thu.Name = "cmbLan_thu"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmXetLuanVanDeTaiCaoHoc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbLan_thu)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TabXetLuanVan)
        Me.KeyPreview = True
        Me.Name = "frmXetLuanVanDeTaiCaoHoc"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabXetLuanVan.ResumeLayout(False)
        Me.TabDeTai.ResumeLayout(False)
        Me.TabDeTai.PerformLayout()
        CType(Me.grdViewDeTai, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPhanHoiDong.ResumeLayout(False)
        Me.TabPhanHoiDong.PerformLayout()
        CType(Me.grdViewSinhVienDaPhanHoiDong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewSinhVienChuaPhanHoiDong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewHoiDong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdCapNhatDeTai As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabXetLuanVan As System.Windows.Forms.TabControl
    Friend WithEvents TabDeTai As System.Windows.Forms.TabPage
    Friend WithEvents grdViewDeTai As System.Windows.Forms.DataGridView
    Friend WithEvents TabPhanHoiDong As System.Windows.Forms.TabPage
    Friend WithEvents labSo_sv_DA_KL As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents cmbLan_thu As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAllKhoaLuan As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllTN As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewHoiDong As System.Windows.Forms.DataGridView
    Friend WithEvents labSo_sv_ChuaPhan_detai As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grdViewSinhVienChuaPhanHoiDong As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_bao_ve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdViewSinhVienDaPhanHoiDong As System.Windows.Forms.DataGridView
    Friend WithEvents chkAllBaoVe As System.Windows.Forms.CheckBox
    Friend WithEvents labSo_sv_DaPhan_detai As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDelete_sinh_vien As System.Windows.Forms.Button
    Friend WithEvents btnAdd_sinh_vien As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdQuanLyHoiDong As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoan_thanh_sua_chua As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnSave_hoan_thanh As System.Windows.Forms.Button
    Friend WithEvents cmdImportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_huong_dan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_vi_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_giao_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_bao_ve1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Duyet_huong_dan As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Duyet_phan_bien As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
