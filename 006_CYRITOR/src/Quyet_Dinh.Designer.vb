<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Quyet_Dinh
    Inherits System.Windows.Forms.UserControl

    'UserControl ghi đè bên dưới Dispose để dọn dẹp danh sách thành phần.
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

    'Bắt buộc đối với Trình thiết kế UserControl
    Private components As System.ComponentModel.IContainer

    'Ghi chú: Thủ tục dưới đây bắt buộc đối với trình thiết kế UserControl.
    'Có thể sửa đổi nó bằng cách sử dụng trình thiết kế UserControl.  
    'Đừng sửa đổi nó bằng trình soạn thảo mã.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdViewQuyetDinh = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ten_Loai_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nguoi_ky_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Don_vi_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Noi_dung_quyet_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tu_ngay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Den_ngay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_phong_ban_cu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_phong_ban_moi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trang_thai_lam_viec_cu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trang_thai_lam_viec_moi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtNguoi_ky_quyet_dinh = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbTrang_thai_lam_viec_moi = New System.Windows.Forms.ComboBox
        Me.cmbTrang_thai_lam_viec_cu = New System.Windows.Forms.ComboBox
        Me.cmbPhong_ban_moi = New System.Windows.Forms.ComboBox
        Me.cmbPhong_ban_cu = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.dtpNgay_quyet_dinh = New System.Windows.Forms.DateTimePicker
        Me.txtNoi_dung_quyet_dinh = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbLoai_quyet_dinh = New System.Windows.Forms.ComboBox
        Me.dtpDen_ngay = New System.Windows.Forms.DateTimePicker
        Me.dtpTu_ngay = New System.Windows.Forms.DateTimePicker
        Me.txtSo_quyet_dinh = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDon_vi_quyet_dinh = New System.Windows.Forms.TextBox
        Me.txtGhi_chu = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label
        CType(Me.grdViewQuyetDinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewQuyetDinh
        '
        Me.grdViewQuyetDinh.AllowUserToAddRows = False
        Me.grdViewQuyetDinh.AllowUserToDeleteRows = False
        Me.grdViewQuyetDinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewQuyetDinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuyetDinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.grdViewQuyetDinh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuyetDinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_Loai_quyet_dinh, Me.So_quyet_dinh, Me.Ngay_quyet_dinh, Me.Nguoi_ky_quyet_dinh, Me.Don_vi_quyet_dinh, Me.Noi_dung_quyet_dinh, Me.Tu_ngay, Me.Den_ngay, Me.Ten_phong_ban_cu, Me.Ten_phong_ban_moi, Me.Trang_thai_lam_viec_cu, Me.Trang_thai_lam_viec_moi, Me.Ghi_chu})
        Me.grdViewQuyetDinh.Location = New System.Drawing.Point(7, 54)
        Me.grdViewQuyetDinh.Name = "grdViewQuyetDinh"
        Me.grdViewQuyetDinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuyetDinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.grdViewQuyetDinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuyetDinh.Size = New System.Drawing.Size(1293, 577)
        Me.grdViewQuyetDinh.TabIndex = 1
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "0"
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "1"
        Me.Chon.Width = 50
        '
        'Ten_Loai_quyet_dinh
        '
        Me.Ten_Loai_quyet_dinh.DataPropertyName = "Ten_Loai_quyet_dinh"
        Me.Ten_Loai_quyet_dinh.HeaderText = "Loại quyết định"
        Me.Ten_Loai_quyet_dinh.Name = "Ten_Loai_quyet_dinh"
        Me.Ten_Loai_quyet_dinh.ReadOnly = True
        '
        'So_quyet_dinh
        '
        Me.So_quyet_dinh.DataPropertyName = "So_quyet_dinh"
        Me.So_quyet_dinh.HeaderText = "Số quyết định"
        Me.So_quyet_dinh.Name = "So_quyet_dinh"
        Me.So_quyet_dinh.ReadOnly = True
        '
        'Ngay_quyet_dinh
        '
        Me.Ngay_quyet_dinh.DataPropertyName = "Ngay_quyet_dinh"
        Me.Ngay_quyet_dinh.HeaderText = "Ngày quyết định"
        Me.Ngay_quyet_dinh.Name = "Ngay_quyet_dinh"
        Me.Ngay_quyet_dinh.ReadOnly = True
        '
        'Nguoi_ky_quyet_dinh
        '
        Me.Nguoi_ky_quyet_dinh.DataPropertyName = "Nguoi_ky_quyet_dinh"
        Me.Nguoi_ky_quyet_dinh.HeaderText = "Người ký quyết định"
        Me.Nguoi_ky_quyet_dinh.Name = "Nguoi_ky_quyet_dinh"
        Me.Nguoi_ky_quyet_dinh.ReadOnly = True
        '
        'Don_vi_quyet_dinh
        '
        Me.Don_vi_quyet_dinh.DataPropertyName = "Don_vi_quyet_dinh"
        Me.Don_vi_quyet_dinh.HeaderText = "Đơn vị quyết định"
        Me.Don_vi_quyet_dinh.Name = "Don_vi_quyet_dinh"
        Me.Don_vi_quyet_dinh.ReadOnly = True
        '
        'Noi_dung_quyet_dinh
        '
        Me.Noi_dung_quyet_dinh.DataPropertyName = "Noi_dung_quyet_dinh"
        Me.Noi_dung_quyet_dinh.HeaderText = "Nội dung quyết định"
        Me.Noi_dung_quyet_dinh.Name = "Noi_dung_quyet_dinh"
        Me.Noi_dung_quyet_dinh.ReadOnly = True
        '
        'Tu_ngay
        '
        Me.Tu_ngay.DataPropertyName = "Tu_ngay"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tu_ngay.DefaultCellStyle = DataGridViewCellStyle27
        Me.Tu_ngay.HeaderText = "Từ ngày"
        Me.Tu_ngay.Name = "Tu_ngay"
        Me.Tu_ngay.ReadOnly = True
        Me.Tu_ngay.Width = 95
        '
        'Den_ngay
        '
        Me.Den_ngay.DataPropertyName = "Den_ngay"
        Me.Den_ngay.HeaderText = "Đến ngày"
        Me.Den_ngay.Name = "Den_ngay"
        Me.Den_ngay.ReadOnly = True
        Me.Den_ngay.Width = 95
        '
        'Ten_phong_ban_cu
        '
        Me.Ten_phong_ban_cu.DataPropertyName = "Ten_phong_ban_cu"
        Me.Ten_phong_ban_cu.HeaderText = "Phòng ban cũ"
        Me.Ten_phong_ban_cu.Name = "Ten_phong_ban_cu"
        Me.Ten_phong_ban_cu.ReadOnly = True
        Me.Ten_phong_ban_cu.Width = 150
        '
        'Ten_phong_ban_moi
        '
        Me.Ten_phong_ban_moi.DataPropertyName = "Ten_phong_ban_moi"
        Me.Ten_phong_ban_moi.HeaderText = "Phòng ban mới"
        Me.Ten_phong_ban_moi.Name = "Ten_phong_ban_moi"
        Me.Ten_phong_ban_moi.ReadOnly = True
        Me.Ten_phong_ban_moi.Width = 150
        '
        'Trang_thai_lam_viec_cu
        '
        Me.Trang_thai_lam_viec_cu.DataPropertyName = "Trang_thai_lam_viec_cu"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Trang_thai_lam_viec_cu.DefaultCellStyle = DataGridViewCellStyle28
        Me.Trang_thai_lam_viec_cu.HeaderText = "Trạng thái làm việc cũ"
        Me.Trang_thai_lam_viec_cu.Name = "Trang_thai_lam_viec_cu"
        Me.Trang_thai_lam_viec_cu.ReadOnly = True
        Me.Trang_thai_lam_viec_cu.Width = 150
        '
        'Trang_thai_lam_viec_moi
        '
        Me.Trang_thai_lam_viec_moi.DataPropertyName = "Trang_thai_lam_viec_moi"
        Me.Trang_thai_lam_viec_moi.HeaderText = "Trạng thái làm việc mới"
        Me.Trang_thai_lam_viec_moi.Name = "Trang_thai_lam_viec_moi"
        Me.Trang_thai_lam_viec_moi.ReadOnly = True
        Me.Trang_thai_lam_viec_moi.Width = 200
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        Me.Ghi_chu.HeaderText = "Ghi chú"
        Me.Ghi_chu.Name = "Ghi_chu"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtNguoi_ky_quyet_dinh)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cmbTrang_thai_lam_viec_moi)
        Me.GroupBox1.Controls.Add(Me.cmbTrang_thai_lam_viec_cu)
        Me.GroupBox1.Controls.Add(Me.cmbPhong_ban_moi)
        Me.GroupBox1.Controls.Add(Me.cmbPhong_ban_cu)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_quyet_dinh)
        Me.GroupBox1.Controls.Add(Me.txtNoi_dung_quyet_dinh)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cmbLoai_quyet_dinh)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay)
        Me.GroupBox1.Controls.Add(Me.txtSo_quyet_dinh)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtDon_vi_quyet_dinh)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 637)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 211)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(430, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 23)
        Me.Label18.TabIndex = 360
        Me.Label18.Text = "(*)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNguoi_ky_quyet_dinh
        '
        Me.txtNguoi_ky_quyet_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_ky_quyet_dinh.Location = New System.Drawing.Point(149, 140)
        Me.txtNguoi_ky_quyet_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNguoi_ky_quyet_dinh.MaxLength = 200
        Me.txtNguoi_ky_quyet_dinh.Name = "txtNguoi_ky_quyet_dinh"
        Me.txtNguoi_ky_quyet_dinh.Size = New System.Drawing.Size(278, 23)
        Me.txtNguoi_ky_quyet_dinh.TabIndex = 358
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(5, 144)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 16)
        Me.Label17.TabIndex = 359
        Me.Label17.Text = "Người ký quyết định:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTrang_thai_lam_viec_moi
        '
        Me.cmbTrang_thai_lam_viec_moi.FormattingEnabled = True
        Me.cmbTrang_thai_lam_viec_moi.Items.AddRange(New Object() {"Nghỉ hưu", "Nghỉ việc", "Nghỉ thai sản", "Nghỉ việc tạm thời", "Thuyên chuyển", "Lên lương"})
        Me.cmbTrang_thai_lam_viec_moi.Location = New System.Drawing.Point(606, 140)
        Me.cmbTrang_thai_lam_viec_moi.Name = "cmbTrang_thai_lam_viec_moi"
        Me.cmbTrang_thai_lam_viec_moi.Size = New System.Drawing.Size(288, 24)
        Me.cmbTrang_thai_lam_viec_moi.TabIndex = 357
        '
        'cmbTrang_thai_lam_viec_cu
        '
        Me.cmbTrang_thai_lam_viec_cu.FormattingEnabled = True
        Me.cmbTrang_thai_lam_viec_cu.Items.AddRange(New Object() {"Nghỉ hưu", "Nghỉ việc", "Nghỉ thai sản", "Nghỉ việc tạm thời", "Thuyên chuyển", "Lên lương"})
        Me.cmbTrang_thai_lam_viec_cu.Location = New System.Drawing.Point(606, 108)
        Me.cmbTrang_thai_lam_viec_cu.Name = "cmbTrang_thai_lam_viec_cu"
        Me.cmbTrang_thai_lam_viec_cu.Size = New System.Drawing.Size(288, 24)
        Me.cmbTrang_thai_lam_viec_cu.TabIndex = 356
        '
        'cmbPhong_ban_moi
        '
        Me.cmbPhong_ban_moi.FormattingEnabled = True
        Me.cmbPhong_ban_moi.Items.AddRange(New Object() {"Nghỉ hưu", "Nghỉ việc", "Nghỉ thai sản", "Nghỉ việc tạm thời", "Thuyên chuyển", "Lên lương"})
        Me.cmbPhong_ban_moi.Location = New System.Drawing.Point(606, 79)
        Me.cmbPhong_ban_moi.Name = "cmbPhong_ban_moi"
        Me.cmbPhong_ban_moi.Size = New System.Drawing.Size(288, 24)
        Me.cmbPhong_ban_moi.TabIndex = 355
        '
        'cmbPhong_ban_cu
        '
        Me.cmbPhong_ban_cu.FormattingEnabled = True
        Me.cmbPhong_ban_cu.Items.AddRange(New Object() {"Nghỉ hưu", "Nghỉ việc", "Nghỉ thai sản", "Nghỉ việc tạm thời", "Thuyên chuyển", "Lên lương"})
        Me.cmbPhong_ban_cu.Location = New System.Drawing.Point(149, 78)
        Me.cmbPhong_ban_cu.Name = "cmbPhong_ban_cu"
        Me.cmbPhong_ban_cu.Size = New System.Drawing.Size(278, 24)
        Me.cmbPhong_ban_cu.TabIndex = 354
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(686, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 23)
        Me.Label16.TabIndex = 353
        Me.Label16.Text = "(*)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpNgay_quyet_dinh
        '
        Me.dtpNgay_quyet_dinh.Checked = False
        Me.dtpNgay_quyet_dinh.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_quyet_dinh.Location = New System.Drawing.Point(574, 19)
        Me.dtpNgay_quyet_dinh.Name = "dtpNgay_quyet_dinh"
        Me.dtpNgay_quyet_dinh.ShowCheckBox = True
        Me.dtpNgay_quyet_dinh.Size = New System.Drawing.Size(107, 23)
        Me.dtpNgay_quyet_dinh.TabIndex = 352
        '
        'txtNoi_dung_quyet_dinh
        '
        Me.txtNoi_dung_quyet_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNoi_dung_quyet_dinh.Location = New System.Drawing.Point(149, 171)
        Me.txtNoi_dung_quyet_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNoi_dung_quyet_dinh.MaxLength = 200
        Me.txtNoi_dung_quyet_dinh.Name = "txtNoi_dung_quyet_dinh"
        Me.txtNoi_dung_quyet_dinh.Size = New System.Drawing.Size(278, 23)
        Me.txtNoi_dung_quyet_dinh.TabIndex = 342
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(5, 175)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 16)
        Me.Label11.TabIndex = 343
        Me.Label11.Text = "Nội dung quyết định:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLoai_quyet_dinh
        '
        Me.cmbLoai_quyet_dinh.FormattingEnabled = True
        Me.cmbLoai_quyet_dinh.Items.AddRange(New Object() {"Nghỉ hưu", "Nghỉ việc", "Nghỉ thai sản", "Nghỉ việc tạm thời", "Thuyên chuyển", "Xét lên lương", "Trở lại làm việc", "Hưởng phụ cấp thâm niên nghề"})
        Me.cmbLoai_quyet_dinh.Location = New System.Drawing.Point(149, 17)
        Me.cmbLoai_quyet_dinh.Name = "cmbLoai_quyet_dinh"
        Me.cmbLoai_quyet_dinh.Size = New System.Drawing.Size(278, 24)
        Me.cmbLoai_quyet_dinh.TabIndex = 341
        '
        'dtpDen_ngay
        '
        Me.dtpDen_ngay.Checked = False
        Me.dtpDen_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay.Location = New System.Drawing.Point(790, 49)
        Me.dtpDen_ngay.Name = "dtpDen_ngay"
        Me.dtpDen_ngay.ShowCheckBox = True
        Me.dtpDen_ngay.Size = New System.Drawing.Size(104, 23)
        Me.dtpDen_ngay.TabIndex = 2
        '
        'dtpTu_ngay
        '
        Me.dtpTu_ngay.Checked = False
        Me.dtpTu_ngay.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay.Location = New System.Drawing.Point(574, 49)
        Me.dtpTu_ngay.Name = "dtpTu_ngay"
        Me.dtpTu_ngay.ShowCheckBox = True
        Me.dtpTu_ngay.Size = New System.Drawing.Size(107, 23)
        Me.dtpTu_ngay.TabIndex = 1
        '
        'txtSo_quyet_dinh
        '
        Me.txtSo_quyet_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_quyet_dinh.Location = New System.Drawing.Point(149, 48)
        Me.txtSo_quyet_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_quyet_dinh.MaxLength = 200
        Me.txtSo_quyet_dinh.Name = "txtSo_quyet_dinh"
        Me.txtSo_quyet_dinh.Size = New System.Drawing.Size(278, 23)
        Me.txtSo_quyet_dinh.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(711, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến ngày:"
        '
        'txtDon_vi_quyet_dinh
        '
        Me.txtDon_vi_quyet_dinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDon_vi_quyet_dinh.Location = New System.Drawing.Point(149, 109)
        Me.txtDon_vi_quyet_dinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDon_vi_quyet_dinh.MaxLength = 200
        Me.txtDon_vi_quyet_dinh.Name = "txtDon_vi_quyet_dinh"
        Me.txtDon_vi_quyet_dinh.Size = New System.Drawing.Size(278, 23)
        Me.txtDon_vi_quyet_dinh.TabIndex = 6
        '
        'txtGhi_chu
        '
        Me.txtGhi_chu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu.Location = New System.Drawing.Point(606, 171)
        Me.txtGhi_chu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu.MaxLength = 200
        Me.txtGhi_chu.Name = "txtGhi_chu"
        Me.txtGhi_chu.Size = New System.Drawing.Size(288, 23)
        Me.txtGhi_chu.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(507, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ ngày:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(44, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 16)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Số quyết định:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(34, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Loại quyết định:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(454, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Ngày quyết định:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(20, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Đơn vị quyết định:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(539, 174)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Ghi chú:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(450, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 23)
        Me.Label8.TabIndex = 338
        Me.Label8.Text = "(*)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(446, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(158, 16)
        Me.Label12.TabIndex = 351
        Me.Label12.Text = "Trạng thái làm việc mới:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(43, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        Me.Label13.TabIndex = 347
        Me.Label13.Text = "Phòng ban cũ:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(499, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 16)
        Me.Label14.TabIndex = 348
        Me.Label14.Text = "Phòng ban mới:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(453, 113)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 16)
        Me.Label15.TabIndex = 349
        Me.Label15.Text = "Trạng thái làm việc cũ:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdSave, Me.cmdCancel, Me.cmdDelete, Me.cmdExcel})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1300, 25)
        Me.ToolStrip.TabIndex = 265
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 22)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(92, 22)
        Me.cmdExcel.Text = "Xuất excel"
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Location = New System.Drawing.Point(35, 28)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(104, 24)
        Me.chkAll.TabIndex = 0
        Me.chkAll.Text = "Chọn tất cả"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'lblTong_so
        '
        Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTong_so.ForeColor = System.Drawing.Color.Maroon
        Me.lblTong_so.Location = New System.Drawing.Point(1250, 27)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(37, 24)
        Me.lblTong_so.TabIndex = 268
        Me.lblTong_so.Text = "0"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label0
        '
        Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label0.Location = New System.Drawing.Point(1173, 28)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(71, 24)
        Me.Label0.TabIndex = 267
        Me.Label0.Text = "Tổng số:"
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(158, 28)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 271
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Quyet_Dinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewQuyetDinh)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "Quyet_Dinh"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuyetDinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuyetDinh As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDon_vi_quyet_dinh As System.Windows.Forms.TextBox
    Friend WithEvents txtGhi_chu As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents txtSo_quyet_dinh As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNoi_dung_quyet_dinh As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_quyet_dinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_quyet_dinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbPhong_ban_cu As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPhong_ban_moi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTrang_thai_lam_viec_moi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTrang_thai_lam_viec_cu As System.Windows.Forms.ComboBox
    Friend WithEvents txtNguoi_ky_quyet_dinh As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_Loai_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_ky_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_vi_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_dung_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong_ban_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong_ban_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trang_thai_lam_viec_cu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trang_thai_lam_viec_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
