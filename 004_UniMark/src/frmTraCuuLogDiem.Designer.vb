<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTraCuuLogDiem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTraCuuLogDiem))
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewDiemThanhPhan = New System.Windows.Forms.DataGridView()
        Me.Chon2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky_tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiemTP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_cu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyUserName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyDate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.labSo_ban_ghi = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbLoaiSuKien = New System.Windows.Forms.ComboBox()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.labSo_ban_ghi1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grdViewDiemThi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thi_cu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDiemThanhPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiemThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = Global.UniMark.My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewDiemThanhPhan
        '
        Me.grdViewDiemThanhPhan.AllowUserToAddRows = False
        Me.grdViewDiemThanhPhan.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiemThanhPhan, "grdViewDiemThanhPhan")
        Me.grdViewDiemThanhPhan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiemThanhPhan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon2, Me.Ma_sv2, Me.Ho_ten2, Me.Ten_lop2, Me.Ten_mon1, Me.Ten_thanh_phan, Me.Hoc_ky_tp, Me.Nam_hoc_tp, Me.DiemTP, Me.Diem_cu, Me.CreateUserName1, Me.ModifyUserName1, Me.CreateDate1, Me.ModifyDate1})
        Me.grdViewDiemThanhPhan.Name = "grdViewDiemThanhPhan"
        '
        'Chon2
        '
        Me.Chon2.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon2, "Chon2")
        Me.Chon2.Name = "Chon2"
        Me.Chon2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ma_sv2
        '
        Me.Ma_sv2.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv2.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.Ma_sv2, "Ma_sv2")
        Me.Ma_sv2.Name = "Ma_sv2"
        Me.Ma_sv2.ReadOnly = True
        '
        'Ho_ten2
        '
        Me.Ho_ten2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten2, "Ho_ten2")
        Me.Ho_ten2.Name = "Ho_ten2"
        Me.Ho_ten2.ReadOnly = True
        '
        'Ten_lop2
        '
        Me.Ten_lop2.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop2.DefaultCellStyle = DataGridViewCellStyle42
        resources.ApplyResources(Me.Ten_lop2, "Ten_lop2")
        Me.Ten_lop2.Name = "Ten_lop2"
        Me.Ten_lop2.ReadOnly = True
        '
        'Ten_mon1
        '
        Me.Ten_mon1.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.Ten_mon1, "Ten_mon1")
        Me.Ten_mon1.Name = "Ten_mon1"
        Me.Ten_mon1.ReadOnly = True
        '
        'Ten_thanh_phan
        '
        Me.Ten_thanh_phan.DataPropertyName = "Ten_thanh_phan"
        resources.ApplyResources(Me.Ten_thanh_phan, "Ten_thanh_phan")
        Me.Ten_thanh_phan.Name = "Ten_thanh_phan"
        '
        'Hoc_ky_tp
        '
        Me.Hoc_ky_tp.DataPropertyName = "Hoc_ky_tp"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky_tp.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.Hoc_ky_tp, "Hoc_ky_tp")
        Me.Hoc_ky_tp.Name = "Hoc_ky_tp"
        '
        'Nam_hoc_tp
        '
        Me.Nam_hoc_tp.DataPropertyName = "Nam_hoc_tp"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc_tp.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.Nam_hoc_tp, "Nam_hoc_tp")
        Me.Nam_hoc_tp.Name = "Nam_hoc_tp"
        '
        'DiemTP
        '
        Me.DiemTP.DataPropertyName = "Diem"
        resources.ApplyResources(Me.DiemTP, "DiemTP")
        Me.DiemTP.Name = "DiemTP"
        '
        'Diem_cu
        '
        Me.Diem_cu.DataPropertyName = "Diem_cu"
        resources.ApplyResources(Me.Diem_cu, "Diem_cu")
        Me.Diem_cu.Name = "Diem_cu"
        '
        'CreateUserName1
        '
        Me.CreateUserName1.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName1, "CreateUserName1")
        Me.CreateUserName1.Name = "CreateUserName1"
        '
        'ModifyUserName1
        '
        Me.ModifyUserName1.DataPropertyName = "ModifyUserName"
        resources.ApplyResources(Me.ModifyUserName1, "ModifyUserName1")
        Me.ModifyUserName1.Name = "ModifyUserName1"
        '
        'CreateDate1
        '
        Me.CreateDate1.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate1, "CreateDate1")
        Me.CreateDate1.Name = "CreateDate1"
        '
        'ModifyDate1
        '
        Me.ModifyDate1.DataPropertyName = "ModifyDate"
        resources.ApplyResources(Me.ModifyDate1, "ModifyDate1")
        Me.ModifyDate1.Name = "ModifyDate1"
        '
        'labSo_ban_ghi
        '
        Me.labSo_ban_ghi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.labSo_ban_ghi, "labSo_ban_ghi")
        Me.labSo_ban_ghi.Name = "labSo_ban_ghi"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'cmbLoaiSuKien
        '
        resources.ApplyResources(Me.cmbLoaiSuKien, "cmbLoaiSuKien")
        Me.cmbLoaiSuKien.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoaiSuKien.Items.AddRange(New Object() {resources.GetString("cmbLoaiSuKien.Items"), resources.GetString("cmbLoaiSuKien.Items1"), resources.GetString("cmbLoaiSuKien.Items2")})
        Me.cmbLoaiSuKien.Name = "cmbLoaiSuKien"
        '
        'cmbID_mon
        '
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.Name = "cmbID_mon"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'labSo_ban_ghi1
        '
        Me.labSo_ban_ghi1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.labSo_ban_ghi1, "labSo_ban_ghi1")
        Me.labSo_ban_ghi1.Name = "labSo_ban_ghi1"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'grdViewDiemThi
        '
        Me.grdViewDiemThi.AllowUserToAddRows = False
        Me.grdViewDiemThi.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiemThi, "grdViewDiemThi")
        Me.grdViewDiemThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiemThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Hoc_ky, Me.Nam_hoc, Me.Lan_thi, Me.Diem_thi, Me.Diem_thi_cu, Me.CreateUserName, Me.ModifyUserName, Me.CreateDate, Me.ModifyDate})
        Me.grdViewDiemThi.Name = "grdViewDiemThi"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'Hoc_ky
        '
        Me.Hoc_ky.DataPropertyName = "Hoc_ky"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky.DefaultCellStyle = DataGridViewCellStyle47
        resources.ApplyResources(Me.Hoc_ky, "Hoc_ky")
        Me.Hoc_ky.Name = "Hoc_ky"
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Nam_hoc"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc.DefaultCellStyle = DataGridViewCellStyle48
        resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
        Me.Nam_hoc.Name = "Nam_hoc"
        '
        'Lan_thi
        '
        Me.Lan_thi.DataPropertyName = "Lan_thi"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_thi.DefaultCellStyle = DataGridViewCellStyle49
        resources.ApplyResources(Me.Lan_thi, "Lan_thi")
        Me.Lan_thi.Name = "Lan_thi"
        '
        'Diem_thi
        '
        Me.Diem_thi.DataPropertyName = "Diem_thi"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_thi.DefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.Diem_thi, "Diem_thi")
        Me.Diem_thi.Name = "Diem_thi"
        '
        'Diem_thi_cu
        '
        Me.Diem_thi_cu.DataPropertyName = "Diem_thi_cu"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_thi_cu.DefaultCellStyle = DataGridViewCellStyle51
        resources.ApplyResources(Me.Diem_thi_cu, "Diem_thi_cu")
        Me.Diem_thi_cu.Name = "Diem_thi_cu"
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        '
        'ModifyUserName
        '
        Me.ModifyUserName.DataPropertyName = "ModifyUserName"
        resources.ApplyResources(Me.ModifyUserName, "ModifyUserName")
        Me.ModifyUserName.Name = "ModifyUserName"
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        '
        'ModifyDate
        '
        Me.ModifyDate.DataPropertyName = "ModifyDate"
        resources.ApplyResources(Me.ModifyDate, "ModifyDate")
        Me.ModifyDate.Name = "ModifyDate"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'txtMa_sv
        '
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'frmTraCuuLogDiem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grdViewDiemThi)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.labSo_ban_ghi1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbLoaiSuKien)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grdViewDiemThanhPhan)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmTraCuuLogDiem"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDiemThanhPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiemThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDiemThanhPhan As System.Windows.Forms.DataGridView
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbLoaiSuKien As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents labSo_ban_ghi1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents grdViewDiemThi As System.Windows.Forms.DataGridView
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thi_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky_tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiemTP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyUserName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyDate1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
