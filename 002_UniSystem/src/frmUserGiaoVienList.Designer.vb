<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGiaoVienList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserGiaoVienList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdLuu = New System.Windows.Forms.ToolStripButton
        Me.cmdCreateTenDangNhap = New System.Windows.Forms.ToolStripButton
        Me.cmdCreateMatKhau = New System.Windows.Forms.ToolStripButton
        Me.cmdCoVan = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewGiangVien = New System.Windows.Forms.DataGridView
        Me.cmbKhoa = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbBoMon = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grdViewMon = New System.Windows.Forms.DataGridView
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.lblTong_so = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdViewLop = New System.Windows.Forms.DataGridView
        Me.chkMonAll = New System.Windows.Forms.CheckBox
        Me.chkLopAll = New System.Windows.Forms.CheckBox
        Me.cmdDeleteLop = New System.Windows.Forms.Button
        Me.cmdAddLop = New System.Windows.Forms.Button
        Me.cmdDeleteMon = New System.Windows.Forms.Button
        Me.cmdAddMon = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtHo_ten = New System.Windows.Forms.TextBox
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ID_cb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_cb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_dang_nhap = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Mat_khau = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Locked = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ChonLop = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewGiangVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLuu, Me.cmdCreateTenDangNhap, Me.cmdCreateMatKhau, Me.cmdCoVan, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdLuu
        '
        resources.ApplyResources(Me.cmdLuu, "cmdLuu")
        Me.cmdLuu.Image = My.Resources.Resources.Save
        Me.cmdLuu.Name = "cmdLuu"
        '
        'cmdCreateTenDangNhap
        '
        Me.cmdCreateTenDangNhap.Image = My.Resources.Resources.User
        resources.ApplyResources(Me.cmdCreateTenDangNhap, "cmdCreateTenDangNhap")
        Me.cmdCreateTenDangNhap.Name = "cmdCreateTenDangNhap"
        '
        'cmdCreateMatKhau
        '
        resources.ApplyResources(Me.cmdCreateMatKhau, "cmdCreateMatKhau")
        Me.cmdCreateMatKhau.Image = My.Resources.Resources.DangNhap
        Me.cmdCreateMatKhau.Name = "cmdCreateMatKhau"
        '
        'cmdCoVan
        '
        Me.cmdCoVan.Image = My.Resources.Resources.User
        resources.ApplyResources(Me.cmdCoVan, "cmdCoVan")
        Me.cmdCoVan.Name = "cmdCoVan"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewGiangVien
        '
        Me.grdViewGiangVien.AllowUserToAddRows = False
        Me.grdViewGiangVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewGiangVien, "grdViewGiangVien")
        Me.grdViewGiangVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewGiangVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_cb, Me.Ma_cb, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_dang_nhap, Me.Mat_khau, Me.Locked})
        Me.grdViewGiangVien.Name = "grdViewGiangVien"
        '
        'cmbKhoa
        '
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbKhoa, "cmbKhoa")
        Me.cmbKhoa.Name = "cmbKhoa"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbBoMon
        '
        Me.cmbBoMon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbBoMon, "cmbBoMon")
        Me.cmbBoMon.Name = "cmbBoMon"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grdViewMon
        '
        Me.grdViewMon.AllowUserToAddRows = False
        Me.grdViewMon.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewMon, "grdViewMon")
        Me.grdViewMon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewMon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ky_hieu, Me.Ten_mon})
        Me.grdViewMon.Name = "grdViewMon"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID_cb"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ma_cb"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Hoc_ham"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Hoc_vi"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Chuc_danh"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Chuc_vu"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'grdViewLop
        '
        Me.grdViewLop.AllowUserToAddRows = False
        Me.grdViewLop.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewLop, "grdViewLop")
        Me.grdViewLop.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewLop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewLop.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ChonLop, Me.DataGridViewTextBoxColumn14})
        Me.grdViewLop.Name = "grdViewLop"
        '
        'chkMonAll
        '
        resources.ApplyResources(Me.chkMonAll, "chkMonAll")
        Me.chkMonAll.BackColor = System.Drawing.Color.Transparent
        Me.chkMonAll.Name = "chkMonAll"
        Me.chkMonAll.UseVisualStyleBackColor = False
        '
        'chkLopAll
        '
        resources.ApplyResources(Me.chkLopAll, "chkLopAll")
        Me.chkLopAll.BackColor = System.Drawing.Color.Transparent
        Me.chkLopAll.Name = "chkLopAll"
        Me.chkLopAll.UseVisualStyleBackColor = False
        '
        'cmdDeleteLop
        '
        resources.ApplyResources(Me.cmdDeleteLop, "cmdDeleteLop")
        Me.cmdDeleteLop.Image = My.Resources.Resources.Delete
        Me.cmdDeleteLop.Name = "cmdDeleteLop"
        Me.cmdDeleteLop.UseVisualStyleBackColor = True
        '
        'cmdAddLop
        '
        resources.ApplyResources(Me.cmdAddLop, "cmdAddLop")
        Me.cmdAddLop.Name = "cmdAddLop"
        Me.cmdAddLop.UseVisualStyleBackColor = True
        '
        'cmdDeleteMon
        '
        resources.ApplyResources(Me.cmdDeleteMon, "cmdDeleteMon")
        Me.cmdDeleteMon.Image = My.Resources.Resources.Delete
        Me.cmdDeleteMon.Name = "cmdDeleteMon"
        Me.cmdDeleteMon.UseVisualStyleBackColor = True
        '
        'cmdAddMon
        '
        resources.ApplyResources(Me.cmdAddMon, "cmdAddMon")
        Me.cmdAddMon.Name = "cmdAddMon"
        Me.cmdAddMon.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'cmbHoc_ky
        '
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbNam_hoc
        '
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'ID_cb
        '
        Me.ID_cb.DataPropertyName = "ID_cb"
        resources.ApplyResources(Me.ID_cb, "ID_cb")
        Me.ID_cb.Name = "ID_cb"
        '
        'Ma_cb
        '
        Me.Ma_cb.DataPropertyName = "Ma_cb"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_cb.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ma_cb, "Ma_cb")
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.ReadOnly = True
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_dang_nhap
        '
        Me.Ten_dang_nhap.DataPropertyName = "Ten_dang_nhap"
        resources.ApplyResources(Me.Ten_dang_nhap, "Ten_dang_nhap")
        Me.Ten_dang_nhap.Name = "Ten_dang_nhap"
        '
        'Mat_khau
        '
        Me.Mat_khau.DataPropertyName = "Mat_khau"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Mat_khau.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Mat_khau, "Mat_khau")
        Me.Mat_khau.Name = "Mat_khau"
        '
        'Locked
        '
        Me.Locked.DataPropertyName = "Locked"
        resources.ApplyResources(Me.Locked, "Locked")
        Me.Locked.Name = "Locked"
        Me.Locked.ReadOnly = True
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.FillWeight = 50.0!
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        Me.Ky_hieu.Frozen = True
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        Me.Ten_mon.FillWeight = 500.0!
        Me.Ten_mon.Frozen = True
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'ChonLop
        '
        Me.ChonLop.DataPropertyName = "Chon"
        Me.ChonLop.FalseValue = "0"
        Me.ChonLop.FillWeight = 50.0!
        Me.ChonLop.Frozen = True
        resources.ApplyResources(Me.ChonLop, "ChonLop")
        Me.ChonLop.Name = "ChonLop"
        Me.ChonLop.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ChonLop.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ChonLop.TrueValue = "1"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Ten_lop"
        Me.DataGridViewTextBoxColumn14.FillWeight = 250.0!
        Me.DataGridViewTextBoxColumn14.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'frmUserGiaoVienList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkLopAll)
        Me.Controls.Add(Me.chkMonAll)
        Me.Controls.Add(Me.cmdDeleteLop)
        Me.Controls.Add(Me.cmdAddLop)
        Me.Controls.Add(Me.grdViewLop)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.cmdDeleteMon)
        Me.Controls.Add(Me.cmdAddMon)
        Me.Controls.Add(Me.grdViewMon)
        Me.Controls.Add(Me.cmbBoMon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdViewGiangVien)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmUserGiaoVienList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewGiangVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewLop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdLuu As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCreateTenDangNhap As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewGiangVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbBoMon As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdViewMon As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDeleteMon As System.Windows.Forms.Button
    Friend WithEvents cmdAddMon As System.Windows.Forms.Button
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents cmdCreateMatKhau As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewLop As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDeleteLop As System.Windows.Forms.Button
    Friend WithEvents cmdAddLop As System.Windows.Forms.Button
    Friend WithEvents chkMonAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkLopAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdCoVan As System.Windows.Forms.ToolStripButton
    Friend WithEvents ID_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_dang_nhap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mat_khau As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Locked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChonLop As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
