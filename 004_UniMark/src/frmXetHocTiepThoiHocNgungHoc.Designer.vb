<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetHocTiepThoiHocNgungHoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetHocTiepThoiHocNgungHoc))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabHocTiep = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdViewHocTiep = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT_nam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT_toan_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_so_hoc_trinh_no2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Danh_sach_hoc_phan_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSV_hoctiep = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabTotNghiep = New System.Windows.Forms.TabPage()
        Me.grdViewMain = New System.Windows.Forms.DataGridView()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_tiep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngung_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thoi_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabThoiHoc = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdViewThoiHoc = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Danh_sach_hoc_phan_no1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblSV_ThoiHoc = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabNgungHoc = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grdViewNgungHoc = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Danh_sach_hoc_phan_no2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateUserName2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkAll1 = New System.Windows.Forms.CheckBox()
        Me.lblSV_ngunghoc = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdNhapQuyetDinh = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_ds = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_thong_ke = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.TabHocTiep.SuspendLayout()
        CType(Me.grdViewHocTiep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTotNghiep.SuspendLayout()
        CType(Me.grdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabThoiHoc.SuspendLayout()
        CType(Me.grdViewThoiHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNgungHoc.SuspendLayout()
        CType(Me.grdViewNgungHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabHocTiep
        '
        Me.TabHocTiep.Controls.Add(Me.Label2)
        Me.TabHocTiep.Controls.Add(Me.grdViewHocTiep)
        Me.TabHocTiep.Controls.Add(Me.lblSV_hoctiep)
        Me.TabHocTiep.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.TabHocTiep, "TabHocTiep")
        Me.TabHocTiep.Name = "TabHocTiep"
        Me.TabHocTiep.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'grdViewHocTiep
        '
        Me.grdViewHocTiep.AllowUserToAddRows = False
        Me.grdViewHocTiep.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewHocTiep, "grdViewHocTiep")
        Me.grdViewHocTiep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewHocTiep.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHocTiep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdViewHocTiep.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop1, Me.TBCHT_nam, Me.TBCHT_toan_khoa, Me.Tong_so_hoc_trinh_no2, Me.Danh_sach_hoc_phan_no})
        Me.grdViewHocTiep.Name = "grdViewHocTiep"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHocTiep.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop1
        '
        Me.Ten_lop1.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop1.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Ten_lop1, "Ten_lop1")
        Me.Ten_lop1.Name = "Ten_lop1"
        Me.Ten_lop1.ReadOnly = True
        '
        'TBCHT_nam
        '
        Me.TBCHT_nam.DataPropertyName = "TBCHT_nam"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT_nam.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.TBCHT_nam, "TBCHT_nam")
        Me.TBCHT_nam.Name = "TBCHT_nam"
        '
        'TBCHT_toan_khoa
        '
        Me.TBCHT_toan_khoa.DataPropertyName = "TBCHT_toan_khoa"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT_toan_khoa.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.TBCHT_toan_khoa, "TBCHT_toan_khoa")
        Me.TBCHT_toan_khoa.Name = "TBCHT_toan_khoa"
        Me.TBCHT_toan_khoa.ReadOnly = True
        '
        'Tong_so_hoc_trinh_no2
        '
        Me.Tong_so_hoc_trinh_no2.DataPropertyName = "Tong_so_hoc_trinh_no"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "N1"
        Me.Tong_so_hoc_trinh_no2.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Tong_so_hoc_trinh_no2, "Tong_so_hoc_trinh_no2")
        Me.Tong_so_hoc_trinh_no2.Name = "Tong_so_hoc_trinh_no2"
        '
        'Danh_sach_hoc_phan_no
        '
        Me.Danh_sach_hoc_phan_no.DataPropertyName = "Danh_sach_hoc_phan_no"
        resources.ApplyResources(Me.Danh_sach_hoc_phan_no, "Danh_sach_hoc_phan_no")
        Me.Danh_sach_hoc_phan_no.Name = "Danh_sach_hoc_phan_no"
        '
        'lblSV_hoctiep
        '
        resources.ApplyResources(Me.lblSV_hoctiep, "lblSV_hoctiep")
        Me.lblSV_hoctiep.BackColor = System.Drawing.Color.Transparent
        Me.lblSV_hoctiep.Name = "lblSV_hoctiep"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'TabTotNghiep
        '
        Me.TabTotNghiep.Controls.Add(Me.grdViewMain)
        resources.ApplyResources(Me.TabTotNghiep, "TabTotNghiep")
        Me.TabTotNghiep.Name = "TabTotNghiep"
        Me.TabTotNghiep.UseVisualStyleBackColor = True
        '
        'grdViewMain
        '
        Me.grdViewMain.AllowUserToAddRows = False
        Me.grdViewMain.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewMain, "grdViewMain")
        Me.grdViewMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewMain.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdViewMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_lop, Me.Hoc_tiep, Me.Ngung_hoc, Me.Thoi_hoc})
        Me.grdViewMain.Name = "grdViewMain"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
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
        'Hoc_tiep
        '
        Me.Hoc_tiep.DataPropertyName = "Hoc_tiep"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_tiep.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Hoc_tiep, "Hoc_tiep")
        Me.Hoc_tiep.Name = "Hoc_tiep"
        Me.Hoc_tiep.ReadOnly = True
        '
        'Ngung_hoc
        '
        Me.Ngung_hoc.DataPropertyName = "Ngung_hoc"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngung_hoc.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Ngung_hoc, "Ngung_hoc")
        Me.Ngung_hoc.Name = "Ngung_hoc"
        Me.Ngung_hoc.ReadOnly = True
        '
        'Thoi_hoc
        '
        Me.Thoi_hoc.DataPropertyName = "Thoi_hoc"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Thoi_hoc.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.Thoi_hoc, "Thoi_hoc")
        Me.Thoi_hoc.Name = "Thoi_hoc"
        Me.Thoi_hoc.ReadOnly = True
        '
        'cmbNam_hoc
        '
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_hoc.Items"), resources.GetString("cmbNam_hoc.Items1"), resources.GetString("cmbNam_hoc.Items2")})
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabTotNghiep)
        Me.TabControl1.Controls.Add(Me.TabHocTiep)
        Me.TabControl1.Controls.Add(Me.TabThoiHoc)
        Me.TabControl1.Controls.Add(Me.TabNgungHoc)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabThoiHoc
        '
        Me.TabThoiHoc.Controls.Add(Me.Label4)
        Me.TabThoiHoc.Controls.Add(Me.grdViewThoiHoc)
        Me.TabThoiHoc.Controls.Add(Me.chkAll)
        Me.TabThoiHoc.Controls.Add(Me.lblSV_ThoiHoc)
        Me.TabThoiHoc.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.TabThoiHoc, "TabThoiHoc")
        Me.TabThoiHoc.Name = "TabThoiHoc"
        Me.TabThoiHoc.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'grdViewThoiHoc
        '
        Me.grdViewThoiHoc.AllowUserToAddRows = False
        Me.grdViewThoiHoc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewThoiHoc, "grdViewThoiHoc")
        Me.grdViewThoiHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewThoiHoc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThoiHoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.grdViewThoiHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Ly_do, Me.Danh_sach_hoc_phan_no1, Me.CreateUserName1, Me.CreateDate1})
        Me.grdViewThoiHoc.Name = "grdViewThoiHoc"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewThoiHoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle25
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
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "TBCHT_toan_khoa"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "TBCHT_nam"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Tong_so_hoc_trinh_no"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'Ly_do
        '
        Me.Ly_do.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.Ly_do, "Ly_do")
        Me.Ly_do.Name = "Ly_do"
        '
        'Danh_sach_hoc_phan_no1
        '
        Me.Danh_sach_hoc_phan_no1.DataPropertyName = "Danh_sach_hoc_phan_no"
        resources.ApplyResources(Me.Danh_sach_hoc_phan_no1, "Danh_sach_hoc_phan_no1")
        Me.Danh_sach_hoc_phan_no1.Name = "Danh_sach_hoc_phan_no1"
        '
        'CreateUserName1
        '
        Me.CreateUserName1.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName1, "CreateUserName1")
        Me.CreateUserName1.Name = "CreateUserName1"
        '
        'CreateDate1
        '
        Me.CreateDate1.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate1, "CreateDate1")
        Me.CreateDate1.Name = "CreateDate1"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'lblSV_ThoiHoc
        '
        resources.ApplyResources(Me.lblSV_ThoiHoc, "lblSV_ThoiHoc")
        Me.lblSV_ThoiHoc.BackColor = System.Drawing.Color.Transparent
        Me.lblSV_ThoiHoc.Name = "lblSV_ThoiHoc"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'TabNgungHoc
        '
        Me.TabNgungHoc.Controls.Add(Me.Label6)
        Me.TabNgungHoc.Controls.Add(Me.grdViewNgungHoc)
        Me.TabNgungHoc.Controls.Add(Me.chkAll1)
        Me.TabNgungHoc.Controls.Add(Me.lblSV_ngunghoc)
        Me.TabNgungHoc.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.TabNgungHoc, "TabNgungHoc")
        Me.TabNgungHoc.Name = "TabNgungHoc"
        Me.TabNgungHoc.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'grdViewNgungHoc
        '
        Me.grdViewNgungHoc.AllowUserToAddRows = False
        Me.grdViewNgungHoc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewNgungHoc, "grdViewNgungHoc")
        Me.grdViewNgungHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewNgungHoc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewNgungHoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewNgungHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.Danh_sach_hoc_phan_no2, Me.CreateUserName2, Me.CreateDate2})
        Me.grdViewNgungHoc.Name = "grdViewNgungHoc"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewNgungHoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "TBCHT_toan_khoa"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "TBCHT_nam"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Tong_so_hoc_trinh_no"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'Danh_sach_hoc_phan_no2
        '
        Me.Danh_sach_hoc_phan_no2.DataPropertyName = "Danh_sach_hoc_phan_no"
        resources.ApplyResources(Me.Danh_sach_hoc_phan_no2, "Danh_sach_hoc_phan_no2")
        Me.Danh_sach_hoc_phan_no2.Name = "Danh_sach_hoc_phan_no2"
        '
        'CreateUserName2
        '
        Me.CreateUserName2.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.CreateUserName2, "CreateUserName2")
        Me.CreateUserName2.Name = "CreateUserName2"
        '
        'CreateDate2
        '
        Me.CreateDate2.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate2, "CreateDate2")
        Me.CreateDate2.Name = "CreateDate2"
        '
        'chkAll1
        '
        resources.ApplyResources(Me.chkAll1, "chkAll1")
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.UseVisualStyleBackColor = True
        '
        'lblSV_ngunghoc
        '
        resources.ApplyResources(Me.lblSV_ngunghoc, "lblSV_ngunghoc")
        Me.lblSV_ngunghoc.BackColor = System.Drawing.Color.Transparent
        Me.lblSV_ngunghoc.Name = "lblSV_ngunghoc"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdNhapQuyetDinh
        '
        Me.cmdNhapQuyetDinh.Image = My.Resources.Resources.PhanLoaiHocTap
        resources.ApplyResources(Me.cmdNhapQuyetDinh, "cmdNhapQuyetDinh")
        Me.cmdNhapQuyetDinh.Name = "cmdNhapQuyetDinh"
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
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdTongHop, Me.cmdPrint, Me.cmdNhapQuyetDinh, Me.cmdExcel, Me.cmdClose, Me.ProgressBar})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_ds, Me.cmdPrint_thong_ke})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_ds
        '
        Me.cmdPrint_ds.Image = My.Resources.Resources.Print
        Me.cmdPrint_ds.Name = "cmdPrint_ds"
        resources.ApplyResources(Me.cmdPrint_ds, "cmdPrint_ds")
        '
        'cmdPrint_thong_ke
        '
        Me.cmdPrint_thong_ke.Image = My.Resources.Resources.Print
        Me.cmdPrint_thong_ke.Name = "cmdPrint_thong_ke"
        resources.ApplyResources(Me.cmdPrint_thong_ke, "cmdPrint_thong_ke")
        '
        'ProgressBar
        '
        Me.ProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgressBar.Name = "ProgressBar"
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmXetHocTiepThoiHocNgungHoc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmXetHocTiepThoiHocNgungHoc"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabHocTiep.ResumeLayout(False)
        Me.TabHocTiep.PerformLayout()
        CType(Me.grdViewHocTiep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTotNghiep.ResumeLayout(False)
        CType(Me.grdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabThoiHoc.ResumeLayout(False)
        Me.TabThoiHoc.PerformLayout()
        CType(Me.grdViewThoiHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNgungHoc.ResumeLayout(False)
        Me.TabNgungHoc.PerformLayout()
        CType(Me.grdViewNgungHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabHocTiep As System.Windows.Forms.TabPage
    Friend WithEvents grdViewHocTiep As System.Windows.Forms.DataGridView
    Friend WithEvents lblSV_hoctiep As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabTotNghiep As System.Windows.Forms.TabPage
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdViewMain As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabNgungHoc As System.Windows.Forms.TabPage
    Friend WithEvents lblSV_ngunghoc As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabThoiHoc As System.Windows.Forms.TabPage
    Friend WithEvents lblSV_ThoiHoc As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNhapQuyetDinh As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_tiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngung_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thoi_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_ds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_thong_ke As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewThoiHoc As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewNgungHoc As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT_nam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT_toan_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_so_hoc_trinh_no2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Danh_sach_hoc_phan_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Danh_sach_hoc_phan_no1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Danh_sach_hoc_phan_no2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
