<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThuNhapKhac_Ctr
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewThuNhapKhac = New System.Windows.Forms.DataGridView()
        Me.cac_nguon_khac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nha_duoc_cap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nha_duoc_cap_dien_tich = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nha_mua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.luong_gia_dinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nha_mua_dien_tich = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dat_duoc_cap_dien_tich = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dat_mua_dien_tich = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dat_san_xuat_kinh_doanh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLuongGiaDinh = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDatTuMuaDienTich = New System.Windows.Forms.TextBox()
        Me.txtNhaTuMuaDienTich = New System.Windows.Forms.TextBox()
        Me.txtNhaDuocCapDienTich = New System.Windows.Forms.TextBox()
        Me.txtDatODienTich = New System.Windows.Forms.TextBox()
        Me.txtNhaTuMua = New System.Windows.Forms.TextBox()
        Me.txtNhaDuocCap = New System.Windows.Forms.TextBox()
        Me.txtDatSXKD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCacNguonKhac = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Label0 = New System.Windows.Forms.Label()
        CType(Me.grdViewThuNhapKhac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewThuNhapKhac
        '
        Me.grdViewThuNhapKhac.AllowUserToAddRows = False
        Me.grdViewThuNhapKhac.AllowUserToDeleteRows = False
        Me.grdViewThuNhapKhac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewThuNhapKhac.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThuNhapKhac.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdViewThuNhapKhac.ColumnHeadersHeight = 40
        Me.grdViewThuNhapKhac.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cac_nguon_khac, Me.nha_duoc_cap, Me.nha_duoc_cap_dien_tich, Me.nha_mua, Me.luong_gia_dinh, Me.nha_mua_dien_tich, Me.dat_duoc_cap_dien_tich, Me.dat_mua_dien_tich, Me.dat_san_xuat_kinh_doanh})
        Me.grdViewThuNhapKhac.Location = New System.Drawing.Point(7, 54)
        Me.grdViewThuNhapKhac.Name = "grdViewThuNhapKhac"
        Me.grdViewThuNhapKhac.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThuNhapKhac.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdViewThuNhapKhac.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewThuNhapKhac.Size = New System.Drawing.Size(1293, 222)
        Me.grdViewThuNhapKhac.TabIndex = 1
        '
        'cac_nguon_khac
        '
        Me.cac_nguon_khac.DataPropertyName = "cac_nguon_khac"
        Me.cac_nguon_khac.HeaderText = "Các nguồn khác"
        Me.cac_nguon_khac.Name = "cac_nguon_khac"
        Me.cac_nguon_khac.ReadOnly = True
        Me.cac_nguon_khac.Width = 120
        '
        'nha_duoc_cap
        '
        Me.nha_duoc_cap.DataPropertyName = "nha_duoc_cap"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "MM/yyyy"
        Me.nha_duoc_cap.DefaultCellStyle = DataGridViewCellStyle6
        Me.nha_duoc_cap.HeaderText = "Nhà được cấp"
        Me.nha_duoc_cap.Name = "nha_duoc_cap"
        Me.nha_duoc_cap.ReadOnly = True
        Me.nha_duoc_cap.Width = 140
        '
        'nha_duoc_cap_dien_tich
        '
        Me.nha_duoc_cap_dien_tich.DataPropertyName = "nha_duoc_cap_dien_tich"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "###,###"
        Me.nha_duoc_cap_dien_tich.DefaultCellStyle = DataGridViewCellStyle1
        Me.nha_duoc_cap_dien_tich.HeaderText = "Diện tích"
        Me.nha_duoc_cap_dien_tich.Name = "nha_duoc_cap_dien_tich"
        Me.nha_duoc_cap_dien_tich.ReadOnly = True
        Me.nha_duoc_cap_dien_tich.Width = 60
        '
        'nha_mua
        '
        Me.nha_mua.DataPropertyName = "nha_mua"
        Me.nha_mua.HeaderText = "Nhà tự mua"
        Me.nha_mua.Name = "nha_mua"
        Me.nha_mua.ReadOnly = True
        '
        'luong_gia_dinh
        '
        Me.luong_gia_dinh.DataPropertyName = "luong_gia_dinh"
        Me.luong_gia_dinh.HeaderText = "Lương gia đình"
        Me.luong_gia_dinh.Name = "luong_gia_dinh"
        '
        'nha_mua_dien_tich
        '
        Me.nha_mua_dien_tich.DataPropertyName = "nha_mua_dien_tich"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "###,###"
        Me.nha_mua_dien_tich.DefaultCellStyle = DataGridViewCellStyle2
        Me.nha_mua_dien_tich.HeaderText = "Diện tích"
        Me.nha_mua_dien_tich.Name = "nha_mua_dien_tich"
        Me.nha_mua_dien_tich.ReadOnly = True
        Me.nha_mua_dien_tich.Width = 60
        '
        'dat_duoc_cap_dien_tich
        '
        Me.dat_duoc_cap_dien_tich.DataPropertyName = "dat_duoc_cap_dien_tich"
        Me.dat_duoc_cap_dien_tich.HeaderText = "Diện tích đất được cấp"
        Me.dat_duoc_cap_dien_tich.Name = "dat_duoc_cap_dien_tich"
        Me.dat_duoc_cap_dien_tich.ReadOnly = True
        Me.dat_duoc_cap_dien_tich.Width = 85
        '
        'dat_mua_dien_tich
        '
        Me.dat_mua_dien_tich.DataPropertyName = "dat_mua_dien_tich"
        Me.dat_mua_dien_tich.HeaderText = "Diện tích đất tự mua"
        Me.dat_mua_dien_tich.Name = "dat_mua_dien_tich"
        Me.dat_mua_dien_tich.ReadOnly = True
        Me.dat_mua_dien_tich.Width = 85
        '
        'dat_san_xuat_kinh_doanh
        '
        Me.dat_san_xuat_kinh_doanh.DataPropertyName = "dat_san_xuat_kinh_doanh"
        Me.dat_san_xuat_kinh_doanh.HeaderText = "Đất sản xuất kinh doanh"
        Me.dat_san_xuat_kinh_doanh.Name = "dat_san_xuat_kinh_doanh"
        Me.dat_san_xuat_kinh_doanh.ReadOnly = True
        Me.dat_san_xuat_kinh_doanh.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtLuongGiaDinh)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtDatTuMuaDienTich)
        Me.GroupBox1.Controls.Add(Me.txtNhaTuMuaDienTich)
        Me.GroupBox1.Controls.Add(Me.txtNhaDuocCapDienTich)
        Me.GroupBox1.Controls.Add(Me.txtDatODienTich)
        Me.GroupBox1.Controls.Add(Me.txtNhaTuMua)
        Me.GroupBox1.Controls.Add(Me.txtNhaDuocCap)
        Me.GroupBox1.Controls.Add(Me.txtDatSXKD)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCacNguonKhac)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 282)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 565)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'txtLuongGiaDinh
        '
        Me.txtLuongGiaDinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLuongGiaDinh.Location = New System.Drawing.Point(918, 159)
        Me.txtLuongGiaDinh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLuongGiaDinh.MaxLength = 200
        Me.txtLuongGiaDinh.Name = "txtLuongGiaDinh"
        Me.txtLuongGiaDinh.Size = New System.Drawing.Size(366, 23)
        Me.txtLuongGiaDinh.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(803, 166)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 16)
        Me.Label12.TabIndex = 379
        Me.Label12.Text = "Lương gia đình:"
        '
        'txtDatTuMuaDienTich
        '
        Me.txtDatTuMuaDienTich.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDatTuMuaDienTich.Location = New System.Drawing.Point(918, 129)
        Me.txtDatTuMuaDienTich.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDatTuMuaDienTich.MaxLength = 200
        Me.txtDatTuMuaDienTich.Name = "txtDatTuMuaDienTich"
        Me.txtDatTuMuaDienTich.Size = New System.Drawing.Size(366, 23)
        Me.txtDatTuMuaDienTich.TabIndex = 7
        '
        'txtNhaTuMuaDienTich
        '
        Me.txtNhaTuMuaDienTich.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNhaTuMuaDienTich.Location = New System.Drawing.Point(918, 90)
        Me.txtNhaTuMuaDienTich.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNhaTuMuaDienTich.MaxLength = 200
        Me.txtNhaTuMuaDienTich.Name = "txtNhaTuMuaDienTich"
        Me.txtNhaTuMuaDienTich.Size = New System.Drawing.Size(366, 23)
        Me.txtNhaTuMuaDienTich.TabIndex = 5
        '
        'txtNhaDuocCapDienTich
        '
        Me.txtNhaDuocCapDienTich.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNhaDuocCapDienTich.Location = New System.Drawing.Point(918, 57)
        Me.txtNhaDuocCapDienTich.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNhaDuocCapDienTich.MaxLength = 200
        Me.txtNhaDuocCapDienTich.Name = "txtNhaDuocCapDienTich"
        Me.txtNhaDuocCapDienTich.Size = New System.Drawing.Size(366, 23)
        Me.txtNhaDuocCapDienTich.TabIndex = 3
        '
        'txtDatODienTich
        '
        Me.txtDatODienTich.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDatODienTich.Location = New System.Drawing.Point(386, 126)
        Me.txtDatODienTich.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDatODienTich.MaxLength = 200
        Me.txtDatODienTich.Name = "txtDatODienTich"
        Me.txtDatODienTich.Size = New System.Drawing.Size(362, 23)
        Me.txtDatODienTich.TabIndex = 6
        '
        'txtNhaTuMua
        '
        Me.txtNhaTuMua.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNhaTuMua.Location = New System.Drawing.Point(386, 87)
        Me.txtNhaTuMua.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNhaTuMua.MaxLength = 200
        Me.txtNhaTuMua.Name = "txtNhaTuMua"
        Me.txtNhaTuMua.Size = New System.Drawing.Size(362, 23)
        Me.txtNhaTuMua.TabIndex = 4
        '
        'txtNhaDuocCap
        '
        Me.txtNhaDuocCap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNhaDuocCap.Location = New System.Drawing.Point(386, 54)
        Me.txtNhaDuocCap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNhaDuocCap.MaxLength = 200
        Me.txtNhaDuocCap.Name = "txtNhaDuocCap"
        Me.txtNhaDuocCap.Size = New System.Drawing.Size(362, 23)
        Me.txtNhaDuocCap.TabIndex = 2
        '
        'txtDatSXKD
        '
        Me.txtDatSXKD.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDatSXKD.Location = New System.Drawing.Point(386, 157)
        Me.txtDatSXKD.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDatSXKD.MaxLength = 200
        Me.txtDatSXKD.Name = "txtDatSXKD"
        Me.txtDatSXKD.Size = New System.Drawing.Size(362, 23)
        Me.txtDatSXKD.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(58, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(173, 16)
        Me.Label11.TabIndex = 372
        Me.Label11.Text = "Đất sản xuất, kinh doanh: "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(159, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 16)
        Me.Label7.TabIndex = 369
        Me.Label7.Text = "+ Đất được cấp: "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(58, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 16)
        Me.Label8.TabIndex = 368
        Me.Label8.Text = "Đất ở"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(809, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 16)
        Me.Label10.TabIndex = 367
        Me.Label10.Text = "+ Đất tự mua:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(159, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(196, 16)
        Me.Label4.TabIndex = 364
        Me.Label4.Text = "+ Nhà tự mua, tự xây, loại nhà"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(809, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 16)
        Me.Label5.TabIndex = 363
        Me.Label5.Text = "Tổng diện tích:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(159, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 16)
        Me.Label3.TabIndex = 360
        Me.Label3.Text = "+ Được cấp, được thuê, loại nhà: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(58, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 359
        Me.Label1.Text = "Nhà ở"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(809, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 16)
        Me.Label6.TabIndex = 358
        Me.Label6.Text = "Tổng diện tích:"
        '
        'txtCacNguonKhac
        '
        Me.txtCacNguonKhac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCacNguonKhac.Location = New System.Drawing.Point(183, 18)
        Me.txtCacNguonKhac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCacNguonKhac.MaxLength = 200
        Me.txtCacNguonKhac.Name = "txtCacNguonKhac"
        Me.txtCacNguonKhac.Size = New System.Drawing.Size(1101, 23)
        Me.txtCacNguonKhac.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(58, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Các nguồn khác:"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdSave, Me.cmdCancel})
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
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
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
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(158, 28)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(542, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 271
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTong_so
        '
        Me.lblTong_so.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTong_so.ForeColor = System.Drawing.Color.Maroon
        Me.lblTong_so.Location = New System.Drawing.Point(1251, 27)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(37, 24)
        Me.lblTong_so.TabIndex = 273
        Me.lblTong_so.Text = "0"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label0
        '
        Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label0.Location = New System.Drawing.Point(1174, 28)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(71, 24)
        Me.Label0.TabIndex = 272
        Me.Label0.Text = "Tổng số:"
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ThuNhapKhac_Ctr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewThuNhapKhac)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "ThuNhapKhac_Ctr"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewThuNhapKhac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewThuNhapKhac As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCacNguonKhac As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDatSXKD As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDatTuMuaDienTich As System.Windows.Forms.TextBox
    Friend WithEvents txtNhaTuMuaDienTich As System.Windows.Forms.TextBox
    Friend WithEvents txtNhaDuocCapDienTich As System.Windows.Forms.TextBox
    Friend WithEvents txtDatODienTich As System.Windows.Forms.TextBox
    Friend WithEvents txtNhaTuMua As System.Windows.Forms.TextBox
    Friend WithEvents txtNhaDuocCap As System.Windows.Forms.TextBox
    Friend WithEvents cac_nguon_khac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nha_duoc_cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nha_duoc_cap_dien_tich As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nha_mua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents luong_gia_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nha_mua_dien_tich As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dat_duoc_cap_dien_tich As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dat_mua_dien_tich As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dat_san_xuat_kinh_doanh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtLuongGiaDinh As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label

End Class
