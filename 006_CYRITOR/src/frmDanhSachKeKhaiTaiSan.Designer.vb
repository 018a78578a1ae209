<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachKeKhaiTaiSan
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
    Me.components = New System.ComponentModel.Container()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
    Me.uiPanelDonViPhongBan = New Janus.Windows.UI.Dock.UIPanel()
    Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
    Me.DonViPhongBan = New CYRITOR.DonViPhongBan()
    Me.uiPanelTruongHienThi = New Janus.Windows.UI.Dock.UIPanel()
    Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
    Me.TruongHienThi = New CYRITOR.TruongHienThi()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
    Me.cmdUpdate = New System.Windows.Forms.ToolStripDropDownButton()
    Me.cmdAdd = New System.Windows.Forms.ToolStripMenuItem()
    Me.cmdDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.cmdView = New System.Windows.Forms.ToolStripButton()
    Me.cmdPrint_ = New System.Windows.Forms.ToolStripDropDownButton()
    Me.cmdPrint_DSCB = New System.Windows.Forms.ToolStripMenuItem()
    Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
    Me.cmdClose = New System.Windows.Forms.ToolStripButton()
    Me.grdViewDanhSachCanBo = New System.Windows.Forms.DataGridView()
    Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.Ma_can_bo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Gioi_tinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ten_phong_ban = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ho_khau_thuong_tru = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Ke_khai_tai_san = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.Ghi_chu_ke_khai_tai_san = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.cmbTrang_thai_lam_viec = New System.Windows.Forms.ComboBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtHo_ten = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.cmbLoai_hop_dong = New System.Windows.Forms.ComboBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.NhanSuHienThiNhanh = New CYRITOR.NhanSuHienThiNhanh()
    Me.ThongKeNamNu = New CYRITOR.ThongKeNamNu()
    Me.DataGridView1 = New System.Windows.Forms.DataGridView()
    Me.chkAll = New System.Windows.Forms.CheckBox()
    Me.cmbKeKhaiTaiSan = New System.Windows.Forms.ComboBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cmbChuc_vu_bo_nhiem = New System.Windows.Forms.ComboBox()
    Me.Label9 = New System.Windows.Forms.Label()
    CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.uiPanelDonViPhongBan, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.uiPanelDonViPhongBan.SuspendLayout()
    Me.uiPanel0Container.SuspendLayout()
    CType(Me.uiPanelTruongHienThi, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.uiPanelTruongHienThi.SuspendLayout()
    Me.uiPanel1Container.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    CType(Me.grdViewDanhSachCanBo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'UiPanelManager1
    '
    Me.UiPanelManager1.ContainerControl = Me
    Me.UiPanelManager1.PanelPadding.Bottom = 0
    Me.UiPanelManager1.PanelPadding.Left = 0
    Me.UiPanelManager1.PanelPadding.Right = 0
    Me.UiPanelManager1.PanelPadding.Top = 0
    Me.UiPanelManager1.TabbedMdi = True
    Me.UiPanelManager1.TabbedMdiSettings.GroupOrientation = Janus.Windows.UI.Dock.MdiGroupOrientation.Vertical
    Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.VS2005
    Me.uiPanelDonViPhongBan.Id = New System.Guid("3034349a-680b-4c9e-9685-218f678e961d")
    Me.UiPanelManager1.Panels.Add(Me.uiPanelDonViPhongBan)
    Me.uiPanelTruongHienThi.Id = New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17")
    Me.UiPanelManager1.Panels.Add(Me.uiPanelTruongHienThi)
    Me.UiPanelManager1.BeginPanelInfo()
    Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3034349a-680b-4c9e-9685-218f678e961d"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(300, 200), True)
    Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(250, 536), True)
    Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3034349a-680b-4c9e-9685-218f678e961d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
    Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("919ec899-6ba9-4254-9e2c-7b6b9c1fed17"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
    Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("28a37fa3-8fe8-402a-ba34-be356633cf64"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
    Me.UiPanelManager1.EndPanelInfo()
    '
    'uiPanelDonViPhongBan
    '
    Me.uiPanelDonViPhongBan.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
    Me.uiPanelDonViPhongBan.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
    Me.uiPanelDonViPhongBan.AllowResize = Janus.Windows.UI.InheritableBoolean.[False]
    Me.uiPanelDonViPhongBan.AutoHide = True
    Me.uiPanelDonViPhongBan.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
    Me.uiPanelDonViPhongBan.InnerContainer = Me.uiPanel0Container
    Me.uiPanelDonViPhongBan.Location = New System.Drawing.Point(0, 0)
    Me.uiPanelDonViPhongBan.Name = "uiPanelDonViPhongBan"
    Me.uiPanelDonViPhongBan.Size = New System.Drawing.Size(300, 200)
    Me.uiPanelDonViPhongBan.TabIndex = 4
    Me.uiPanelDonViPhongBan.Text = "Đơn vị - Phòng ban"
    '
    'uiPanel0Container
    '
    Me.uiPanel0Container.Controls.Add(Me.DonViPhongBan)
    Me.uiPanel0Container.Location = New System.Drawing.Point(1, 23)
    Me.uiPanel0Container.Name = "uiPanel0Container"
    Me.uiPanel0Container.Size = New System.Drawing.Size(294, 176)
    Me.uiPanel0Container.TabIndex = 0
    '
    'DonViPhongBan
    '
    Me.DonViPhongBan.Dock = System.Windows.Forms.DockStyle.Fill
    Me.DonViPhongBan.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.DonViPhongBan.Location = New System.Drawing.Point(0, 0)
    Me.DonViPhongBan.Name = "DonViPhongBan"
    Me.DonViPhongBan.Size = New System.Drawing.Size(294, 176)
    Me.DonViPhongBan.TabIndex = 1
    '
    'uiPanelTruongHienThi
    '
    Me.uiPanelTruongHienThi.AutoHide = True
    Me.uiPanelTruongHienThi.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
    Me.uiPanelTruongHienThi.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
    Me.uiPanelTruongHienThi.InnerContainer = Me.uiPanel1Container
    Me.uiPanelTruongHienThi.Location = New System.Drawing.Point(764, 25)
    Me.uiPanelTruongHienThi.Name = "uiPanelTruongHienThi"
    Me.uiPanelTruongHienThi.Size = New System.Drawing.Size(250, 536)
    Me.uiPanelTruongHienThi.TabIndex = 4
    Me.uiPanelTruongHienThi.Text = "Trường hiển thị"
    '
    'uiPanel1Container
    '
    Me.uiPanel1Container.Controls.Add(Me.TruongHienThi)
    Me.uiPanel1Container.Location = New System.Drawing.Point(5, 23)
    Me.uiPanel1Container.Name = "uiPanel1Container"
    Me.uiPanel1Container.Size = New System.Drawing.Size(244, 512)
    Me.uiPanel1Container.TabIndex = 0
    '
    'TruongHienThi
    '
    Me.TruongHienThi.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TruongHienThi.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.TruongHienThi.Location = New System.Drawing.Point(0, 0)
    Me.TruongHienThi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.TruongHienThi.Name = "TruongHienThi"
    Me.TruongHienThi.Size = New System.Drawing.Size(244, 512)
    Me.TruongHienThi.TabIndex = 0
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdUpdate, Me.cmdView, Me.cmdPrint_, Me.cmdExcel, Me.cmdClose})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
    Me.ToolStrip1.Size = New System.Drawing.Size(1023, 25)
    Me.ToolStrip1.TabIndex = 24
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'cmdSearch
    '
    Me.cmdSearch.Font = New System.Drawing.Font("Arial", 10.0!)
    Me.cmdSearch.Image = Global.CYRITOR.My.Resources.Resources.search_pointer
    Me.cmdSearch.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdSearch.Name = "cmdSearch"
    Me.cmdSearch.Size = New System.Drawing.Size(121, 22)
    Me.cmdSearch.Text = "Lọc danh sách"
    '
    'cmdUpdate
    '
    Me.cmdUpdate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdDelete})
    Me.cmdUpdate.Image = Global.CYRITOR.My.Resources.Resources.Edit
    Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdUpdate.Name = "cmdUpdate"
    Me.cmdUpdate.Size = New System.Drawing.Size(254, 22)
    Me.cmdUpdate.Text = "Cập nhật trạng thái kê khai tài sản"
    '
    'cmdAdd
    '
    Me.cmdAdd.Image = Global.CYRITOR.My.Resources.Resources.Edit
    Me.cmdAdd.Name = "cmdAdd"
    Me.cmdAdd.Size = New System.Drawing.Size(293, 22)
    Me.cmdAdd.Text = "Cập nhật trạng thái kê khai tài sản"
    '
    'cmdDelete
    '
    Me.cmdDelete.Image = Global.CYRITOR.My.Resources.Resources.Delete
    Me.cmdDelete.Name = "cmdDelete"
    Me.cmdDelete.Size = New System.Drawing.Size(293, 22)
    Me.cmdDelete.Text = "Xóa trạng thái kê khai tài sản"
    '
    'cmdView
    '
    Me.cmdView.Image = Global.CYRITOR.My.Resources.Resources.HosoSV
    Me.cmdView.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdView.Name = "cmdView"
    Me.cmdView.Size = New System.Drawing.Size(95, 22)
    Me.cmdView.Text = "Xem hồ sơ"
    '
    'cmdPrint_
    '
    Me.cmdPrint_.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_DSCB})
    Me.cmdPrint_.Image = Global.CYRITOR.My.Resources.Resources.Print
    Me.cmdPrint_.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdPrint_.Name = "cmdPrint_"
    Me.cmdPrint_.Size = New System.Drawing.Size(103, 22)
    Me.cmdPrint_.Text = "In báo cáo"
    '
    'cmdPrint_DSCB
    '
    Me.cmdPrint_DSCB.Image = Global.CYRITOR.My.Resources.Resources.Print
    Me.cmdPrint_DSCB.Name = "cmdPrint_DSCB"
    Me.cmdPrint_DSCB.Size = New System.Drawing.Size(203, 22)
    Me.cmdPrint_DSCB.Text = "1.Danh sách cán bộ"
    '
    'cmdExcel
    '
    Me.cmdExcel.Image = Global.CYRITOR.My.Resources.Resources.Excel
    Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdExcel.Name = "cmdExcel"
    Me.cmdExcel.Size = New System.Drawing.Size(92, 22)
    Me.cmdExcel.Text = "Xuất excel"
    '
    'cmdClose
    '
    Me.cmdClose.Image = Global.CYRITOR.My.Resources.Resources.Close
    Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.Size = New System.Drawing.Size(65, 22)
    Me.cmdClose.Text = "Thoát"
    '
    'grdViewDanhSachCanBo
    '
    Me.grdViewDanhSachCanBo.AllowUserToAddRows = False
    Me.grdViewDanhSachCanBo.AllowUserToDeleteRows = False
    Me.grdViewDanhSachCanBo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.grdViewDanhSachCanBo.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.grdViewDanhSachCanBo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdViewDanhSachCanBo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.grdViewDanhSachCanBo.ColumnHeadersHeight = 40
    Me.grdViewDanhSachCanBo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_can_bo, Me.Ho_ten, Me.Ngay_sinh, Me.Gioi_tinh, Me.Ten_phong_ban, Me.Ho_khau_thuong_tru, Me.Ke_khai_tai_san, Me.Ghi_chu_ke_khai_tai_san})
    Me.grdViewDanhSachCanBo.Location = New System.Drawing.Point(27, 87)
    Me.grdViewDanhSachCanBo.Name = "grdViewDanhSachCanBo"
    Me.grdViewDanhSachCanBo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.grdViewDanhSachCanBo.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
    Me.grdViewDanhSachCanBo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
    Me.grdViewDanhSachCanBo.Size = New System.Drawing.Size(970, 354)
    Me.grdViewDanhSachCanBo.TabIndex = 25
    '
    'Chon
    '
    Me.Chon.DataPropertyName = "Chon"
    Me.Chon.FalseValue = "0"
    Me.Chon.HeaderText = "Chọn"
    Me.Chon.MinimumWidth = 60
    Me.Chon.Name = "Chon"
    Me.Chon.TrueValue = "1"
    Me.Chon.Width = 60
    '
    'Ma_can_bo
    '
    Me.Ma_can_bo.DataPropertyName = "Ma_can_bo"
    Me.Ma_can_bo.HeaderText = "Mã cán bộ"
    Me.Ma_can_bo.Name = "Ma_can_bo"
    Me.Ma_can_bo.Width = 80
    '
    'Ho_ten
    '
    Me.Ho_ten.DataPropertyName = "Ho_ten"
    Me.Ho_ten.HeaderText = "Họ tên"
    Me.Ho_ten.MinimumWidth = 170
    Me.Ho_ten.Name = "Ho_ten"
    Me.Ho_ten.ReadOnly = True
    Me.Ho_ten.Width = 170
    '
    'Ngay_sinh
    '
    Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle3.Format = "dd/MM/yyyy"
    Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle3
    Me.Ngay_sinh.HeaderText = "Ngày sinh"
    Me.Ngay_sinh.MinimumWidth = 50
    Me.Ngay_sinh.Name = "Ngay_sinh"
    Me.Ngay_sinh.ReadOnly = True
    Me.Ngay_sinh.Width = 80
    '
    'Gioi_tinh
    '
    Me.Gioi_tinh.DataPropertyName = "Gioi_tinh"
    DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    Me.Gioi_tinh.DefaultCellStyle = DataGridViewCellStyle4
    Me.Gioi_tinh.HeaderText = "Giới tính"
    Me.Gioi_tinh.MinimumWidth = 20
    Me.Gioi_tinh.Name = "Gioi_tinh"
    Me.Gioi_tinh.ReadOnly = True
    Me.Gioi_tinh.Width = 40
    '
    'Ten_phong_ban
    '
    Me.Ten_phong_ban.DataPropertyName = "Ten_phong_ban"
    Me.Ten_phong_ban.HeaderText = "Phòng ban"
    Me.Ten_phong_ban.Name = "Ten_phong_ban"
    Me.Ten_phong_ban.ReadOnly = True
    Me.Ten_phong_ban.Width = 120
    '
    'Ho_khau_thuong_tru
    '
    Me.Ho_khau_thuong_tru.DataPropertyName = "Ho_khau_thuong_tru"
    Me.Ho_khau_thuong_tru.HeaderText = "Hộ khẩu thường trú"
    Me.Ho_khau_thuong_tru.Name = "Ho_khau_thuong_tru"
    Me.Ho_khau_thuong_tru.Width = 200
    '
    'Ke_khai_tai_san
    '
    Me.Ke_khai_tai_san.DataPropertyName = "Ke_khai_tai_san"
    Me.Ke_khai_tai_san.FalseValue = "0"
    Me.Ke_khai_tai_san.HeaderText = "Có kê khai tài sản"
    Me.Ke_khai_tai_san.MinimumWidth = 100
    Me.Ke_khai_tai_san.Name = "Ke_khai_tai_san"
    Me.Ke_khai_tai_san.ReadOnly = True
    Me.Ke_khai_tai_san.TrueValue = "1"
    '
    'Ghi_chu_ke_khai_tai_san
    '
    Me.Ghi_chu_ke_khai_tai_san.DataPropertyName = "Ghi_chu_ke_khai_tai_san"
    Me.Ghi_chu_ke_khai_tai_san.HeaderText = "Ghi chú kê khai tài sản"
    Me.Ghi_chu_ke_khai_tai_san.MinimumWidth = 150
    Me.Ghi_chu_ke_khai_tai_san.Name = "Ghi_chu_ke_khai_tai_san"
    Me.Ghi_chu_ke_khai_tai_san.Width = 150
    '
    'cmbTrang_thai_lam_viec
    '
    Me.cmbTrang_thai_lam_viec.Items.AddRange(New Object() {"Đang làm việc", "Nghỉ sinh", "Nghỉ không lương", "Nghỉ chế độ", "Chọn tất cả"})
    Me.cmbTrang_thai_lam_viec.Location = New System.Drawing.Point(419, 30)
    Me.cmbTrang_thai_lam_viec.Name = "cmbTrang_thai_lam_viec"
    Me.cmbTrang_thai_lam_viec.Size = New System.Drawing.Size(122, 24)
    Me.cmbTrang_thai_lam_viec.TabIndex = 119
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Location = New System.Drawing.Point(280, 31)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(133, 23)
    Me.Label7.TabIndex = 118
    Me.Label7.Text = "Trạng thái làm việc:"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtHo_ten
    '
    Me.txtHo_ten.Location = New System.Drawing.Point(146, 32)
    Me.txtHo_ten.MaxLength = 100
    Me.txtHo_ten.Name = "txtHo_ten"
    Me.txtHo_ten.Size = New System.Drawing.Size(128, 23)
    Me.txtHo_ten.TabIndex = 117
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Location = New System.Drawing.Point(33, 30)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(107, 24)
    Me.Label6.TabIndex = 116
    Me.Label6.Text = "Tìm mã, họ tên:"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbLoai_hop_dong
    '
    Me.cmbLoai_hop_dong.Items.AddRange(New Object() {"Biên chế", "Hợp đồng dài hạn", "Hợp đồng ngắn hạn", "Chọn tất cả"})
    Me.cmbLoai_hop_dong.Location = New System.Drawing.Point(617, 30)
    Me.cmbLoai_hop_dong.Name = "cmbLoai_hop_dong"
    Me.cmbLoai_hop_dong.Size = New System.Drawing.Size(125, 24)
    Me.cmbLoai_hop_dong.TabIndex = 362
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Location = New System.Drawing.Point(546, 31)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(65, 23)
    Me.Label3.TabIndex = 361
    Me.Label3.Text = "Loại HĐ:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'NhanSuHienThiNhanh
    '
    Me.NhanSuHienThiNhanh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.NhanSuHienThiNhanh.BackColor = System.Drawing.Color.Transparent
    Me.NhanSuHienThiNhanh.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.NhanSuHienThiNhanh.Location = New System.Drawing.Point(31, 447)
    Me.NhanSuHienThiNhanh.Name = "NhanSuHienThiNhanh"
    Me.NhanSuHienThiNhanh.Size = New System.Drawing.Size(966, 113)
    Me.NhanSuHienThiNhanh.TabIndex = 363
    '
    'ThongKeNamNu
    '
    Me.ThongKeNamNu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ThongKeNamNu.BackColor = System.Drawing.Color.Transparent
    Me.ThongKeNamNu.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.ThongKeNamNu.Location = New System.Drawing.Point(751, 30)
    Me.ThongKeNamNu.Margin = New System.Windows.Forms.Padding(0)
    Me.ThongKeNamNu.Name = "ThongKeNamNu"
    Me.ThongKeNamNu.Size = New System.Drawing.Size(245, 24)
    Me.ThongKeNamNu.TabIndex = 364
    '
    'DataGridView1
    '
    Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView1.Location = New System.Drawing.Point(301, 216)
    Me.DataGridView1.Name = "DataGridView1"
    Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
    Me.DataGridView1.TabIndex = 367
    '
    'chkAll
    '
    Me.chkAll.AutoSize = True
    Me.chkAll.BackColor = System.Drawing.Color.Transparent
    Me.chkAll.Location = New System.Drawing.Point(74, 61)
    Me.chkAll.Name = "chkAll"
    Me.chkAll.Size = New System.Drawing.Size(100, 20)
    Me.chkAll.TabIndex = 368
    Me.chkAll.Text = "Chọn tất cả"
    Me.chkAll.UseVisualStyleBackColor = False
    '
    'cmbKeKhaiTaiSan
    '
    Me.cmbKeKhaiTaiSan.Items.AddRange(New Object() {"Có kê khai", "Không kê khai", "Chọn tất cả"})
    Me.cmbKeKhaiTaiSan.Location = New System.Drawing.Point(419, 57)
    Me.cmbKeKhaiTaiSan.Name = "cmbKeKhaiTaiSan"
    Me.cmbKeKhaiTaiSan.Size = New System.Drawing.Size(122, 24)
    Me.cmbKeKhaiTaiSan.TabIndex = 370
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Location = New System.Drawing.Point(228, 58)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(185, 23)
    Me.Label1.TabIndex = 369
    Me.Label1.Text = "Trạng thái kê khai tài sản: "
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbChuc_vu_bo_nhiem
    '
    Me.cmbChuc_vu_bo_nhiem.Items.AddRange(New Object() {"Trưởng phòng", "Phó phòng"})
    Me.cmbChuc_vu_bo_nhiem.Location = New System.Drawing.Point(617, 58)
    Me.cmbChuc_vu_bo_nhiem.Name = "cmbChuc_vu_bo_nhiem"
    Me.cmbChuc_vu_bo_nhiem.Size = New System.Drawing.Size(135, 24)
    Me.cmbChuc_vu_bo_nhiem.TabIndex = 372
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Location = New System.Drawing.Point(542, 59)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(69, 23)
    Me.Label9.TabIndex = 371
    Me.Label9.Text = "Chức vụ:"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'frmDanhSachKeKhaiTaiSan
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.ClientSize = New System.Drawing.Size(1023, 561)
    Me.Controls.Add(Me.cmbChuc_vu_bo_nhiem)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.cmbKeKhaiTaiSan)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.chkAll)
    Me.Controls.Add(Me.ThongKeNamNu)
    Me.Controls.Add(Me.NhanSuHienThiNhanh)
    Me.Controls.Add(Me.cmbLoai_hop_dong)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.cmbTrang_thai_lam_viec)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.txtHo_ten)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.grdViewDanhSachCanBo)
    Me.Controls.Add(Me.DataGridView1)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.Name = "frmDanhSachKeKhaiTaiSan"
    Me.Text = "Danh sách nhân sự kê khai tài sản"
    CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.uiPanelDonViPhongBan, System.ComponentModel.ISupportInitialize).EndInit()
    Me.uiPanelDonViPhongBan.ResumeLayout(False)
    Me.uiPanel0Container.ResumeLayout(False)
    CType(Me.uiPanelTruongHienThi, System.ComponentModel.ISupportInitialize).EndInit()
    Me.uiPanelTruongHienThi.ResumeLayout(False)
    Me.uiPanel1Container.ResumeLayout(False)
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    CType(Me.grdViewDanhSachCanBo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents uiPanelDonViPhongBan As Janus.Windows.UI.Dock.UIPanel
  Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents cmdView As System.Windows.Forms.ToolStripButton
  Friend WithEvents cmdPrint_ As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents cmdPrint_DSCB As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
  Friend WithEvents grdViewDanhSachCanBo As System.Windows.Forms.DataGridView
  Friend WithEvents uiPanelTruongHienThi As Janus.Windows.UI.Dock.UIPanel
  Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
  Friend WithEvents cmbTrang_thai_lam_viec As System.Windows.Forms.ComboBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents DonViPhongBan As CYRITOR.DonViPhongBan
  Friend WithEvents TruongHienThi As CYRITOR.TruongHienThi
  Friend WithEvents cmbLoai_hop_dong As System.Windows.Forms.ComboBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
  Friend WithEvents NhanSuHienThiNhanh As CYRITOR.NhanSuHienThiNhanh
  Public WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
  Friend WithEvents ThongKeNamNu As CYRITOR.ThongKeNamNu
  Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
  Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
  Friend WithEvents chkAll As System.Windows.Forms.CheckBox
  Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents Ma_can_bo As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ten_phong_ban As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ho_khau_thuong_tru As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Ke_khai_tai_san As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents Ghi_chu_ke_khai_tai_san As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents cmbKeKhaiTaiSan As System.Windows.Forms.ComboBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cmbChuc_vu_bo_nhiem As System.Windows.Forms.ComboBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
