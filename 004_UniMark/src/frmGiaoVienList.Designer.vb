<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGiaoVienList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGiaoVienList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewGiangVien = New System.Windows.Forms.DataGridView()
        Me.ID_cb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_cb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ham = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_danh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuc_vu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_dien_thoai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dia_chi_lien_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Co_huu = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Kiem_giang = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Thinh_giang = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Not_Active = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmbKhoa = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbBoMon = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdViewMonDay = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdDeleteMon = New System.Windows.Forms.Button()
        Me.cmdAddMon = New System.Windows.Forms.Button()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTongSoMon = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgMonHoc = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTen_mon = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkAll_mon = New System.Windows.Forms.CheckBox()
        Me.chkAll_mon_gv = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewGiangVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewMonDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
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
        Me.grdViewGiangVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewGiangVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_cb, Me.Ma_cb, Me.Ho_ten, Me.Ngay_sinh, Me.Hoc_ham, Me.Hoc_vi, Me.Chuc_danh, Me.Chuc_vu, Me.So_dien_thoai, Me.Email, Me.Dia_chi_lien_he, Me.Co_huu, Me.Kiem_giang, Me.Thinh_giang, Me.Not_Active})
        Me.grdViewGiangVien.Name = "grdViewGiangVien"
        Me.grdViewGiangVien.ReadOnly = True
        '
        'ID_cb
        '
        Me.ID_cb.DataPropertyName = "ID_cb"
        resources.ApplyResources(Me.ID_cb, "ID_cb")
        Me.ID_cb.Name = "ID_cb"
        Me.ID_cb.ReadOnly = True
        '
        'Ma_cb
        '
        Me.Ma_cb.DataPropertyName = "Ma_cb"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_cb.DefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Hoc_ham
        '
        Me.Hoc_ham.DataPropertyName = "Hoc_ham"
        resources.ApplyResources(Me.Hoc_ham, "Hoc_ham")
        Me.Hoc_ham.Name = "Hoc_ham"
        Me.Hoc_ham.ReadOnly = True
        '
        'Hoc_vi
        '
        Me.Hoc_vi.DataPropertyName = "Hoc_vi"
        resources.ApplyResources(Me.Hoc_vi, "Hoc_vi")
        Me.Hoc_vi.Name = "Hoc_vi"
        Me.Hoc_vi.ReadOnly = True
        '
        'Chuc_danh
        '
        Me.Chuc_danh.DataPropertyName = "Chuc_danh"
        resources.ApplyResources(Me.Chuc_danh, "Chuc_danh")
        Me.Chuc_danh.Name = "Chuc_danh"
        Me.Chuc_danh.ReadOnly = True
        '
        'Chuc_vu
        '
        Me.Chuc_vu.DataPropertyName = "Chuc_vu"
        resources.ApplyResources(Me.Chuc_vu, "Chuc_vu")
        Me.Chuc_vu.Name = "Chuc_vu"
        Me.Chuc_vu.ReadOnly = True
        '
        'So_dien_thoai
        '
        Me.So_dien_thoai.DataPropertyName = "So_dien_thoai"
        resources.ApplyResources(Me.So_dien_thoai, "So_dien_thoai")
        Me.So_dien_thoai.Name = "So_dien_thoai"
        Me.So_dien_thoai.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'Dia_chi_lien_he
        '
        Me.Dia_chi_lien_he.DataPropertyName = "Dia_chi_lien_he"
        resources.ApplyResources(Me.Dia_chi_lien_he, "Dia_chi_lien_he")
        Me.Dia_chi_lien_he.Name = "Dia_chi_lien_he"
        Me.Dia_chi_lien_he.ReadOnly = True
        '
        'Co_huu
        '
        Me.Co_huu.DataPropertyName = "Co_huu"
        Me.Co_huu.FalseValue = "0"
        resources.ApplyResources(Me.Co_huu, "Co_huu")
        Me.Co_huu.Name = "Co_huu"
        Me.Co_huu.ReadOnly = True
        Me.Co_huu.TrueValue = "1"
        '
        'Kiem_giang
        '
        Me.Kiem_giang.DataPropertyName = "Kiem_giang"
        Me.Kiem_giang.FalseValue = "0"
        resources.ApplyResources(Me.Kiem_giang, "Kiem_giang")
        Me.Kiem_giang.Name = "Kiem_giang"
        Me.Kiem_giang.ReadOnly = True
        Me.Kiem_giang.TrueValue = "1"
        '
        'Thinh_giang
        '
        Me.Thinh_giang.DataPropertyName = "Thinh_giang"
        Me.Thinh_giang.FalseValue = "0"
        resources.ApplyResources(Me.Thinh_giang, "Thinh_giang")
        Me.Thinh_giang.Name = "Thinh_giang"
        Me.Thinh_giang.ReadOnly = True
        Me.Thinh_giang.TrueValue = "1"
        '
        'Not_Active
        '
        Me.Not_Active.DataPropertyName = "Not_Active"
        Me.Not_Active.FalseValue = "0"
        resources.ApplyResources(Me.Not_Active, "Not_Active")
        Me.Not_Active.Name = "Not_Active"
        Me.Not_Active.ReadOnly = True
        Me.Not_Active.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Not_Active.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Not_Active.TrueValue = "1"
        '
        'cmbKhoa
        '
        resources.ApplyResources(Me.cmbKhoa, "cmbKhoa")
        Me.cmbKhoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKhoa.Name = "cmbKhoa"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'cmbBoMon
        '
        resources.ApplyResources(Me.cmbBoMon, "cmbBoMon")
        Me.cmbBoMon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBoMon.Name = "cmbBoMon"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'grdViewMonDay
        '
        Me.grdViewMonDay.AllowUserToAddRows = False
        Me.grdViewMonDay.AllowUserToDeleteRows = False
        Me.grdViewMonDay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewMonDay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewMonDay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.Ky_hieu, Me.Ten_mon})
        resources.ApplyResources(Me.grdViewMonDay, "grdViewMonDay")
        Me.grdViewMonDay.Name = "grdViewMonDay"
        Me.grdViewMonDay.RowHeadersVisible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "False"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "True"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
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
        Me.cmdAddMon.Image = My.Resources.Resources.Add
        Me.cmdAddMon.Name = "cmdAddMon"
        Me.cmdAddMon.UseVisualStyleBackColor = True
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'lblTongSoMon
        '
        resources.ApplyResources(Me.lblTongSoMon, "lblTongSoMon")
        Me.lblTongSoMon.BackColor = System.Drawing.Color.Transparent
        Me.lblTongSoMon.ForeColor = System.Drawing.Color.Maroon
        Me.lblTongSoMon.Name = "lblTongSoMon"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'dgMonHoc
        '
        Me.dgMonHoc.AllowUserToAddRows = False
        Me.dgMonHoc.AllowUserToDeleteRows = False
        Me.dgMonHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMonHoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMonHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        resources.ApplyResources(Me.dgMonHoc, "dgMonHoc")
        Me.dgMonHoc.Name = "dgMonHoc"
        Me.dgMonHoc.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtTen_mon
        '
        resources.ApplyResources(Me.txtTen_mon, "txtTen_mon")
        Me.txtTen_mon.Name = "txtTen_mon"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dgMonHoc)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkAll_mon
        '
        resources.ApplyResources(Me.chkAll_mon, "chkAll_mon")
        Me.chkAll_mon.BackColor = System.Drawing.Color.Transparent
        Me.chkAll_mon.Name = "chkAll_mon"
        Me.chkAll_mon.UseVisualStyleBackColor = False
        '
        'chkAll_mon_gv
        '
        resources.ApplyResources(Me.chkAll_mon_gv, "chkAll_mon_gv")
        Me.chkAll_mon_gv.BackColor = System.Drawing.Color.Transparent
        Me.chkAll_mon_gv.Name = "chkAll_mon_gv"
        Me.chkAll_mon_gv.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.grdViewMonDay)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'frmGiaoVienList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkAll_mon_gv)
        Me.Controls.Add(Me.chkAll_mon)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.lblTongSoMon)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.cmdDeleteMon)
        Me.Controls.Add(Me.cmdAddMon)
        Me.Controls.Add(Me.cmbBoMon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbKhoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdViewGiangVien)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmGiaoVienList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewGiangVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewMonDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewGiangVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmbKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbBoMon As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdViewMonDay As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDeleteMon As System.Windows.Forms.Button
    Friend WithEvents cmdAddMon As System.Windows.Forms.Button
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTongSoMon As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgMonHoc As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAll_mon As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll_mon_gv As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ID_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ham As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_vi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_dien_thoai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_chi_lien_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Co_huu As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Kiem_giang As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Thinh_giang As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Not_Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
End Class
