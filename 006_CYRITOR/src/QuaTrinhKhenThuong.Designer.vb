<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuaTrinhKhenThuong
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewQuaTrinhKhenThuong = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.So_QD_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_QD_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nguoi_ky_QD_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Co_quan_QD_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_cap_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_hinh_thuc_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_khen_thuong = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbHinh_thuc_khen_thuong = New System.Windows.Forms.ComboBox()
        Me.cmbCap_khen_thuong = New System.Windows.Forms.ComboBox()
        Me.dtpNgay_QD_khen_thuong = New System.Windows.Forms.DateTimePicker()
        Me.txtNguoi_ky_QD_khen_thuong = New System.Windows.Forms.TextBox()
        Me.txtSo_QD_khen_thuong = New System.Windows.Forms.TextBox()
        Me.txtLy_do_khen_thuong = New System.Windows.Forms.TextBox()
        Me.txtCo_quan_QD_khen_thuong = New System.Windows.Forms.TextBox()
        Me.txtGhi_chu_khen_thuong = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FileUploadDocument1 = New GarviLin.hrUniLibrary.FileUploadDocument()
        CType(Me.grdViewQuaTrinhKhenThuong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdViewQuaTrinhKhenThuong
        '
        Me.grdViewQuaTrinhKhenThuong.AllowUserToAddRows = False
        Me.grdViewQuaTrinhKhenThuong.AllowUserToDeleteRows = False
        Me.grdViewQuaTrinhKhenThuong.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewQuaTrinhKhenThuong.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhKhenThuong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdViewQuaTrinhKhenThuong.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewQuaTrinhKhenThuong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.So_QD_khen_thuong, Me.Ngay_QD_khen_thuong, Me.Nguoi_ky_QD_khen_thuong, Me.Co_quan_QD_khen_thuong, Me.Ten_cap_khen_thuong, Me.Ten_hinh_thuc_khen_thuong, Me.Ly_do_khen_thuong, Me.Ghi_chu_khen_thuong})
        Me.grdViewQuaTrinhKhenThuong.Location = New System.Drawing.Point(7, 54)
        Me.grdViewQuaTrinhKhenThuong.Name = "grdViewQuaTrinhKhenThuong"
        Me.grdViewQuaTrinhKhenThuong.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewQuaTrinhKhenThuong.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.grdViewQuaTrinhKhenThuong.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewQuaTrinhKhenThuong.Size = New System.Drawing.Size(1289, 533)
        Me.grdViewQuaTrinhKhenThuong.TabIndex = 1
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
        'So_QD_khen_thuong
        '
        Me.So_QD_khen_thuong.DataPropertyName = "So_QD_khen_thuong"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_QD_khen_thuong.DefaultCellStyle = DataGridViewCellStyle16
        Me.So_QD_khen_thuong.HeaderText = "Số QĐ"
        Me.So_QD_khen_thuong.Name = "So_QD_khen_thuong"
        Me.So_QD_khen_thuong.ReadOnly = True
        Me.So_QD_khen_thuong.Width = 80
        '
        'Ngay_QD_khen_thuong
        '
        Me.Ngay_QD_khen_thuong.DataPropertyName = "Ngay_QD_khen_thuong"
        Me.Ngay_QD_khen_thuong.HeaderText = "Ngày ký"
        Me.Ngay_QD_khen_thuong.Name = "Ngay_QD_khen_thuong"
        Me.Ngay_QD_khen_thuong.ReadOnly = True
        '
        'Nguoi_ky_QD_khen_thuong
        '
        Me.Nguoi_ky_QD_khen_thuong.DataPropertyName = "Nguoi_ky_QD_khen_thuong"
        Me.Nguoi_ky_QD_khen_thuong.HeaderText = "Người ký"
        Me.Nguoi_ky_QD_khen_thuong.Name = "Nguoi_ky_QD_khen_thuong"
        Me.Nguoi_ky_QD_khen_thuong.ReadOnly = True
        '
        'Co_quan_QD_khen_thuong
        '
        Me.Co_quan_QD_khen_thuong.DataPropertyName = "Co_quan_QD_khen_thuong"
        Me.Co_quan_QD_khen_thuong.HeaderText = "Cơ quan quyết định"
        Me.Co_quan_QD_khen_thuong.Name = "Co_quan_QD_khen_thuong"
        Me.Co_quan_QD_khen_thuong.ReadOnly = True
        Me.Co_quan_QD_khen_thuong.Width = 150
        '
        'Ten_cap_khen_thuong
        '
        Me.Ten_cap_khen_thuong.DataPropertyName = "Ten_cap_khen_thuong"
        Me.Ten_cap_khen_thuong.HeaderText = "Cấp khen thưởng"
        Me.Ten_cap_khen_thuong.Name = "Ten_cap_khen_thuong"
        Me.Ten_cap_khen_thuong.ReadOnly = True
        Me.Ten_cap_khen_thuong.Width = 150
        '
        'Ten_hinh_thuc_khen_thuong
        '
        Me.Ten_hinh_thuc_khen_thuong.DataPropertyName = "Ten_hinh_thuc_khen_thuong"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_hinh_thuc_khen_thuong.DefaultCellStyle = DataGridViewCellStyle17
        Me.Ten_hinh_thuc_khen_thuong.HeaderText = "Hình thức"
        Me.Ten_hinh_thuc_khen_thuong.Name = "Ten_hinh_thuc_khen_thuong"
        Me.Ten_hinh_thuc_khen_thuong.ReadOnly = True
        Me.Ten_hinh_thuc_khen_thuong.Width = 150
        '
        'Ly_do_khen_thuong
        '
        Me.Ly_do_khen_thuong.DataPropertyName = "Ly_do_khen_thuong"
        Me.Ly_do_khen_thuong.HeaderText = "Lý do"
        Me.Ly_do_khen_thuong.Name = "Ly_do_khen_thuong"
        Me.Ly_do_khen_thuong.ReadOnly = True
        Me.Ly_do_khen_thuong.Width = 200
        '
        'Ghi_chu_khen_thuong
        '
        Me.Ghi_chu_khen_thuong.DataPropertyName = "Ghi_chu_khen_thuong"
        Me.Ghi_chu_khen_thuong.HeaderText = "Ghi chú"
        Me.Ghi_chu_khen_thuong.Name = "Ghi_chu_khen_thuong"
        Me.Ghi_chu_khen_thuong.ReadOnly = True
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
        Me.lblTong_so.Location = New System.Drawing.Point(1260, 27)
        Me.lblTong_so.Name = "lblTong_so"
        Me.lblTong_so.Size = New System.Drawing.Size(37, 24)
        Me.lblTong_so.TabIndex = 276
        Me.lblTong_so.Text = "0"
        Me.lblTong_so.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label0
        '
        Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label0.Location = New System.Drawing.Point(1183, 27)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(71, 24)
        Me.Label0.TabIndex = 275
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
        Me.lblThong_tin_nhan_su.TabIndex = 277
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(1, 592)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1296, 224)
        Me.TabControl1.TabIndex = 278
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1288, 195)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Thông tin chi tiết"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbHinh_thuc_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.cmbCap_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.dtpNgay_QD_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.txtNguoi_ky_QD_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.txtSo_QD_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.txtLy_do_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.txtCo_quan_QD_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_khen_thuong)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1279, 182)
        Me.GroupBox1.TabIndex = 265
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(344, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 23)
        Me.Label12.TabIndex = 349
        Me.Label12.Text = "(*)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(887, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 23)
        Me.Label11.TabIndex = 348
        Me.Label11.Text = "(*)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(626, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 23)
        Me.Label9.TabIndex = 347
        Me.Label9.Text = "(*)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(435, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 23)
        Me.Label10.TabIndex = 346
        Me.Label10.Text = "(*)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(489, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 16)
        Me.Label5.TabIndex = 335
        Me.Label5.Text = "Hình thức khen thưởng:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(40, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 16)
        Me.Label1.TabIndex = 335
        Me.Label1.Text = "Cấp khen thưởng:"
        '
        'cmbHinh_thuc_khen_thuong
        '
        Me.cmbHinh_thuc_khen_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbHinh_thuc_khen_thuong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbHinh_thuc_khen_thuong.ForeColor = System.Drawing.Color.Navy
        Me.cmbHinh_thuc_khen_thuong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbHinh_thuc_khen_thuong.Items.AddRange(New Object() {"Huân chương", "Huy chương", "Bằng khen", "Danh hiệu thi đua"})
        Me.cmbHinh_thuc_khen_thuong.Location = New System.Drawing.Point(653, 87)
        Me.cmbHinh_thuc_khen_thuong.MaxDropDownItems = 9
        Me.cmbHinh_thuc_khen_thuong.Name = "cmbHinh_thuc_khen_thuong"
        Me.cmbHinh_thuc_khen_thuong.Size = New System.Drawing.Size(228, 24)
        Me.cmbHinh_thuc_khen_thuong.TabIndex = 7
        '
        'cmbCap_khen_thuong
        '
        Me.cmbCap_khen_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbCap_khen_thuong.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbCap_khen_thuong.ForeColor = System.Drawing.Color.Navy
        Me.cmbCap_khen_thuong.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbCap_khen_thuong.Items.AddRange(New Object() {"Cấp bộ", "Cấp trường", "Cấp cơ sở"})
        Me.cmbCap_khen_thuong.Location = New System.Drawing.Point(169, 87)
        Me.cmbCap_khen_thuong.MaxDropDownItems = 9
        Me.cmbCap_khen_thuong.Name = "cmbCap_khen_thuong"
        Me.cmbCap_khen_thuong.Size = New System.Drawing.Size(260, 24)
        Me.cmbCap_khen_thuong.TabIndex = 6
        '
        'dtpNgay_QD_khen_thuong
        '
        Me.dtpNgay_QD_khen_thuong.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNgay_QD_khen_thuong.Location = New System.Drawing.Point(501, 25)
        Me.dtpNgay_QD_khen_thuong.Name = "dtpNgay_QD_khen_thuong"
        Me.dtpNgay_QD_khen_thuong.ShowCheckBox = True
        Me.dtpNgay_QD_khen_thuong.Size = New System.Drawing.Size(123, 23)
        Me.dtpNgay_QD_khen_thuong.TabIndex = 3
        '
        'txtNguoi_ky_QD_khen_thuong
        '
        Me.txtNguoi_ky_QD_khen_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNguoi_ky_QD_khen_thuong.Location = New System.Drawing.Point(731, 25)
        Me.txtNguoi_ky_QD_khen_thuong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNguoi_ky_QD_khen_thuong.MaxLength = 200
        Me.txtNguoi_ky_QD_khen_thuong.Name = "txtNguoi_ky_QD_khen_thuong"
        Me.txtNguoi_ky_QD_khen_thuong.Size = New System.Drawing.Size(172, 23)
        Me.txtNguoi_ky_QD_khen_thuong.TabIndex = 4
        '
        'txtSo_QD_khen_thuong
        '
        Me.txtSo_QD_khen_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSo_QD_khen_thuong.Location = New System.Drawing.Point(169, 25)
        Me.txtSo_QD_khen_thuong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSo_QD_khen_thuong.MaxLength = 200
        Me.txtSo_QD_khen_thuong.Name = "txtSo_QD_khen_thuong"
        Me.txtSo_QD_khen_thuong.Size = New System.Drawing.Size(169, 23)
        Me.txtSo_QD_khen_thuong.TabIndex = 2
        '
        'txtLy_do_khen_thuong
        '
        Me.txtLy_do_khen_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLy_do_khen_thuong.Location = New System.Drawing.Point(169, 119)
        Me.txtLy_do_khen_thuong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLy_do_khen_thuong.MaxLength = 200
        Me.txtLy_do_khen_thuong.Name = "txtLy_do_khen_thuong"
        Me.txtLy_do_khen_thuong.Size = New System.Drawing.Size(734, 23)
        Me.txtLy_do_khen_thuong.TabIndex = 8
        '
        'txtCo_quan_QD_khen_thuong
        '
        Me.txtCo_quan_QD_khen_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCo_quan_QD_khen_thuong.Location = New System.Drawing.Point(169, 56)
        Me.txtCo_quan_QD_khen_thuong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCo_quan_QD_khen_thuong.MaxLength = 200
        Me.txtCo_quan_QD_khen_thuong.Name = "txtCo_quan_QD_khen_thuong"
        Me.txtCo_quan_QD_khen_thuong.Size = New System.Drawing.Size(745, 23)
        Me.txtCo_quan_QD_khen_thuong.TabIndex = 5
        '
        'txtGhi_chu_khen_thuong
        '
        Me.txtGhi_chu_khen_thuong.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_khen_thuong.Location = New System.Drawing.Point(169, 150)
        Me.txtGhi_chu_khen_thuong.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_khen_thuong.MaxLength = 200
        Me.txtGhi_chu_khen_thuong.Name = "txtGhi_chu_khen_thuong"
        Me.txtGhi_chu_khen_thuong.Size = New System.Drawing.Size(734, 23)
        Me.txtGhi_chu_khen_thuong.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(657, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Người ký:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(377, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "Ngày quyết định:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(64, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 16)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Số quyết định:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(31, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Lý do khen thưởng:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Cơ quan khen thưởng:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(102, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Ghi chú:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FileUploadDocument1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(918, 195)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "File đính kèm"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FileUploadDocument1
        '
        Me.FileUploadDocument1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileUploadDocument1.Location = New System.Drawing.Point(3, 3)
        Me.FileUploadDocument1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileUploadDocument1.Name = "FileUploadDocument1"
        Me.FileUploadDocument1.Size = New System.Drawing.Size(912, 188)
        Me.FileUploadDocument1.TabIndex = 0
        '
        'QuaTrinhKhenThuong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.grdViewQuaTrinhKhenThuong)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "QuaTrinhKhenThuong"
        Me.Size = New System.Drawing.Size(1300, 850)
        CType(Me.grdViewQuaTrinhKhenThuong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewQuaTrinhKhenThuong As System.Windows.Forms.DataGridView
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
    Friend WithEvents So_QD_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_QD_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nguoi_ky_QD_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_quan_QD_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_cap_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_hinh_thuc_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_khen_thuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbHinh_thuc_khen_thuong As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCap_khen_thuong As System.Windows.Forms.ComboBox
    Friend WithEvents dtpNgay_QD_khen_thuong As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNguoi_ky_QD_khen_thuong As System.Windows.Forms.TextBox
    Friend WithEvents txtSo_QD_khen_thuong As System.Windows.Forms.TextBox
    Friend WithEvents txtLy_do_khen_thuong As System.Windows.Forms.TextBox
    Friend WithEvents txtCo_quan_QD_khen_thuong As System.Windows.Forms.TextBox
    Friend WithEvents txtGhi_chu_khen_thuong As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FileUploadDocument1 As GarviLin.hrUniLibrary.FileUploadDocument
End Class
