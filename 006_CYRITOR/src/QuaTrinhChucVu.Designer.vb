<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhChucVu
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
        Dim DataGridViewCellStyle166 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle167 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle168 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle169 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle170 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewQuaTrinhChucVu = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Tu_ngay_bo_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_ngay_bo_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.He_so_phu_cap_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_hinh_thuc_bo_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phong_ban_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_quyet_dinh_bo_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_quyet_dinh_bo_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nguoi_quyet_dinh_bo_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Co_quan_quyet_dinh_bo_nhiem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kiem_nhiem = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ghi_chu_chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Trang_thai_hieu_luc = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabChiTiet = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbPhongBanChucVu = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbHinh_thuc_bo_nhiem = New System.Windows.Forms.ComboBox()
        Me.cmbChuc_vu = New System.Windows.Forms.ComboBox()
        Me.chkTrang_thai_hieu_luc = New System.Windows.Forms.CheckBox()
        Me.chkKiem_nhiem = New System.Windows.Forms.CheckBox()
        Me.txtNguoi_quyet_dinh_bo_nhiem = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSo_quyet_dinh_bo_nhiem = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpDen_ngay_bo_nhiem = New System.Windows.Forms.DateTimePicker()
        Me.dtpNgay_quyet_dinh_bo_nhiem = New System.Windows.Forms.DateTimePicker()
        Me.dtpTu_ngay_bo_nhiem = New System.Windows.Forms.DateTimePicker()
        Me.txtHe_so_phu_cap_chuc_vu = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCo_quan_quyet_dinh_bo_nhiem = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtGhi_chu_chuc_vu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FileUploadDocument1 = New GarviLin.hrUniLibrary.FileUploadDocument()
        CType(Me.grdViewQuaTrinhChucVu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabChiTiet.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdViewQuaTrinhChucVu
        '
        Me.grdViewQuaTrinhChucVu.AllowUserToAddRows = False
        Me.grdViewQuaTrinhChucVu.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhChucVu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhChucVu.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle166.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle166.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle166.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle166.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle166.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle166.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle166.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhChucVu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle166
        Me.grdViewQuaTrinhChucVu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuaTrinhChucVu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Tu_ngay_bo_nhiem, Me.Den_ngay_bo_nhiem, Me.Ten_chuc_vu, Me.He_so_phu_cap_chuc_vu, Me.Ten_hinh_thuc_bo_nhiem, Me.Ten_phong_ban_chuc_vu, Me.So_quyet_dinh_bo_nhiem, Me.Ngay_quyet_dinh_bo_nhiem, Me.Nguoi_quyet_dinh_bo_nhiem, Me.Co_quan_quyet_dinh_bo_nhiem, Me.Kiem_nhiem, Me.Ghi_chu_chuc_vu, Me.Trang_thai_hieu_luc})
        Me.grdViewQuaTrinhChucVu.Location = New System.Drawing.Point(3, 54)
        Me.grdViewQuaTrinhChucVu.Name = "grdViewQuaTrinhChucVu"
        Me.grdViewQuaTrinhChucVu.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle167.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle167.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle167.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle167.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle167.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle167.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle167.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhChucVu.RowHeadersDefaultCellStyle = DataGridViewCellStyle167
        Me.grdViewQuaTrinhChucVu.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhChucVu.Size = New System.Drawing.Size(1293, 527)
        Me.grdViewQuaTrinhChucVu.TabIndex = 1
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
        'Tu_ngay_bo_nhiem
        '
        Me.Tu_ngay_bo_nhiem.DataPropertyName = "Tu_ngay_bo_nhiem"
        DataGridViewCellStyle168.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle168.Format = "dd/MM/yyyy"
        Me.Tu_ngay_bo_nhiem.DefaultCellStyle = DataGridViewCellStyle168
        Me.Tu_ngay_bo_nhiem.HeaderText = "Từ ngày"
        Me.Tu_ngay_bo_nhiem.Name = "Tu_ngay_bo_nhiem"
        Me.Tu_ngay_bo_nhiem.ReadOnly = True
        Me.Tu_ngay_bo_nhiem.Width = 95
        '
        'Den_ngay_bo_nhiem
        '
        Me.Den_ngay_bo_nhiem.DataPropertyName = "Den_ngay_bo_nhiem"
        DataGridViewCellStyle169.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle169.Format = "dd/MM/yyyy"
        Me.Den_ngay_bo_nhiem.DefaultCellStyle = DataGridViewCellStyle169
        Me.Den_ngay_bo_nhiem.HeaderText = "Đến ngày"
        Me.Den_ngay_bo_nhiem.Name = "Den_ngay_bo_nhiem"
        Me.Den_ngay_bo_nhiem.ReadOnly = True
        Me.Den_ngay_bo_nhiem.Width = 95
        '
        'Ten_chuc_vu
        '
        Me.Ten_chuc_vu.DataPropertyName = "Ten_chuc_vu"
        Me.Ten_chuc_vu.HeaderText = "Chức vụ"
        Me.Ten_chuc_vu.MinimumWidth = 100
        Me.Ten_chuc_vu.Name = "Ten_chuc_vu"
        Me.Ten_chuc_vu.ReadOnly = True
        '
        'He_so_phu_cap_chuc_vu
        '
        Me.He_so_phu_cap_chuc_vu.DataPropertyName = "He_so_phu_cap_chuc_vu"
        Me.He_so_phu_cap_chuc_vu.HeaderText = "Hệ số phụ cấp"
        Me.He_so_phu_cap_chuc_vu.MinimumWidth = 100
        Me.He_so_phu_cap_chuc_vu.Name = "He_so_phu_cap_chuc_vu"
        Me.He_so_phu_cap_chuc_vu.ReadOnly = True
        '
        'Ten_hinh_thuc_bo_nhiem
        '
        Me.Ten_hinh_thuc_bo_nhiem.DataPropertyName = "Ten_hinh_thuc_bo_nhiem"
        Me.Ten_hinh_thuc_bo_nhiem.HeaderText = "Hình thức bổ nhiệm"
        Me.Ten_hinh_thuc_bo_nhiem.MinimumWidth = 130
        Me.Ten_hinh_thuc_bo_nhiem.Name = "Ten_hinh_thuc_bo_nhiem"
        Me.Ten_hinh_thuc_bo_nhiem.ReadOnly = True
        Me.Ten_hinh_thuc_bo_nhiem.Width = 130
        '
        'Ten_phong_ban_chuc_vu
        '
        Me.Ten_phong_ban_chuc_vu.DataPropertyName = "Ten_phong_ban_chuc_vu"
        Me.Ten_phong_ban_chuc_vu.HeaderText = "Phòng ban giữ chức vụ"
        Me.Ten_phong_ban_chuc_vu.MinimumWidth = 120
        Me.Ten_phong_ban_chuc_vu.Name = "Ten_phong_ban_chuc_vu"
        Me.Ten_phong_ban_chuc_vu.ReadOnly = True
        Me.Ten_phong_ban_chuc_vu.Width = 120
        '
        'So_quyet_dinh_bo_nhiem
        '
        Me.So_quyet_dinh_bo_nhiem.DataPropertyName = "So_quyet_dinh_bo_nhiem"
        DataGridViewCellStyle170.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_quyet_dinh_bo_nhiem.DefaultCellStyle = DataGridViewCellStyle170
        Me.So_quyet_dinh_bo_nhiem.HeaderText = "Số quyết định"
        Me.So_quyet_dinh_bo_nhiem.MinimumWidth = 100
        Me.So_quyet_dinh_bo_nhiem.Name = "So_quyet_dinh_bo_nhiem"
        Me.So_quyet_dinh_bo_nhiem.ReadOnly = True
        '
        'Ngay_quyet_dinh_bo_nhiem
        '
        Me.Ngay_quyet_dinh_bo_nhiem.DataPropertyName = "Ngay_quyet_dinh_bo_nhiem"
        Me.Ngay_quyet_dinh_bo_nhiem.HeaderText = "Ngày quyết định"
        Me.Ngay_quyet_dinh_bo_nhiem.Name = "Ngay_quyet_dinh_bo_nhiem"
        Me.Ngay_quyet_dinh_bo_nhiem.ReadOnly = True
        '
        'Nguoi_quyet_dinh_bo_nhiem
        '
        Me.Nguoi_quyet_dinh_bo_nhiem.DataPropertyName = "Nguoi_quyet_dinh_bo_nhiem"
        Me.Nguoi_quyet_dinh_bo_nhiem.HeaderText = "Người ký"
        Me.Nguoi_quyet_dinh_bo_nhiem.Name = "Nguoi_quyet_dinh_bo_nhiem"
        Me.Nguoi_quyet_dinh_bo_nhiem.ReadOnly = True
        '
        'Co_quan_quyet_dinh_bo_nhiem
        '
        Me.Co_quan_quyet_dinh_bo_nhiem.DataPropertyName = "Co_quan_quyet_dinh_bo_nhiem"
        Me.Co_quan_quyet_dinh_bo_nhiem.HeaderText = "Cơ quan bổ nhiệm"
        Me.Co_quan_quyet_dinh_bo_nhiem.Name = "Co_quan_quyet_dinh_bo_nhiem"
        Me.Co_quan_quyet_dinh_bo_nhiem.ReadOnly = True
        '
        'Kiem_nhiem
        '
        Me.Kiem_nhiem.DataPropertyName = "Kiem_nhiem"
        Me.Kiem_nhiem.HeaderText = "Kiêm nhiệm"
        Me.Kiem_nhiem.MinimumWidth = 80
        Me.Kiem_nhiem.Name = "Kiem_nhiem"
        Me.Kiem_nhiem.ReadOnly = True
        Me.Kiem_nhiem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Kiem_nhiem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Kiem_nhiem.Width = 80
        '
        'Ghi_chu_chuc_vu
        '
        Me.Ghi_chu_chuc_vu.DataPropertyName = "Ghi_chu_chuc_vu"
        Me.Ghi_chu_chuc_vu.HeaderText = "Ghi chú"
        Me.Ghi_chu_chuc_vu.MinimumWidth = 150
        Me.Ghi_chu_chuc_vu.Name = "Ghi_chu_chuc_vu"
        Me.Ghi_chu_chuc_vu.ReadOnly = True
        Me.Ghi_chu_chuc_vu.Width = 150
        '
        'Trang_thai_hieu_luc
        '
        Me.Trang_thai_hieu_luc.DataPropertyName = "Trang_thai_hieu_luc"
        Me.Trang_thai_hieu_luc.HeaderText = "Còn hiệu lực"
        Me.Trang_thai_hieu_luc.Name = "Trang_thai_hieu_luc"
        Me.Trang_thai_hieu_luc.ReadOnly = True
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
        Me.lblThong_tin_nhan_su.TabIndex = 270
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabChiTiet)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 587)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1296, 260)
        Me.TabControl1.TabIndex = 271
        '
        'TabChiTiet
        '
        Me.TabChiTiet.Controls.Add(Me.GroupBox1)
        Me.TabChiTiet.Location = New System.Drawing.Point(4, 25)
        Me.TabChiTiet.Name = "TabChiTiet"
        Me.TabChiTiet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabChiTiet.Size = New System.Drawing.Size(1288, 231)
        Me.TabChiTiet.TabIndex = 0
        Me.TabChiTiet.Text = "Thông tin chi tiết"
        Me.TabChiTiet.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmbPhongBanChucVu)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cmbHinh_thuc_bo_nhiem)
        Me.GroupBox1.Controls.Add(Me.cmbChuc_vu)
        Me.GroupBox1.Controls.Add(Me.chkTrang_thai_hieu_luc)
        Me.GroupBox1.Controls.Add(Me.chkKiem_nhiem)
        Me.GroupBox1.Controls.Add(Me.txtNguoi_quyet_dinh_bo_nhiem)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtSo_quyet_dinh_bo_nhiem)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtpDen_ngay_bo_nhiem)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_quyet_dinh_bo_nhiem)
        Me.GroupBox1.Controls.Add(Me.dtpTu_ngay_bo_nhiem)
        Me.GroupBox1.Controls.Add(Me.txtHe_so_phu_cap_chuc_vu)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCo_quan_quyet_dinh_bo_nhiem)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_chuc_vu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1279, 216)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'cmbPhongBanChucVu
        '
        Me.cmbPhongBanChucVu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPhongBanChucVu.DropDownWidth = 250
        Me.cmbPhongBanChucVu.FormattingEnabled = True
        Me.cmbPhongBanChucVu.Items.AddRange(New Object() {"Thi tuyển", "Bổ nhiệm", "Bổ nhiệm lại", "Luân chuyển"})
        Me.cmbPhongBanChucVu.Location = New System.Drawing.Point(811, 52)
        Me.cmbPhongBanChucVu.Name = "cmbPhongBanChucVu"
        Me.cmbPhongBanChucVu.Size = New System.Drawing.Size(386, 24)
        Me.cmbPhongBanChucVu.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(645, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(163, 16)
        Me.Label15.TabIndex = 373
        Me.Label15.Text = "Phòng ban giữ chức vụ: "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(299, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Hình thức bổ nhiệm:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(566, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 23)
        Me.Label13.TabIndex = 371
        Me.Label13.Text = "(*)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(277, 87)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 23)
        Me.Label16.TabIndex = 370
        Me.Label16.Text = "(*)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(276, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 23)
        Me.Label12.TabIndex = 370
        Me.Label12.Text = "(*)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(566, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 23)
        Me.Label2.TabIndex = 369
        Me.Label2.Text = "(*)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(277, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 23)
        Me.Label14.TabIndex = 368
        Me.Label14.Text = "(*)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbHinh_thuc_bo_nhiem
        '
        Me.cmbHinh_thuc_bo_nhiem.DropDownWidth = 250
        Me.cmbHinh_thuc_bo_nhiem.FormattingEnabled = True
        Me.cmbHinh_thuc_bo_nhiem.Items.AddRange(New Object() {"Thi tuyển", "Bổ nhiệm", "Bổ nhiệm lại", "Luân chuyển"})
        Me.cmbHinh_thuc_bo_nhiem.Location = New System.Drawing.Point(435, 52)
        Me.cmbHinh_thuc_bo_nhiem.Name = "cmbHinh_thuc_bo_nhiem"
        Me.cmbHinh_thuc_bo_nhiem.Size = New System.Drawing.Size(126, 24)
        Me.cmbHinh_thuc_bo_nhiem.TabIndex = 4
        '
        'cmbChuc_vu
        '
        Me.cmbChuc_vu.DropDownWidth = 250
        Me.cmbChuc_vu.FormattingEnabled = True
        Me.cmbChuc_vu.Items.AddRange(New Object() {"Hiệu trưởng", "Hiệu phó", "Trưởng phòng", "Phó phòng"})
        Me.cmbChuc_vu.Location = New System.Drawing.Point(143, 52)
        Me.cmbChuc_vu.Name = "cmbChuc_vu"
        Me.cmbChuc_vu.Size = New System.Drawing.Size(130, 24)
        Me.cmbChuc_vu.TabIndex = 3
        '
        'chkTrang_thai_hieu_luc
        '
        Me.chkTrang_thai_hieu_luc.AutoSize = True
        Me.chkTrang_thai_hieu_luc.Location = New System.Drawing.Point(806, 151)
        Me.chkTrang_thai_hieu_luc.Name = "chkTrang_thai_hieu_luc"
        Me.chkTrang_thai_hieu_luc.Size = New System.Drawing.Size(107, 20)
        Me.chkTrang_thai_hieu_luc.TabIndex = 11
        Me.chkTrang_thai_hieu_luc.Text = "Còn hiệu lực"
        Me.chkTrang_thai_hieu_luc.UseVisualStyleBackColor = True
        '
        'chkKiem_nhiem
        '
        Me.chkKiem_nhiem.AutoSize = True
        Me.chkKiem_nhiem.Location = New System.Drawing.Point(591, 22)
        Me.chkKiem_nhiem.Name = "chkKiem_nhiem"
        Me.chkKiem_nhiem.Size = New System.Drawing.Size(100, 20)
        Me.chkKiem_nhiem.TabIndex = 3
        Me.chkKiem_nhiem.Text = "Kiêm nhiệm"
        Me.chkKiem_nhiem.UseVisualStyleBackColor = True
        '
        'txtNguoi_quyet_dinh_bo_nhiem
        '
        Me.txtNguoi_quyet_dinh_bo_nhiem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNguoi_quyet_dinh_bo_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_quyet_dinh_bo_nhiem.Location = New System.Drawing.Point(811, 87)
        Me.txtNguoi_quyet_dinh_bo_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNguoi_quyet_dinh_bo_nhiem.MaxLength = 200
        Me.txtNguoi_quyet_dinh_bo_nhiem.Name = "txtNguoi_quyet_dinh_bo_nhiem"
        Me.txtNguoi_quyet_dinh_bo_nhiem.Size = New System.Drawing.Size(459, 23)
        Me.txtNguoi_quyet_dinh_bo_nhiem.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(740, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 16)
        Me.Label9.TabIndex = 104
        Me.Label9.Text = "Người ký:"
        '
        'txtSo_quyet_dinh_bo_nhiem
        '
        Me.txtSo_quyet_dinh_bo_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_quyet_dinh_bo_nhiem.Location = New System.Drawing.Point(143, 87)
        Me.txtSo_quyet_dinh_bo_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_quyet_dinh_bo_nhiem.MaxLength = 200
        Me.txtSo_quyet_dinh_bo_nhiem.Name = "txtSo_quyet_dinh_bo_nhiem"
        Me.txtSo_quyet_dinh_bo_nhiem.Size = New System.Drawing.Size(131, 23)
        Me.txtSo_quyet_dinh_bo_nhiem.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(78, 153)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 16)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "Ghi chú:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(2, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 16)
        Me.Label10.TabIndex = 104
        Me.Label10.Text = "Cơ quan quyết định:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(40, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 16)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Số quyết định:"
        '
        'dtpDen_ngay_bo_nhiem
        '
        Me.dtpDen_ngay_bo_nhiem.Checked = False
        Me.dtpDen_ngay_bo_nhiem.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDen_ngay_bo_nhiem.Location = New System.Drawing.Point(435, 21)
        Me.dtpDen_ngay_bo_nhiem.Name = "dtpDen_ngay_bo_nhiem"
        Me.dtpDen_ngay_bo_nhiem.ShowCheckBox = True
        Me.dtpDen_ngay_bo_nhiem.Size = New System.Drawing.Size(126, 23)
        Me.dtpDen_ngay_bo_nhiem.TabIndex = 1
        '
        'dtpNgay_quyet_dinh_bo_nhiem
        '
        Me.dtpNgay_quyet_dinh_bo_nhiem.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_quyet_dinh_bo_nhiem.Location = New System.Drawing.Point(435, 87)
        Me.dtpNgay_quyet_dinh_bo_nhiem.Name = "dtpNgay_quyet_dinh_bo_nhiem"
        Me.dtpNgay_quyet_dinh_bo_nhiem.ShowCheckBox = True
        Me.dtpNgay_quyet_dinh_bo_nhiem.Size = New System.Drawing.Size(126, 23)
        Me.dtpNgay_quyet_dinh_bo_nhiem.TabIndex = 7
        '
        'dtpTu_ngay_bo_nhiem
        '
        Me.dtpTu_ngay_bo_nhiem.Checked = False
        Me.dtpTu_ngay_bo_nhiem.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTu_ngay_bo_nhiem.Location = New System.Drawing.Point(143, 21)
        Me.dtpTu_ngay_bo_nhiem.Name = "dtpTu_ngay_bo_nhiem"
        Me.dtpTu_ngay_bo_nhiem.ShowCheckBox = True
        Me.dtpTu_ngay_bo_nhiem.Size = New System.Drawing.Size(131, 23)
        Me.dtpTu_ngay_bo_nhiem.TabIndex = 0
        '
        'txtHe_so_phu_cap_chuc_vu
        '
        Me.txtHe_so_phu_cap_chuc_vu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHe_so_phu_cap_chuc_vu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHe_so_phu_cap_chuc_vu.Location = New System.Drawing.Point(811, 21)
        Me.txtHe_so_phu_cap_chuc_vu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtHe_so_phu_cap_chuc_vu.MaxLength = 50
        Me.txtHe_so_phu_cap_chuc_vu.Name = "txtHe_so_phu_cap_chuc_vu"
        Me.txtHe_so_phu_cap_chuc_vu.Size = New System.Drawing.Size(458, 23)
        Me.txtHe_so_phu_cap_chuc_vu.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(361, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Đến ngày:"
        '
        'txtCo_quan_quyet_dinh_bo_nhiem
        '
        Me.txtCo_quan_quyet_dinh_bo_nhiem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCo_quan_quyet_dinh_bo_nhiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCo_quan_quyet_dinh_bo_nhiem.Location = New System.Drawing.Point(143, 118)
        Me.txtCo_quan_quyet_dinh_bo_nhiem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCo_quan_quyet_dinh_bo_nhiem.MaxLength = 200
        Me.txtCo_quan_quyet_dinh_bo_nhiem.Name = "txtCo_quan_quyet_dinh_bo_nhiem"
        Me.txtCo_quan_quyet_dinh_bo_nhiem.Size = New System.Drawing.Size(1127, 23)
        Me.txtCo_quan_quyet_dinh_bo_nhiem.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(365, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 16)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "Ngày QĐ:"
        '
        'txtGhi_chu_chuc_vu
        '
        Me.txtGhi_chu_chuc_vu.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_chuc_vu.Location = New System.Drawing.Point(143, 150)
        Me.txtGhi_chu_chuc_vu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_chuc_vu.MaxLength = 200
        Me.txtGhi_chu_chuc_vu.Name = "txtGhi_chu_chuc_vu"
        Me.txtGhi_chu_chuc_vu.Size = New System.Drawing.Size(631, 23)
        Me.txtGhi_chu_chuc_vu.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(74, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Từ ngày:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(705, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 16)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Hệ số phụ cấp:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(74, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Chức vụ:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FileUploadDocument1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1288, 231)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "File đính kèm"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FileUploadDocument1
        '
        Me.FileUploadDocument1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileUploadDocument1.Location = New System.Drawing.Point(3, 5)
        Me.FileUploadDocument1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileUploadDocument1.Name = "FileUploadDocument1"
        Me.FileUploadDocument1.Size = New System.Drawing.Size(912, 219)
        Me.FileUploadDocument1.TabIndex = 0
        '
        'QuaTrinhChucVu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grdViewQuaTrinhChucVu)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhChucVu"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuaTrinhChucVu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabChiTiet.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuaTrinhChucVu As System.Windows.Forms.DataGridView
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
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_bo_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_bo_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_phu_cap_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_hinh_thuc_bo_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong_ban_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_quyet_dinh_bo_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_quyet_dinh_bo_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_quyet_dinh_bo_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_quan_quyet_dinh_bo_nhiem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kiem_nhiem As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ghi_chu_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trang_thai_hieu_luc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabChiTiet As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPhongBanChucVu As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbHinh_thuc_bo_nhiem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChuc_vu As System.Windows.Forms.ComboBox
    Friend WithEvents chkTrang_thai_hieu_luc As System.Windows.Forms.CheckBox
    Friend WithEvents chkKiem_nhiem As System.Windows.Forms.CheckBox
    Friend WithEvents txtNguoi_quyet_dinh_bo_nhiem As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSo_quyet_dinh_bo_nhiem As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay_bo_nhiem As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgay_quyet_dinh_bo_nhiem As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTu_ngay_bo_nhiem As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtHe_so_phu_cap_chuc_vu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCo_quan_quyet_dinh_bo_nhiem As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_chuc_vu As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FileUploadDocument1 As GarviLin.hrUniLibrary.FileUploadDocument

End Class
