<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongTinDiemChiTietSinhVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongTinDiemChiTietSinhVien))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewDiem = New System.Windows.Forms.DataGridView()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grdDiemThanhPhan = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhom_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le_nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdDiemThi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyDate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModifyUserName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTen_mon = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdXulyDiem = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdDeleteDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUpdateHocKyDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUpdateDiemNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdUpdateDiemNganh1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdExportExcelMonhoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcelThanhPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcelThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.lblThong_tin = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdDiemThucHanh = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hoc_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuong_trinh_dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_hoc_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_thi_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_so = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_chi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_hp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cong_thuc_tinh_diem_TBCHP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDiemThanhPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDiemThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdDiemThucHanh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ky_hieu, Me.ID_dt, Me.Ky_hieu1, Me.Ten_mon, Me.So_hoc_trinh, Me.Chuong_trinh_dt, Me.Hoc_ky_hp, Me.Nam_hoc_hp, Me.Lan_hoc_hp, Me.Lan_thi_hp, Me.TBCHP, Me.Diem_so, Me.Diem_chi, Me.Ghi_chu_hp, Me.Cong_thuc_tinh_diem_TBCHP})
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.ReadOnly = True
        Me.grdViewDiem.RowHeadersVisible = False
        '
        'txtMa_sv
        '
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'grdDiemThanhPhan
        '
        Me.grdDiemThanhPhan.AllowUserToAddRows = False
        Me.grdDiemThanhPhan.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDiemThanhPhan, "grdDiemThanhPhan")
        Me.grdDiemThanhPhan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDiemThanhPhan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Ten_thanh_phan, Me.Diem, Me.Ty_le, Me.Nhom_thanh_phan, Me.Ty_le_nhom, Me.CreateDate, Me.CreateUserName, Me.ModifyDate, Me.ModifyUserName})
        Me.grdDiemThanhPhan.Name = "grdDiemThanhPhan"
        Me.grdDiemThanhPhan.ReadOnly = True
        Me.grdDiemThanhPhan.RowHeadersVisible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Hoc_ky_TP"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn6.FillWeight = 60.9137!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Nam_hoc_TP"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'Ten_thanh_phan
        '
        Me.Ten_thanh_phan.DataPropertyName = "Ten_thanh_phan"
        resources.ApplyResources(Me.Ten_thanh_phan, "Ten_thanh_phan")
        Me.Ten_thanh_phan.Name = "Ten_thanh_phan"
        Me.Ten_thanh_phan.ReadOnly = True
        '
        'Diem
        '
        Me.Diem.DataPropertyName = "Diem"
        resources.ApplyResources(Me.Diem, "Diem")
        Me.Diem.Name = "Diem"
        Me.Diem.ReadOnly = True
        '
        'Ty_le
        '
        Me.Ty_le.DataPropertyName = "Ty_le"
        resources.ApplyResources(Me.Ty_le, "Ty_le")
        Me.Ty_le.Name = "Ty_le"
        Me.Ty_le.ReadOnly = True
        '
        'Nhom_thanh_phan
        '
        Me.Nhom_thanh_phan.DataPropertyName = "Nhom_thanh_phan"
        resources.ApplyResources(Me.Nhom_thanh_phan, "Nhom_thanh_phan")
        Me.Nhom_thanh_phan.Name = "Nhom_thanh_phan"
        Me.Nhom_thanh_phan.ReadOnly = True
        '
        'Ty_le_nhom
        '
        Me.Ty_le_nhom.DataPropertyName = "Ty_le_nhom"
        resources.ApplyResources(Me.Ty_le_nhom, "Ty_le_nhom")
        Me.Ty_le_nhom.Name = "Ty_le_nhom"
        Me.Ty_le_nhom.ReadOnly = True
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        Me.CreateDate.ReadOnly = True
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        Me.CreateUserName.ReadOnly = True
        '
        'ModifyDate
        '
        Me.ModifyDate.DataPropertyName = "ModifyDate"
        resources.ApplyResources(Me.ModifyDate, "ModifyDate")
        Me.ModifyDate.Name = "ModifyDate"
        Me.ModifyDate.ReadOnly = True
        '
        'ModifyUserName
        '
        Me.ModifyUserName.DataPropertyName = "ModifyUserName"
        resources.ApplyResources(Me.ModifyUserName, "ModifyUserName")
        Me.ModifyUserName.Name = "ModifyUserName"
        Me.ModifyUserName.ReadOnly = True
        '
        'grdDiemThi
        '
        Me.grdDiemThi.AllowUserToAddRows = False
        Me.grdDiemThi.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDiemThi, "grdDiemThi")
        Me.grdDiemThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDiemThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Lan_thi, Me.Diem_thi, Me.Ghi_chu, Me.CreateDate1, Me.CreateUserName1, Me.ModifyDate1, Me.ModifyUserName1})
        Me.grdDiemThi.Name = "grdDiemThi"
        Me.grdDiemThi.ReadOnly = True
        Me.grdDiemThi.RowHeadersVisible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Hoc_ky_thi"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn13.FillWeight = 60.9137!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Nam_hoc_thi"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'Lan_thi
        '
        Me.Lan_thi.DataPropertyName = "Lan_thi"
        resources.ApplyResources(Me.Lan_thi, "Lan_thi")
        Me.Lan_thi.Name = "Lan_thi"
        Me.Lan_thi.ReadOnly = True
        '
        'Diem_thi
        '
        Me.Diem_thi.DataPropertyName = "Diem_thi"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "N1"
        Me.Diem_thi.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Diem_thi, "Diem_thi")
        Me.Diem_thi.Name = "Diem_thi"
        Me.Diem_thi.ReadOnly = True
        '
        'Ghi_chu
        '
        Me.Ghi_chu.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.Ghi_chu, "Ghi_chu")
        Me.Ghi_chu.Name = "Ghi_chu"
        Me.Ghi_chu.ReadOnly = True
        '
        'CreateDate1
        '
        Me.CreateDate1.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate1, "CreateDate1")
        Me.CreateDate1.Name = "CreateDate1"
        Me.CreateDate1.ReadOnly = True
        '
        'CreateUserName1
        '
        Me.CreateUserName1.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName1, "CreateUserName1")
        Me.CreateUserName1.Name = "CreateUserName1"
        Me.CreateUserName1.ReadOnly = True
        '
        'ModifyDate1
        '
        Me.ModifyDate1.DataPropertyName = "ModifyDate"
        resources.ApplyResources(Me.ModifyDate1, "ModifyDate1")
        Me.ModifyDate1.Name = "ModifyDate1"
        Me.ModifyDate1.ReadOnly = True
        '
        'ModifyUserName1
        '
        Me.ModifyUserName1.DataPropertyName = "ModifyUserName"
        resources.ApplyResources(Me.ModifyUserName1, "ModifyUserName1")
        Me.ModifyUserName1.Name = "ModifyUserName1"
        Me.ModifyUserName1.ReadOnly = True
        '
        'txtTen_mon
        '
        resources.ApplyResources(Me.txtTen_mon, "txtTen_mon")
        Me.txtTen_mon.Name = "txtTen_mon"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdXulyDiem, Me.ToolStripDropDownButton1, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdXulyDiem
        '
        Me.cmdXulyDiem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDeleteDiem, Me.cmdUpdateHocKyDiem, Me.cmdUpdateDiemNganh2, Me.cmdUpdateDiemNganh1})
        Me.cmdXulyDiem.Image = Global.UniMark.My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdXulyDiem, "cmdXulyDiem")
        Me.cmdXulyDiem.Name = "cmdXulyDiem"
        '
        'cmdDeleteDiem
        '
        Me.cmdDeleteDiem.Image = Global.UniMark.My.Resources.Resources.Delete
        Me.cmdDeleteDiem.Name = "cmdDeleteDiem"
        resources.ApplyResources(Me.cmdDeleteDiem, "cmdDeleteDiem")
        '
        'cmdUpdateHocKyDiem
        '
        Me.cmdUpdateHocKyDiem.Image = Global.UniMark.My.Resources.Resources.DoiChieuDuLieu
        Me.cmdUpdateHocKyDiem.Name = "cmdUpdateHocKyDiem"
        resources.ApplyResources(Me.cmdUpdateHocKyDiem, "cmdUpdateHocKyDiem")
        '
        'cmdUpdateDiemNganh2
        '
        Me.cmdUpdateDiemNganh2.Image = Global.UniMark.My.Resources.Resources.Import
        Me.cmdUpdateDiemNganh2.Name = "cmdUpdateDiemNganh2"
        resources.ApplyResources(Me.cmdUpdateDiemNganh2, "cmdUpdateDiemNganh2")
        '
        'cmdUpdateDiemNganh1
        '
        Me.cmdUpdateDiemNganh1.Image = Global.UniMark.My.Resources.Resources.DoiChieuDuLieu
        Me.cmdUpdateDiemNganh1.Name = "cmdUpdateDiemNganh1"
        resources.ApplyResources(Me.cmdUpdateDiemNganh1, "cmdUpdateDiemNganh1")
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportExcelMonhoc, Me.cmdExportExcelThanhPhan, Me.cmdExportExcelThi})
        Me.ToolStripDropDownButton1.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'cmdExportExcelMonhoc
        '
        Me.cmdExportExcelMonhoc.Image = Global.UniMark.My.Resources.Resources.excel
        Me.cmdExportExcelMonhoc.Name = "cmdExportExcelMonhoc"
        resources.ApplyResources(Me.cmdExportExcelMonhoc, "cmdExportExcelMonhoc")
        '
        'cmdExportExcelThanhPhan
        '
        Me.cmdExportExcelThanhPhan.Image = Global.UniMark.My.Resources.Resources.excel
        Me.cmdExportExcelThanhPhan.Name = "cmdExportExcelThanhPhan"
        resources.ApplyResources(Me.cmdExportExcelThanhPhan, "cmdExportExcelThanhPhan")
        '
        'cmdExportExcelThi
        '
        Me.cmdExportExcelThi.Image = Global.UniMark.My.Resources.Resources.excel
        Me.cmdExportExcelThi.Name = "cmdExportExcelThi"
        resources.ApplyResources(Me.cmdExportExcelThi, "cmdExportExcelThi")
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'lblThong_tin
        '
        Me.lblThong_tin.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblThong_tin, "lblThong_tin")
        Me.lblThong_tin.Name = "lblThong_tin"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.grdViewDiem)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.grdDiemThanhPhan)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.grdDiemThucHanh)
        Me.GroupBox3.Controls.Add(Me.grdDiemThi)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'grdDiemThucHanh
        '
        Me.grdDiemThucHanh.AllowUserToAddRows = False
        Me.grdDiemThucHanh.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDiemThucHanh, "grdDiemThucHanh")
        Me.grdDiemThucHanh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDiemThucHanh.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.grdDiemThucHanh.Name = "grdDiemThucHanh"
        Me.grdDiemThucHanh.ReadOnly = True
        Me.grdDiemThucHanh.RowHeadersVisible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Hoc_ky_thuc_hanh"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.FillWeight = 60.9137!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Nam_hoc_thuc_hanh"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Lan_thi_thuc_hanh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Diem_thuc_hanh"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "N1"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ghi_chu"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ModifyDate"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "ModifyUserName"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "ID_diem"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle9
        Me.Ky_hieu.FillWeight = 67.32655!
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'ID_dt
        '
        Me.ID_dt.DataPropertyName = "ID_dt"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID_dt.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ID_dt, "ID_dt")
        Me.ID_dt.Name = "ID_dt"
        Me.ID_dt.ReadOnly = True
        '
        'Ky_hieu1
        '
        Me.Ky_hieu1.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu1, "Ky_hieu1")
        Me.Ky_hieu1.Name = "Ky_hieu1"
        Me.Ky_hieu1.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_mon.DefaultCellStyle = DataGridViewCellStyle11
        Me.Ten_mon.FillWeight = 271.7191!
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'So_hoc_trinh
        '
        Me.So_hoc_trinh.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_hoc_trinh.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.So_hoc_trinh, "So_hoc_trinh")
        Me.So_hoc_trinh.Name = "So_hoc_trinh"
        Me.So_hoc_trinh.ReadOnly = True
        '
        'Chuong_trinh_dt
        '
        Me.Chuong_trinh_dt.DataPropertyName = "Chuong_trinh_dao_tao"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Chuong_trinh_dt.DefaultCellStyle = DataGridViewCellStyle13
        Me.Chuong_trinh_dt.FillWeight = 62.53429!
        resources.ApplyResources(Me.Chuong_trinh_dt, "Chuong_trinh_dt")
        Me.Chuong_trinh_dt.Name = "Chuong_trinh_dt"
        Me.Chuong_trinh_dt.ReadOnly = True
        '
        'Hoc_ky_hp
        '
        Me.Hoc_ky_hp.DataPropertyName = "Hoc_ky_hp"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky_hp.DefaultCellStyle = DataGridViewCellStyle14
        Me.Hoc_ky_hp.FillWeight = 60.9137!
        resources.ApplyResources(Me.Hoc_ky_hp, "Hoc_ky_hp")
        Me.Hoc_ky_hp.Name = "Hoc_ky_hp"
        Me.Hoc_ky_hp.ReadOnly = True
        '
        'Nam_hoc_hp
        '
        Me.Nam_hoc_hp.DataPropertyName = "Nam_hoc_hp"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc_hp.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Nam_hoc_hp, "Nam_hoc_hp")
        Me.Nam_hoc_hp.Name = "Nam_hoc_hp"
        Me.Nam_hoc_hp.ReadOnly = True
        '
        'Lan_hoc_hp
        '
        Me.Lan_hoc_hp.DataPropertyName = "Lan_hoc_hp"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_hoc_hp.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Lan_hoc_hp, "Lan_hoc_hp")
        Me.Lan_hoc_hp.Name = "Lan_hoc_hp"
        Me.Lan_hoc_hp.ReadOnly = True
        '
        'Lan_thi_hp
        '
        Me.Lan_thi_hp.DataPropertyName = "Lan_thi_hp"
        resources.ApplyResources(Me.Lan_thi_hp, "Lan_thi_hp")
        Me.Lan_thi_hp.Name = "Lan_thi_hp"
        Me.Lan_thi_hp.ReadOnly = True
        '
        'TBCHP
        '
        Me.TBCHP.DataPropertyName = "TBCHP"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHP.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.TBCHP, "TBCHP")
        Me.TBCHP.Name = "TBCHP"
        Me.TBCHP.ReadOnly = True
        '
        'Diem_so
        '
        Me.Diem_so.DataPropertyName = "Diem_so"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Diem_so.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Diem_so, "Diem_so")
        Me.Diem_so.Name = "Diem_so"
        Me.Diem_so.ReadOnly = True
        '
        'Diem_chi
        '
        Me.Diem_chi.DataPropertyName = "Diem_chu"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_chi.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Diem_chi, "Diem_chi")
        Me.Diem_chi.Name = "Diem_chi"
        Me.Diem_chi.ReadOnly = True
        '
        'Ghi_chu_hp
        '
        Me.Ghi_chu_hp.DataPropertyName = "Ghi_chu_hp"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ghi_chu_hp.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Ghi_chu_hp, "Ghi_chu_hp")
        Me.Ghi_chu_hp.Name = "Ghi_chu_hp"
        Me.Ghi_chu_hp.ReadOnly = True
        '
        'Cong_thuc_tinh_diem_TBCHP
        '
        Me.Cong_thuc_tinh_diem_TBCHP.DataPropertyName = "Cong_thuc_tinh_diem_TBCHP"
        resources.ApplyResources(Me.Cong_thuc_tinh_diem_TBCHP, "Cong_thuc_tinh_diem_TBCHP")
        Me.Cong_thuc_tinh_diem_TBCHP.Name = "Cong_thuc_tinh_diem_TBCHP"
        Me.Cong_thuc_tinh_diem_TBCHP.ReadOnly = True
        '
        'frmThongTinDiemChiTietSinhVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblThong_tin)
        Me.KeyPreview = True
        Me.Name = "frmThongTinDiemChiTietSinhVien"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDiemThanhPhan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDiemThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdDiemThucHanh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdDiemThanhPhan As System.Windows.Forms.DataGridView
    Friend WithEvents grdDiemThi As System.Windows.Forms.DataGridView
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblThong_tin As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le_nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdXulyDiem As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdDeleteDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdExportExcelMonhoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportExcelThanhPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportExcelThi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdUpdateHocKyDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdDiemThucHanh As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyDate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyUserName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdUpdateDiemNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdUpdateDiemNganh1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_dt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hoc_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuong_trinh_dt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_hoc_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_thi_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_so As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_chi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_hp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cong_thuc_tinh_diem_TBCHP As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
