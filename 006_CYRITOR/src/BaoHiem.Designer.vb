<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaoHiem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewBaoHiemQuaTrinh = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ten_bao_hiem_loai_phat_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_ngay_bao_hiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_bao_hiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dien_giai_bao_hiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.He_so_luong_dong_bhxh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tien_dong_bao_hiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le_dong_BHXH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le_dong_BHYT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_thang_dong_bao_hiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dong_tai_don_vi = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTy_le_dong_BHYT = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTong_so_thang_dong_bh = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbLoai_phat_sinh_bao_hiem = New System.Windows.Forms.ComboBox()
        Me.chkDong_tai_don_vi = New System.Windows.Forms.CheckBox()
        Me.dtpDen_thang_nam_bh = New System.Windows.Forms.DateTimePicker()
        Me.dtpTu_thang_nam_bh = New System.Windows.Forms.DateTimePicker()
        Me.txtDien_giai_bh = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHe_so_luong_dong_bhxh = New System.Windows.Forms.TextBox()
        Me.txtSo_tien_dong_bh = New System.Windows.Forms.TextBox()
        Me.txtTy_le_dong_BHXH = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label0 = New System.Windows.Forms.Label()
        Me.lblTong_so_nam = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblTong_so_thang = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        CType(Me.grdViewBaoHiemQuaTrinh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewBaoHiemQuaTrinh
        '
        Me.grdViewBaoHiemQuaTrinh.AllowUserToAddRows = False
        Me.grdViewBaoHiemQuaTrinh.AllowUserToDeleteRows = False
        Me.grdViewBaoHiemQuaTrinh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewBaoHiemQuaTrinh.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewBaoHiemQuaTrinh.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdViewBaoHiemQuaTrinh.ColumnHeadersHeight = 40
        Me.grdViewBaoHiemQuaTrinh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ten_bao_hiem_loai_phat_sinh, Me.Tu_ngay_bao_hiem, Me.Den_ngay_bao_hiem, Me.Dien_giai_bao_hiem, Me.He_so_luong_dong_bhxh, Me.So_tien_dong_bao_hiem, Me.Ty_le_dong_BHXH, Me.Ty_le_dong_BHYT, Me.So_thang_dong_bao_hiem, Me.Dong_tai_don_vi})
        Me.grdViewBaoHiemQuaTrinh.Location = New System.Drawing.Point(7, 54)
        Me.grdViewBaoHiemQuaTrinh.Name = "grdViewBaoHiemQuaTrinh"
        Me.grdViewBaoHiemQuaTrinh.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewBaoHiemQuaTrinh.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.grdViewBaoHiemQuaTrinh.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewBaoHiemQuaTrinh.Size = New System.Drawing.Size(1293, 508)
        Me.grdViewBaoHiemQuaTrinh.TabIndex = 1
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
        Me.Chon.Width = 45
        '
        'Ten_bao_hiem_loai_phat_sinh
        '
        Me.Ten_bao_hiem_loai_phat_sinh.DataPropertyName = "Ten_bao_hiem_loai_phat_sinh"
        Me.Ten_bao_hiem_loai_phat_sinh.HeaderText = "Phát sinh"
        Me.Ten_bao_hiem_loai_phat_sinh.Name = "Ten_bao_hiem_loai_phat_sinh"
        Me.Ten_bao_hiem_loai_phat_sinh.ReadOnly = True
        Me.Ten_bao_hiem_loai_phat_sinh.Width = 120
        '
        'Tu_ngay_bao_hiem
        '
        Me.Tu_ngay_bao_hiem.DataPropertyName = "Tu_ngay_bao_hiem"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "MM/yyyy"
        Me.Tu_ngay_bao_hiem.DefaultCellStyle = DataGridViewCellStyle18
        Me.Tu_ngay_bao_hiem.HeaderText = "Từ tháng"
        Me.Tu_ngay_bao_hiem.Name = "Tu_ngay_bao_hiem"
        Me.Tu_ngay_bao_hiem.ReadOnly = True
        Me.Tu_ngay_bao_hiem.Width = 60
        '
        'Den_ngay_bao_hiem
        '
        Me.Den_ngay_bao_hiem.DataPropertyName = "Den_ngay_bao_hiem"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Format = "MM/yyyy"
        Me.Den_ngay_bao_hiem.DefaultCellStyle = DataGridViewCellStyle19
        Me.Den_ngay_bao_hiem.HeaderText = "Đến tháng"
        Me.Den_ngay_bao_hiem.Name = "Den_ngay_bao_hiem"
        Me.Den_ngay_bao_hiem.ReadOnly = True
        Me.Den_ngay_bao_hiem.Width = 60
        '
        'Dien_giai_bao_hiem
        '
        Me.Dien_giai_bao_hiem.DataPropertyName = "Dien_giai_bao_hiem"
        Me.Dien_giai_bao_hiem.HeaderText = "Diễn giải"
        Me.Dien_giai_bao_hiem.Name = "Dien_giai_bao_hiem"
        Me.Dien_giai_bao_hiem.ReadOnly = True
        Me.Dien_giai_bao_hiem.Width = 180
        '
        'He_so_luong_dong_bhxh
        '
        Me.He_so_luong_dong_bhxh.DataPropertyName = "He_so_luong_dong_bhxh"
        Me.He_so_luong_dong_bhxh.HeaderText = "Hệ số lương"
        Me.He_so_luong_dong_bhxh.Name = "He_so_luong_dong_bhxh"
        Me.He_so_luong_dong_bhxh.ReadOnly = True
        '
        'So_tien_dong_bao_hiem
        '
        Me.So_tien_dong_bao_hiem.DataPropertyName = "So_tien_dong_bao_hiem"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "###,###"
        Me.So_tien_dong_bao_hiem.DefaultCellStyle = DataGridViewCellStyle20
        Me.So_tien_dong_bao_hiem.HeaderText = "Số tiền đóng"
        Me.So_tien_dong_bao_hiem.Name = "So_tien_dong_bao_hiem"
        Me.So_tien_dong_bao_hiem.ReadOnly = True
        '
        'Ty_le_dong_BHXH
        '
        Me.Ty_le_dong_BHXH.DataPropertyName = "Ty_le_dong_BHXH"
        Me.Ty_le_dong_BHXH.HeaderText = "Tỷ lệ % đóng BHXH"
        Me.Ty_le_dong_BHXH.MinimumWidth = 120
        Me.Ty_le_dong_BHXH.Name = "Ty_le_dong_BHXH"
        Me.Ty_le_dong_BHXH.ReadOnly = True
        Me.Ty_le_dong_BHXH.Width = 120
        '
        'Ty_le_dong_BHYT
        '
        Me.Ty_le_dong_BHYT.DataPropertyName = "Ty_le_dong_BHYT"
        Me.Ty_le_dong_BHYT.HeaderText = "Tỷ lệ % đóng BHYT"
        Me.Ty_le_dong_BHYT.MinimumWidth = 120
        Me.Ty_le_dong_BHYT.Name = "Ty_le_dong_BHYT"
        Me.Ty_le_dong_BHYT.ReadOnly = True
        Me.Ty_le_dong_BHYT.Width = 120
        '
        'So_thang_dong_bao_hiem
        '
        Me.So_thang_dong_bao_hiem.DataPropertyName = "So_thang_dong_bao_hiem"
        Me.So_thang_dong_bao_hiem.HeaderText = "Tổng số tháng"
        Me.So_thang_dong_bao_hiem.Name = "So_thang_dong_bao_hiem"
        Me.So_thang_dong_bao_hiem.ReadOnly = True
        Me.So_thang_dong_bao_hiem.Width = 70
        '
        'Dong_tai_don_vi
        '
        Me.Dong_tai_don_vi.DataPropertyName = "Dong_tai_don_vi"
        Me.Dong_tai_don_vi.HeaderText = "Đóng tại đơn vị"
        Me.Dong_tai_don_vi.Name = "Dong_tai_don_vi"
        Me.Dong_tai_don_vi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dong_tai_don_vi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Dong_tai_don_vi.Width = 70
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtTy_le_dong_BHYT)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtTong_so_thang_dong_bh)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.cmbLoai_phat_sinh_bao_hiem)
        Me.GroupBox1.Controls.Add(Me.chkDong_tai_don_vi)
        Me.GroupBox1.Controls.Add(Me.dtpDen_thang_nam_bh)
        Me.GroupBox1.Controls.Add(Me.dtpTu_thang_nam_bh)
        Me.GroupBox1.Controls.Add(Me.txtDien_giai_bh)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtHe_so_luong_dong_bhxh)
        Me.GroupBox1.Controls.Add(Me.txtSo_tien_dong_bh)
        Me.GroupBox1.Controls.Add(Me.txtTy_le_dong_BHXH)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 568)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 182)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(308, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 361
        Me.Label10.Text = "(*)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(312, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 23)
        Me.Label11.TabIndex = 361
        Me.Label11.Text = "(*)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTy_le_dong_BHYT
        '
        Me.txtTy_le_dong_BHYT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTy_le_dong_BHYT.Location = New System.Drawing.Point(856, 116)
        Me.txtTy_le_dong_BHYT.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTy_le_dong_BHYT.MaxLength = 200
        Me.txtTy_le_dong_BHYT.Name = "txtTy_le_dong_BHYT"
        Me.txtTy_le_dong_BHYT.Size = New System.Drawing.Size(60, 23)
        Me.txtTy_le_dong_BHYT.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(721, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 16)
        Me.Label4.TabIndex = 360
        Me.Label4.Text = "Tỷ lệ % đóng BHYT:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(13, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(164, 16)
        Me.Label8.TabIndex = 358
        Me.Label8.Text = "Hệ số lương đóng BHXH:"
        '
        'txtTong_so_thang_dong_bh
        '
        Me.txtTong_so_thang_dong_bh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTong_so_thang_dong_bh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTong_so_thang_dong_bh.Location = New System.Drawing.Point(728, 54)
        Me.txtTong_so_thang_dong_bh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTong_so_thang_dong_bh.MaxLength = 200
        Me.txtTong_so_thang_dong_bh.Name = "txtTong_so_thang_dong_bh"
        Me.txtTong_so_thang_dong_bh.ReadOnly = True
        Me.txtTong_so_thang_dong_bh.Size = New System.Drawing.Size(430, 23)
        Me.txtTong_so_thang_dong_bh.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(618, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 16)
        Me.Label6.TabIndex = 358
        Me.Label6.Text = "Tổng số tháng:"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(58, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 24)
        Me.Label25.TabIndex = 356
        Me.Label25.Text = "Loại phát sinh:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLoai_phat_sinh_bao_hiem
        '
        Me.cmbLoai_phat_sinh_bao_hiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbLoai_phat_sinh_bao_hiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbLoai_phat_sinh_bao_hiem.ForeColor = System.Drawing.Color.Navy
        Me.cmbLoai_phat_sinh_bao_hiem.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbLoai_phat_sinh_bao_hiem.Items.AddRange(New Object() {"Hợp đồng dài hạn", "Hợp đồng ngắn hạn", "Biên chế"})
        Me.cmbLoai_phat_sinh_bao_hiem.Location = New System.Drawing.Point(183, 22)
        Me.cmbLoai_phat_sinh_bao_hiem.MaxDropDownItems = 9
        Me.cmbLoai_phat_sinh_bao_hiem.MaxLength = 30
        Me.cmbLoai_phat_sinh_bao_hiem.Name = "cmbLoai_phat_sinh_bao_hiem"
        Me.cmbLoai_phat_sinh_bao_hiem.Size = New System.Drawing.Size(123, 24)
        Me.cmbLoai_phat_sinh_bao_hiem.TabIndex = 1
        '
        'chkDong_tai_don_vi
        '
        Me.chkDong_tai_don_vi.AutoSize = True
        Me.chkDong_tai_don_vi.Location = New System.Drawing.Point(455, 25)
        Me.chkDong_tai_don_vi.Name = "chkDong_tai_don_vi"
        Me.chkDong_tai_don_vi.Size = New System.Drawing.Size(123, 20)
        Me.chkDong_tai_don_vi.TabIndex = 2
        Me.chkDong_tai_don_vi.Text = "Đóng tại đơn vị"
        Me.chkDong_tai_don_vi.UseVisualStyleBackColor = True
        '
        'dtpDen_thang_nam_bh
        '
        Me.dtpDen_thang_nam_bh.Checked = False
        Me.dtpDen_thang_nam_bh.CustomFormat = "MM/yyyy"
        Me.dtpDen_thang_nam_bh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDen_thang_nam_bh.Location = New System.Drawing.Point(455, 54)
        Me.dtpDen_thang_nam_bh.Name = "dtpDen_thang_nam_bh"
        Me.dtpDen_thang_nam_bh.ShowCheckBox = True
        Me.dtpDen_thang_nam_bh.Size = New System.Drawing.Size(126, 23)
        Me.dtpDen_thang_nam_bh.TabIndex = 4
        '
        'dtpTu_thang_nam_bh
        '
        Me.dtpTu_thang_nam_bh.Checked = False
        Me.dtpTu_thang_nam_bh.CustomFormat = "MM/yyyy"
        Me.dtpTu_thang_nam_bh.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTu_thang_nam_bh.Location = New System.Drawing.Point(183, 54)
        Me.dtpTu_thang_nam_bh.Name = "dtpTu_thang_nam_bh"
        Me.dtpTu_thang_nam_bh.ShowCheckBox = True
        Me.dtpTu_thang_nam_bh.Size = New System.Drawing.Size(123, 23)
        Me.dtpTu_thang_nam_bh.TabIndex = 3
        '
        'txtDien_giai_bh
        '
        Me.txtDien_giai_bh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDien_giai_bh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDien_giai_bh.Location = New System.Drawing.Point(183, 85)
        Me.txtDien_giai_bh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDien_giai_bh.MaxLength = 200
        Me.txtDien_giai_bh.Name = "txtDien_giai_bh"
        Me.txtDien_giai_bh.Size = New System.Drawing.Size(1104, 23)
        Me.txtDien_giai_bh.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(336, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến tháng, năm:"
        '
        'txtHe_so_luong_dong_bhxh
        '
        Me.txtHe_so_luong_dong_bhxh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_luong_dong_bhxh.Location = New System.Drawing.Point(183, 116)
        Me.txtHe_so_luong_dong_bhxh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_luong_dong_bhxh.MaxLength = 200
        Me.txtHe_so_luong_dong_bhxh.Name = "txtHe_so_luong_dong_bhxh"
        Me.txtHe_so_luong_dong_bhxh.Size = New System.Drawing.Size(73, 23)
        Me.txtHe_so_luong_dong_bhxh.TabIndex = 7
        Me.txtHe_so_luong_dong_bhxh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSo_tien_dong_bh
        '
        Me.txtSo_tien_dong_bh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_tien_dong_bh.Location = New System.Drawing.Point(400, 116)
        Me.txtSo_tien_dong_bh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_tien_dong_bh.MaxLength = 200
        Me.txtSo_tien_dong_bh.Name = "txtSo_tien_dong_bh"
        Me.txtSo_tien_dong_bh.Size = New System.Drawing.Size(111, 23)
        Me.txtSo_tien_dong_bh.TabIndex = 7
        Me.txtSo_tien_dong_bh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTy_le_dong_BHXH
        '
        Me.txtTy_le_dong_BHXH.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTy_le_dong_BHXH.Location = New System.Drawing.Point(659, 116)
        Me.txtTy_le_dong_BHXH.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTy_le_dong_BHXH.MaxLength = 200
        Me.txtTy_le_dong_BHXH.Name = "txtTy_le_dong_BHXH"
        Me.txtTy_le_dong_BHXH.Size = New System.Drawing.Size(55, 23)
        Me.txtTy_le_dong_BHXH.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(72, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ tháng, năm:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(110, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Diễn giải:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(280, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Số tiền đóng BH:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(519, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Tỷ lệ % đóng BHXH:"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdSave, Me.cmdCancel, Me.cmdPrint, Me.cmdExcel})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1300, 25)
        Me.ToolStrip.TabIndex = 265
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = Global.CYRITOR.My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = Global.CYRITOR.My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.CYRITOR.My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.CYRITOR.My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = Global.CYRITOR.My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 22)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = Global.CYRITOR.My.Resources.Resources.Print
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(101, 22)
        Me.cmdPrint.Text = "In bảo hiểm"
        Me.cmdPrint.Visible = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.CYRITOR.My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(92, 22)
        Me.cmdExcel.Text = "Xuất excel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label0
        '
        Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label0.Location = New System.Drawing.Point(1076, 28)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(98, 24)
        Me.Label0.TabIndex = 267
        Me.Label0.Text = "Tổng số năm:"
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTong_so_nam
        '
        Me.lblTong_so_nam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so_nam.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_nam.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTong_so_nam.ForeColor = System.Drawing.Color.Maroon
        Me.lblTong_so_nam.Location = New System.Drawing.Point(1180, 28)
        Me.lblTong_so_nam.Name = "lblTong_so_nam"
        Me.lblTong_so_nam.Size = New System.Drawing.Size(31, 24)
        Me.lblTong_so_nam.TabIndex = 268
        Me.lblTong_so_nam.Text = "0"
        Me.lblTong_so_nam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'lblTong_so_thang
        '
        Me.lblTong_so_thang.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so_thang.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_thang.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTong_so_thang.ForeColor = System.Drawing.Color.Maroon
        Me.lblTong_so_thang.Location = New System.Drawing.Point(1266, 28)
        Me.lblTong_so_thang.Name = "lblTong_so_thang"
        Me.lblTong_so_thang.Size = New System.Drawing.Size(31, 24)
        Me.lblTong_so_thang.TabIndex = 270
        Me.lblTong_so_thang.Text = "0"
        Me.lblTong_so_thang.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.Location = New System.Drawing.Point(1208, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 24)
        Me.Label9.TabIndex = 269
        Me.Label9.Text = "tháng:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(158, 28)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(542, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 271
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BaoHiem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so_thang)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblTong_so_nam)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewBaoHiemQuaTrinh)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "BaoHiem"
        Me.Size = New System.Drawing.Size(1300, 750)
        CType(Me.grdViewBaoHiemQuaTrinh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewBaoHiemQuaTrinh As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDen_thang_nam_bh As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_thang_nam_bh As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDien_giai_bh As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tien_dong_bh As System.Windows.Forms.TextBox
    Friend WithEvents txtTy_le_dong_BHXH As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkDong_tai_don_vi As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_phat_sinh_bao_hiem As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTong_so_thang_dong_bh As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblTong_so_nam As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents txtTy_le_dong_BHYT As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTong_so_thang As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ten_bao_hiem_loai_phat_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_ngay_bao_hiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_bao_hiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dien_giai_bao_hiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_luong_dong_bhxh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien_dong_bao_hiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le_dong_BHXH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le_dong_BHYT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_thang_dong_bao_hiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dong_tai_don_vi As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtHe_so_luong_dong_bhxh As System.Windows.Forms.TextBox
End Class
