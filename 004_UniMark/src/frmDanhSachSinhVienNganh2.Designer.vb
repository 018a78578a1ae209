<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachSinhVienNganh2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachSinhVienNganh2))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdLocDanhSach = New System.Windows.Forms.ToolStripButton()
        Me.cmdNganh2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdThemNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdXoaNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNgungNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdHocTiepNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdXetSinhVienDangkyOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDanhSachDuDKHocNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdChuyenChuongTrinhDaoTaoMoi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdChuyenDiem = New System.Windows.Forms.ToolStripButton()
        Me.cmdXemDiemNganh2 = New System.Windows.Forms.ToolStripButton()
        Me.cmdIn_ds = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintChiTiet = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintTonghop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewSinhVienNganh2 = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_QD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_QD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.labSo_ban_ghi = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.HeKhoaKhoaNganh2 = New UniMark.HeKhoaKhoaNganh2()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewSinhVienNganh2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLocDanhSach, Me.cmdNganh2, Me.cmdChuyenDiem, Me.cmdXemDiemNganh2, Me.cmdIn_ds, Me.cmbExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdLocDanhSach
        '
        Me.cmdLocDanhSach.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdLocDanhSach, "cmdLocDanhSach")
        Me.cmdLocDanhSach.Name = "cmdLocDanhSach"
        '
        'cmdNganh2
        '
        Me.cmdNganh2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThemNganh2, Me.cmdXoaNganh2, Me.cmdNgungNganh2, Me.cmdHocTiepNganh2, Me.cmdXetSinhVienDangkyOnline, Me.cmdDanhSachDuDKHocNganh2, Me.cmdChuyenChuongTrinhDaoTaoMoi})
        Me.cmdNganh2.Image = My.Resources.Resources.sign_up
        resources.ApplyResources(Me.cmdNganh2, "cmdNganh2")
        Me.cmdNganh2.Name = "cmdNganh2"
        '
        'cmdThemNganh2
        '
        Me.cmdThemNganh2.Image = My.Resources.Resources.Add
        Me.cmdThemNganh2.Name = "cmdThemNganh2"
        resources.ApplyResources(Me.cmdThemNganh2, "cmdThemNganh2")
        '
        'cmdXoaNganh2
        '
        Me.cmdXoaNganh2.Image = My.Resources.Resources.Delete
        Me.cmdXoaNganh2.Name = "cmdXoaNganh2"
        resources.ApplyResources(Me.cmdXoaNganh2, "cmdXoaNganh2")
        '
        'cmdNgungNganh2
        '
        Me.cmdNgungNganh2.Image = My.Resources.Resources.Remove
        Me.cmdNgungNganh2.Name = "cmdNgungNganh2"
        resources.ApplyResources(Me.cmdNgungNganh2, "cmdNgungNganh2")
        '
        'cmdHocTiepNganh2
        '
        Me.cmdHocTiepNganh2.Image = My.Resources.Resources.NhapTruong
        Me.cmdHocTiepNganh2.Name = "cmdHocTiepNganh2"
        resources.ApplyResources(Me.cmdHocTiepNganh2, "cmdHocTiepNganh2")
        '
        'cmdXetSinhVienDangkyOnline
        '
        Me.cmdXetSinhVienDangkyOnline.Image = My.Resources.Resources.ok
        Me.cmdXetSinhVienDangkyOnline.Name = "cmdXetSinhVienDangkyOnline"
        resources.ApplyResources(Me.cmdXetSinhVienDangkyOnline, "cmdXetSinhVienDangkyOnline")
        '
        'cmdDanhSachDuDKHocNganh2
        '
        Me.cmdDanhSachDuDKHocNganh2.Image = My.Resources.Resources.CauHinh
        Me.cmdDanhSachDuDKHocNganh2.Name = "cmdDanhSachDuDKHocNganh2"
        resources.ApplyResources(Me.cmdDanhSachDuDKHocNganh2, "cmdDanhSachDuDKHocNganh2")
        '
        'cmdChuyenChuongTrinhDaoTaoMoi
        '
        Me.cmdChuyenChuongTrinhDaoTaoMoi.Image = My.Resources.Resources.setting
        Me.cmdChuyenChuongTrinhDaoTaoMoi.Name = "cmdChuyenChuongTrinhDaoTaoMoi"
        resources.ApplyResources(Me.cmdChuyenChuongTrinhDaoTaoMoi, "cmdChuyenChuongTrinhDaoTaoMoi")
        '
        'cmdChuyenDiem
        '
        Me.cmdChuyenDiem.Image = My.Resources.Resources.DoiChieuDuLieu
        resources.ApplyResources(Me.cmdChuyenDiem, "cmdChuyenDiem")
        Me.cmdChuyenDiem.Name = "cmdChuyenDiem"
        '
        'cmdXemDiemNganh2
        '
        Me.cmdXemDiemNganh2.Image = My.Resources.Resources.QuaTrinhDiem
        resources.ApplyResources(Me.cmdXemDiemNganh2, "cmdXemDiemNganh2")
        Me.cmdXemDiemNganh2.Name = "cmdXemDiemNganh2"
        '
        'cmdIn_ds
        '
        Me.cmdIn_ds.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintChiTiet, Me.cmdPrintTonghop})
        Me.cmdIn_ds.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdIn_ds, "cmdIn_ds")
        Me.cmdIn_ds.Name = "cmdIn_ds"
        '
        'cmdPrintChiTiet
        '
        Me.cmdPrintChiTiet.Image = My.Resources.Resources.Print
        Me.cmdPrintChiTiet.Name = "cmdPrintChiTiet"
        resources.ApplyResources(Me.cmdPrintChiTiet, "cmdPrintChiTiet")
        '
        'cmdPrintTonghop
        '
        Me.cmdPrintTonghop.Image = My.Resources.Resources.Print
        Me.cmdPrintTonghop.Name = "cmdPrintTonghop"
        resources.ApplyResources(Me.cmdPrintTonghop, "cmdPrintTonghop")
        '
        'cmbExcel
        '
        Me.cmbExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmbExcel, "cmbExcel")
        Me.cmbExcel.Name = "cmbExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewSinhVienNganh2
        '
        Me.grdViewSinhVienNganh2.AllowUserToAddRows = False
        Me.grdViewSinhVienNganh2.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewSinhVienNganh2, "grdViewSinhVienNganh2")
        Me.grdViewSinhVienNganh2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewSinhVienNganh2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_nganh1, Me.Chuyen_nganh1, Me.Ten_nganh2, Me.Chuyen_nganh2, Me.Khoa_hoc2, Me.Hoc_ky, Me.Nam_hoc, Me.So_QD, Me.Ngay_QD})
        Me.grdViewSinhVienNganh2.Name = "grdViewSinhVienNganh2"
        Me.grdViewSinhVienNganh2.ShowCellErrors = False
        Me.grdViewSinhVienNganh2.ShowCellToolTips = False
        Me.grdViewSinhVienNganh2.ShowRowErrors = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle16
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle17
        Me.Ngay_sinh.Frozen = True
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle18
        Me.Ten_lop.Frozen = True
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_nganh1
        '
        Me.Ten_nganh1.DataPropertyName = "Ten_nganh1"
        resources.ApplyResources(Me.Ten_nganh1, "Ten_nganh1")
        Me.Ten_nganh1.Name = "Ten_nganh1"
        '
        'Chuyen_nganh1
        '
        Me.Chuyen_nganh1.DataPropertyName = "Chuyen_nganh1"
        resources.ApplyResources(Me.Chuyen_nganh1, "Chuyen_nganh1")
        Me.Chuyen_nganh1.Name = "Chuyen_nganh1"
        '
        'Ten_nganh2
        '
        Me.Ten_nganh2.DataPropertyName = "Ten_nganh2"
        resources.ApplyResources(Me.Ten_nganh2, "Ten_nganh2")
        Me.Ten_nganh2.Name = "Ten_nganh2"
        Me.Ten_nganh2.ReadOnly = True
        '
        'Chuyen_nganh2
        '
        Me.Chuyen_nganh2.DataPropertyName = "Chuyen_nganh2"
        resources.ApplyResources(Me.Chuyen_nganh2, "Chuyen_nganh2")
        Me.Chuyen_nganh2.Name = "Chuyen_nganh2"
        '
        'Khoa_hoc2
        '
        Me.Khoa_hoc2.DataPropertyName = "Khoa_hoc2"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoa_hoc2.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Khoa_hoc2, "Khoa_hoc2")
        Me.Khoa_hoc2.Name = "Khoa_hoc2"
        '
        'Hoc_ky
        '
        Me.Hoc_ky.DataPropertyName = "Hoc_ky"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Hoc_ky, "Hoc_ky")
        Me.Hoc_ky.Name = "Hoc_ky"
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Nam_hoc"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
        Me.Nam_hoc.Name = "Nam_hoc"
        '
        'So_QD
        '
        Me.So_QD.DataPropertyName = "So_QD"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_QD.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.So_QD, "So_QD")
        Me.So_QD.Name = "So_QD"
        '
        'Ngay_QD
        '
        Me.Ngay_QD.DataPropertyName = "Ngay_QD"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_QD.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Ngay_QD, "Ngay_QD")
        Me.Ngay_QD.Name = "Ngay_QD"
        '
        'cmbHien_thi
        '
        Me.cmbHien_thi.DropDownHeight = 200
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.DropDownWidth = 300
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2"), resources.GetString("cmbHien_thi.Items3"), resources.GetString("cmbHien_thi.Items4")})
        Me.cmbHien_thi.Name = "cmbHien_thi"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'labSo_ban_ghi
        '
        resources.ApplyResources(Me.labSo_ban_ghi, "labSo_ban_ghi")
        Me.labSo_ban_ghi.BackColor = System.Drawing.Color.Transparent
        Me.labSo_ban_ghi.Name = "labSo_ban_ghi"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaNganh2
        '
        resources.ApplyResources(Me.HeKhoaKhoaNganh2, "HeKhoaKhoaNganh2")
        Me.HeKhoaKhoaNganh2.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaNganh2.Name = "HeKhoaKhoaNganh2"
        '
        'frmDanhSachSinhVienNganh2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.HeKhoaKhoaNganh2)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grdViewSinhVienNganh2)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDanhSachSinhVienNganh2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewSinhVienNganh2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewSinhVienNganh2 As System.Windows.Forms.DataGridView
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdLocDanhSach As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNganh2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdThemNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdXoaNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdNgungNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdHocTiepNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeKhoaKhoaNganh2 As UniMark.HeKhoaKhoaNganh2
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdChuyenDiem As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXemDiemNganh2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmbExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXetSinhVienDangkyOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_QD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdIn_ds As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintTonghop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDanhSachDuDKHocNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdChuyenChuongTrinhDaoTaoMoi As System.Windows.Forms.ToolStripMenuItem
End Class
