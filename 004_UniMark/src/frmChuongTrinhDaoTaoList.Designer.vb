<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChuongTrinhDaoTaoList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChuongTrinhDaoTaoList))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCTDT = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAdd_mon = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAdd_mon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThaythe_mon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete_mon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCong_thuc_mon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHocPhanTuongDuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHocPhanAnhXa = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGanLopHoc = New System.Windows.Forms.ToolStripButton()
        Me.cmdLogicMonHoc = New System.Windows.Forms.ToolStripButton()
        Me.cmdNhomTuChon = New System.Windows.Forms.ToolStripButton()
        Me.cmdMonChungChi = New System.Windows.Forms.ToolStripButton()
        Me.cmdSoSanh = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_Ky = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_KThuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmbID_khoa = New System.Windows.Forms.ComboBox()
        Me.cmbID_he = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbKhoa_hoc = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbID_chuyen_nganh = New System.Windows.Forms.ComboBox()
        Me.lblChuyen_nganh = New System.Windows.Forms.Label()
        Me.grdViewCTDT = New System.Windows.Forms.DataGridView()
        Me.ID_dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi_dinh_muc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_Ky_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdViewCTDTChiTiet = New System.Windows.Forms.DataGridView()
        Me.cmbKien_thuc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTong_so_mon = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.cmbKy_thu = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtKy_hieu = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTen_mon = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewCTDT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewCTDTChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdCTDT, Me.cmdAdd_mon, Me.cmdGanLopHoc, Me.cmdLogicMonHoc, Me.cmdNhomTuChon, Me.cmdMonChungChi, Me.cmdSoSanh, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCTDT
        '
        Me.cmdCTDT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdd, Me.mnuCopy, Me.mnuImport, Me.mnuDelete})
        Me.cmdCTDT.Image = My.Resources.Resources.ChuongTrinhDaoTao
        resources.ApplyResources(Me.cmdCTDT, "cmdCTDT")
        Me.cmdCTDT.Name = "cmdCTDT"
        '
        'mnuAdd
        '
        Me.mnuAdd.Image = My.Resources.Resources.Add
        Me.mnuAdd.Name = "mnuAdd"
        resources.ApplyResources(Me.mnuAdd, "mnuAdd")
        '
        'mnuCopy
        '
        Me.mnuCopy.Image = My.Resources.Resources.CauHinh
        Me.mnuCopy.Name = "mnuCopy"
        resources.ApplyResources(Me.mnuCopy, "mnuCopy")
        '
        'mnuImport
        '
        Me.mnuImport.Image = My.Resources.Resources.Import
        Me.mnuImport.Name = "mnuImport"
        resources.ApplyResources(Me.mnuImport, "mnuImport")
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = My.Resources.Resources.Delete
        Me.mnuDelete.Name = "mnuDelete"
        resources.ApplyResources(Me.mnuDelete, "mnuDelete")
        '
        'cmdAdd_mon
        '
        Me.cmdAdd_mon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdd_mon, Me.mnuThaythe_mon, Me.mnuDelete_mon, Me.mnuCong_thuc_mon, Me.mnuHocPhanTuongDuong, Me.mnuHocPhanAnhXa})
        Me.cmdAdd_mon.Image = My.Resources.Resources.DanhMuc
        resources.ApplyResources(Me.cmdAdd_mon, "cmdAdd_mon")
        Me.cmdAdd_mon.Name = "cmdAdd_mon"
        '
        'mnuAdd_mon
        '
        Me.mnuAdd_mon.Image = My.Resources.Resources.Add
        Me.mnuAdd_mon.Name = "mnuAdd_mon"
        resources.ApplyResources(Me.mnuAdd_mon, "mnuAdd_mon")
        '
        'mnuThaythe_mon
        '
        Me.mnuThaythe_mon.Image = My.Resources.Resources.CauHinh
        Me.mnuThaythe_mon.Name = "mnuThaythe_mon"
        resources.ApplyResources(Me.mnuThaythe_mon, "mnuThaythe_mon")
        '
        'mnuDelete_mon
        '
        Me.mnuDelete_mon.Image = My.Resources.Resources.Delete
        Me.mnuDelete_mon.Name = "mnuDelete_mon"
        resources.ApplyResources(Me.mnuDelete_mon, "mnuDelete_mon")
        '
        'mnuCong_thuc_mon
        '
        Me.mnuCong_thuc_mon.Image = My.Resources.Resources.Import
        Me.mnuCong_thuc_mon.Name = "mnuCong_thuc_mon"
        resources.ApplyResources(Me.mnuCong_thuc_mon, "mnuCong_thuc_mon")
        '
        'mnuHocPhanTuongDuong
        '
        Me.mnuHocPhanTuongDuong.Image = My.Resources.Resources.ChuyenLop
        Me.mnuHocPhanTuongDuong.Name = "mnuHocPhanTuongDuong"
        resources.ApplyResources(Me.mnuHocPhanTuongDuong, "mnuHocPhanTuongDuong")
        '
        'mnuHocPhanAnhXa
        '
        Me.mnuHocPhanAnhXa.Image = My.Resources.Resources.DoiChieuDuLieu
        Me.mnuHocPhanAnhXa.Name = "mnuHocPhanAnhXa"
        resources.ApplyResources(Me.mnuHocPhanAnhXa, "mnuHocPhanAnhXa")
        '
        'cmdGanLopHoc
        '
        Me.cmdGanLopHoc.Image = My.Resources.Resources.ChuyenLop
        resources.ApplyResources(Me.cmdGanLopHoc, "cmdGanLopHoc")
        Me.cmdGanLopHoc.Name = "cmdGanLopHoc"
        '
        'cmdLogicMonHoc
        '
        Me.cmdLogicMonHoc.Image = My.Resources.Resources.ThongKe
        resources.ApplyResources(Me.cmdLogicMonHoc, "cmdLogicMonHoc")
        Me.cmdLogicMonHoc.Name = "cmdLogicMonHoc"
        '
        'cmdNhomTuChon
        '
        Me.cmdNhomTuChon.Image = My.Resources.Resources.NhapTruong
        resources.ApplyResources(Me.cmdNhomTuChon, "cmdNhomTuChon")
        Me.cmdNhomTuChon.Name = "cmdNhomTuChon"
        '
        'cmdMonChungChi
        '
        Me.cmdMonChungChi.Image = My.Resources.Resources.ToChucThi
        resources.ApplyResources(Me.cmdMonChungChi, "cmdMonChungChi")
        Me.cmdMonChungChi.Name = "cmdMonChungChi"
        '
        'cmdSoSanh
        '
        Me.cmdSoSanh.Image = My.Resources.Resources.Search
        resources.ApplyResources(Me.cmdSoSanh, "cmdSoSanh")
        Me.cmdSoSanh.Name = "cmdSoSanh"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_Ky, Me.cmdPrint_KThuc})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_Ky
        '
        Me.cmdPrint_Ky.Image = My.Resources.Resources.Print
        Me.cmdPrint_Ky.Name = "cmdPrint_Ky"
        resources.ApplyResources(Me.cmdPrint_Ky, "cmdPrint_Ky")
        '
        'cmdPrint_KThuc
        '
        Me.cmdPrint_KThuc.Image = My.Resources.Resources.Print
        Me.cmdPrint_KThuc.Name = "cmdPrint_KThuc"
        resources.ApplyResources(Me.cmdPrint_KThuc, "cmdPrint_KThuc")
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
        'cmbID_khoa
        '
        Me.cmbID_khoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_khoa, "cmbID_khoa")
        Me.cmbID_khoa.Name = "cmbID_khoa"
        '
        'cmbID_he
        '
        Me.cmbID_he.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_he, "cmbID_he")
        Me.cmbID_he.Name = "cmbID_he"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'cmbKhoa_hoc
        '
        Me.cmbKhoa_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKhoa_hoc, "cmbKhoa_hoc")
        Me.cmbKhoa_hoc.Name = "cmbKhoa_hoc"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmbID_chuyen_nganh
        '
        resources.ApplyResources(Me.cmbID_chuyen_nganh, "cmbID_chuyen_nganh")
        Me.cmbID_chuyen_nganh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbID_chuyen_nganh.Name = "cmbID_chuyen_nganh"
        '
        'lblChuyen_nganh
        '
        Me.lblChuyen_nganh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblChuyen_nganh, "lblChuyen_nganh")
        Me.lblChuyen_nganh.ForeColor = System.Drawing.Color.Black
        Me.lblChuyen_nganh.Name = "lblChuyen_nganh"
        '
        'grdViewCTDT
        '
        Me.grdViewCTDT.AllowUserToAddRows = False
        Me.grdViewCTDT.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewCTDT, "grdViewCTDT")
        Me.grdViewCTDT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdViewCTDT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewCTDT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_dt, Me.Ten_he, Me.Ten_khoa, Me.Khoa_hoc, Me.Ten_chuyen_nganh, Me.So_tin_chi, Me.So_tin_chi_dinh_muc, Me.So_Ky_hoc, Me.So})
        Me.grdViewCTDT.Name = "grdViewCTDT"
        Me.grdViewCTDT.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        '
        'ID_dt
        '
        Me.ID_dt.DataPropertyName = "ID_dt"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID_dt.DefaultCellStyle = DataGridViewCellStyle13
        Me.ID_dt.FillWeight = 10.0!
        resources.ApplyResources(Me.ID_dt, "ID_dt")
        Me.ID_dt.Name = "ID_dt"
        Me.ID_dt.ReadOnly = True
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        resources.ApplyResources(Me.Ten_he, "Ten_he")
        Me.Ten_he.Name = "Ten_he"
        Me.Ten_he.ReadOnly = True
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoa_hoc.DefaultCellStyle = DataGridViewCellStyle14
        Me.Khoa_hoc.FillWeight = 50.0!
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        Me.Khoa_hoc.ReadOnly = True
        '
        'Ten_chuyen_nganh
        '
        Me.Ten_chuyen_nganh.DataPropertyName = "Ten_chuyen_nganh"
        resources.ApplyResources(Me.Ten_chuyen_nganh, "Ten_chuyen_nganh")
        Me.Ten_chuyen_nganh.Name = "Ten_chuyen_nganh"
        Me.Ten_chuyen_nganh.ReadOnly = True
        '
        'So_tin_chi
        '
        Me.So_tin_chi.DataPropertyName = "So_tin_chi"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi.DefaultCellStyle = DataGridViewCellStyle15
        Me.So_tin_chi.FillWeight = 50.0!
        resources.ApplyResources(Me.So_tin_chi, "So_tin_chi")
        Me.So_tin_chi.Name = "So_tin_chi"
        Me.So_tin_chi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'So_tin_chi_dinh_muc
        '
        Me.So_tin_chi_dinh_muc.DataPropertyName = "So_tin_chi_dinh_muc"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi_dinh_muc.DefaultCellStyle = DataGridViewCellStyle16
        Me.So_tin_chi_dinh_muc.FillWeight = 80.0!
        resources.ApplyResources(Me.So_tin_chi_dinh_muc, "So_tin_chi_dinh_muc")
        Me.So_tin_chi_dinh_muc.Name = "So_tin_chi_dinh_muc"
        '
        'So_Ky_hoc
        '
        Me.So_Ky_hoc.DataPropertyName = "So_Ky_hoc"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_Ky_hoc.DefaultCellStyle = DataGridViewCellStyle17
        Me.So_Ky_hoc.FillWeight = 80.0!
        resources.ApplyResources(Me.So_Ky_hoc, "So_Ky_hoc")
        Me.So_Ky_hoc.Name = "So_Ky_hoc"
        '
        'So
        '
        Me.So.DataPropertyName = "So"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So.DefaultCellStyle = DataGridViewCellStyle18
        Me.So.FillWeight = 80.0!
        resources.ApplyResources(Me.So, "So")
        Me.So.Name = "So"
        Me.So.ReadOnly = True
        '
        'grdViewCTDTChiTiet
        '
        Me.grdViewCTDTChiTiet.AllowUserToAddRows = False
        Me.grdViewCTDTChiTiet.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewCTDTChiTiet, "grdViewCTDTChiTiet")
        Me.grdViewCTDTChiTiet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewCTDTChiTiet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewCTDTChiTiet.Name = "grdViewCTDTChiTiet"
        Me.grdViewCTDTChiTiet.ShowCellErrors = False
        Me.grdViewCTDTChiTiet.ShowCellToolTips = False
        '
        'cmbKien_thuc
        '
        Me.cmbKien_thuc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKien_thuc, "cmbKien_thuc")
        Me.cmbKien_thuc.Name = "cmbKien_thuc"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'txtTong_so_mon
        '
        resources.ApplyResources(Me.txtTong_so_mon, "txtTong_so_mon")
        Me.txtTong_so_mon.BackColor = System.Drawing.Color.Transparent
        Me.txtTong_so_mon.ForeColor = System.Drawing.Color.Maroon
        Me.txtTong_so_mon.Name = "txtTong_so_mon"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'cmbKy_thu
        '
        Me.cmbKy_thu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKy_thu, "cmbKy_thu")
        Me.cmbKy_thu.Items.AddRange(New Object() {resources.GetString("cmbKy_thu.Items"), resources.GetString("cmbKy_thu.Items1"), resources.GetString("cmbKy_thu.Items2"), resources.GetString("cmbKy_thu.Items3"), resources.GetString("cmbKy_thu.Items4"), resources.GetString("cmbKy_thu.Items5"), resources.GetString("cmbKy_thu.Items6"), resources.GetString("cmbKy_thu.Items7"), resources.GetString("cmbKy_thu.Items8"), resources.GetString("cmbKy_thu.Items9"), resources.GetString("cmbKy_thu.Items10"), resources.GetString("cmbKy_thu.Items11"), resources.GetString("cmbKy_thu.Items12")})
        Me.cmbKy_thu.Name = "cmbKy_thu"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'txtKy_hieu
        '
        resources.ApplyResources(Me.txtKy_hieu, "txtKy_hieu")
        Me.txtKy_hieu.Name = "txtKy_hieu"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Name = "Label9"
        '
        'txtTen_mon
        '
        resources.ApplyResources(Me.txtTen_mon, "txtTen_mon")
        Me.txtTen_mon.Name = "txtTen_mon"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Name = "Label10"
        '
        'frmChuongTrinhDaoTaoList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbKy_thu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTong_so_mon)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.cmbKien_thuc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grdViewCTDTChiTiet)
        Me.Controls.Add(Me.grdViewCTDT)
        Me.Controls.Add(Me.cmbID_chuyen_nganh)
        Me.Controls.Add(Me.lblChuyen_nganh)
        Me.Controls.Add(Me.cmbID_khoa)
        Me.Controls.Add(Me.cmbID_he)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbKhoa_hoc)
        Me.Controls.Add(Me.Label7)
        Me.KeyPreview = True
        Me.Name = "frmChuongTrinhDaoTaoList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewCTDT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewCTDTChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbID_khoa As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID_he As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbKhoa_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbID_chuyen_nganh As System.Windows.Forms.ComboBox
    Friend WithEvents lblChuyen_nganh As System.Windows.Forms.Label
    Friend WithEvents grdViewCTDT As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewCTDTChiTiet As System.Windows.Forms.DataGridView
    Friend WithEvents cmbKien_thuc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTong_so_mon As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents cmdLogicMonHoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCTDT As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdAdd_mon As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAdd_mon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete_mon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdGanLopHoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNhomTuChon As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_Ky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_KThuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbKy_thu As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mnuThaythe_mon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtKy_hieu As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents cmdMonChungChi As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuCong_thuc_mon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHocPhanTuongDuong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHocPhanAnhXa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSoSanh As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ID_dt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi_dinh_muc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_Ky_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
