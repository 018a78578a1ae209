<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoMonList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBoMonList))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdViewBoMon = New System.Windows.Forms.DataGridView()
        Me.grdViewBoMonMonHoc = New System.Windows.Forms.DataGridView()
        Me.ID_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chon_bot_mon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdViewBoMonGiangVien = New System.Windows.Forms.DataGridView()
        Me.ID_cb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chon_giao_vien1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_cb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnThemMon = New System.Windows.Forms.Button()
        Me.btnXoaMon = New System.Windows.Forms.Button()
        Me.btnXoaGV = New System.Windows.Forms.Button()
        Me.btnThemGV = New System.Windows.Forms.Button()
        Me.grdViewMonHoc = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdViewGiangVien = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chon_giao_vien = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTen_mon_hoc = New System.Windows.Forms.TextBox()
        Me.txtMa_mon_hoc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTen_giao_vien = New System.Windows.Forms.TextBox()
        Me.txtMa_giao_vien = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTong_so_giao_vien = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTong_so_mon = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkAll_mon = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkAll_gv = New System.Windows.Forms.CheckBox()
        Me.ID_bm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_bm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_bm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_gv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewBoMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewBoMonMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewBoMonGiangVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewGiangVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdPrint, Me.cmdClose})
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
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewBoMon
        '
        Me.grdViewBoMon.AllowUserToAddRows = False
        Me.grdViewBoMon.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewBoMon, "grdViewBoMon")
        Me.grdViewBoMon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewBoMon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewBoMon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_bm, Me.Ma_bm, Me.Ten_bm, Me.So_mon, Me.So_gv, Me.So_nhom})
        Me.grdViewBoMon.Name = "grdViewBoMon"
        Me.grdViewBoMon.ReadOnly = True
        '
        'grdViewBoMonMonHoc
        '
        Me.grdViewBoMonMonHoc.AllowUserToAddRows = False
        Me.grdViewBoMonMonHoc.AllowUserToDeleteRows = False
        Me.grdViewBoMonMonHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewBoMonMonHoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewBoMonMonHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_mon, Me.Chon_bot_mon, Me.Ky_hieu, Me.Ten_mon})
        resources.ApplyResources(Me.grdViewBoMonMonHoc, "grdViewBoMonMonHoc")
        Me.grdViewBoMonMonHoc.Name = "grdViewBoMonMonHoc"
        '
        'ID_mon
        '
        Me.ID_mon.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.ID_mon, "ID_mon")
        Me.ID_mon.Name = "ID_mon"
        '
        'Chon_bot_mon
        '
        Me.Chon_bot_mon.DataPropertyName = "Chon"
        Me.Chon_bot_mon.FalseValue = "False"
        resources.ApplyResources(Me.Chon_bot_mon, "Chon_bot_mon")
        Me.Chon_bot_mon.Name = "Chon_bot_mon"
        Me.Chon_bot_mon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon_bot_mon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon_bot_mon.TrueValue = "True"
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
        Me.Ten_mon.FillWeight = 250.0!
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'grdViewBoMonGiangVien
        '
        Me.grdViewBoMonGiangVien.AllowUserToAddRows = False
        Me.grdViewBoMonGiangVien.AllowUserToDeleteRows = False
        Me.grdViewBoMonGiangVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewBoMonGiangVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewBoMonGiangVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_cb, Me.Chon_giao_vien1, Me.Ma_cb, Me.Ho_ten})
        resources.ApplyResources(Me.grdViewBoMonGiangVien, "grdViewBoMonGiangVien")
        Me.grdViewBoMonGiangVien.Name = "grdViewBoMonGiangVien"
        '
        'ID_cb
        '
        Me.ID_cb.DataPropertyName = "ID_cb"
        resources.ApplyResources(Me.ID_cb, "ID_cb")
        Me.ID_cb.Name = "ID_cb"
        '
        'Chon_giao_vien1
        '
        Me.Chon_giao_vien1.DataPropertyName = "Chon"
        Me.Chon_giao_vien1.FalseValue = "False"
        resources.ApplyResources(Me.Chon_giao_vien1, "Chon_giao_vien1")
        Me.Chon_giao_vien1.Name = "Chon_giao_vien1"
        Me.Chon_giao_vien1.TrueValue = "True"
        '
        'Ma_cb
        '
        Me.Ma_cb.DataPropertyName = "Ma_cb"
        resources.ApplyResources(Me.Ma_cb, "Ma_cb")
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.FillWeight = 250.0!
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'btnThemMon
        '
        resources.ApplyResources(Me.btnThemMon, "btnThemMon")
        Me.btnThemMon.Image = My.Resources.Resources.Add
        Me.btnThemMon.Name = "btnThemMon"
        Me.btnThemMon.UseVisualStyleBackColor = True
        '
        'btnXoaMon
        '
        resources.ApplyResources(Me.btnXoaMon, "btnXoaMon")
        Me.btnXoaMon.Image = My.Resources.Resources.Delete
        Me.btnXoaMon.Name = "btnXoaMon"
        Me.btnXoaMon.UseVisualStyleBackColor = True
        '
        'btnXoaGV
        '
        resources.ApplyResources(Me.btnXoaGV, "btnXoaGV")
        Me.btnXoaGV.Image = My.Resources.Resources.Delete
        Me.btnXoaGV.Name = "btnXoaGV"
        Me.btnXoaGV.UseVisualStyleBackColor = True
        '
        'btnThemGV
        '
        resources.ApplyResources(Me.btnThemGV, "btnThemGV")
        Me.btnThemGV.Image = My.Resources.Resources.Add
        Me.btnThemGV.Name = "btnThemGV"
        Me.btnThemGV.UseVisualStyleBackColor = True
        '
        'grdViewMonHoc
        '
        Me.grdViewMonHoc.AllowUserToAddRows = False
        Me.grdViewMonHoc.AllowUserToDeleteRows = False
        Me.grdViewMonHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewMonHoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewMonHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Chon, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        resources.ApplyResources(Me.grdViewMonHoc, "grdViewMonHoc")
        Me.grdViewMonHoc.Name = "grdViewMonHoc"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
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
        Me.DataGridViewTextBoxColumn3.FillWeight = 250.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'grdViewGiangVien
        '
        Me.grdViewGiangVien.AllowUserToAddRows = False
        Me.grdViewGiangVien.AllowUserToDeleteRows = False
        Me.grdViewGiangVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewGiangVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewGiangVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.Chon_giao_vien, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        resources.ApplyResources(Me.grdViewGiangVien, "grdViewGiangVien")
        Me.grdViewGiangVien.Name = "grdViewGiangVien"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ID_cb"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'Chon_giao_vien
        '
        Me.Chon_giao_vien.DataPropertyName = "Chon"
        Me.Chon_giao_vien.FalseValue = "False"
        resources.ApplyResources(Me.Chon_giao_vien, "Chon_giao_vien")
        Me.Chon_giao_vien.Name = "Chon_giao_vien"
        Me.Chon_giao_vien.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon_giao_vien.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon_giao_vien.TrueValue = "True"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ma_cb"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn6.FillWeight = 250.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'txtTen_mon_hoc
        '
        resources.ApplyResources(Me.txtTen_mon_hoc, "txtTen_mon_hoc")
        Me.txtTen_mon_hoc.Name = "txtTen_mon_hoc"
        '
        'txtMa_mon_hoc
        '
        resources.ApplyResources(Me.txtMa_mon_hoc, "txtMa_mon_hoc")
        Me.txtMa_mon_hoc.Name = "txtMa_mon_hoc"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'txtTen_giao_vien
        '
        resources.ApplyResources(Me.txtTen_giao_vien, "txtTen_giao_vien")
        Me.txtTen_giao_vien.Name = "txtTen_giao_vien"
        '
        'txtMa_giao_vien
        '
        resources.ApplyResources(Me.txtMa_giao_vien, "txtMa_giao_vien")
        Me.txtMa_giao_vien.Name = "txtMa_giao_vien"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'lblTong_so_giao_vien
        '
        resources.ApplyResources(Me.lblTong_so_giao_vien, "lblTong_so_giao_vien")
        Me.lblTong_so_giao_vien.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_giao_vien.Name = "lblTong_so_giao_vien"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'lblTong_so_mon
        '
        resources.ApplyResources(Me.lblTong_so_mon, "lblTong_so_mon")
        Me.lblTong_so_mon.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_mon.Name = "lblTong_so_mon"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.grdViewMonHoc)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.grdViewBoMonMonHoc)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkAll_mon
        '
        resources.ApplyResources(Me.chkAll_mon, "chkAll_mon")
        Me.chkAll_mon.BackColor = System.Drawing.Color.Transparent
        Me.chkAll_mon.Name = "chkAll_mon"
        Me.chkAll_mon.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.grdViewGiangVien)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.grdViewBoMonGiangVien)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chkAll_gv
        '
        resources.ApplyResources(Me.chkAll_gv, "chkAll_gv")
        Me.chkAll_gv.BackColor = System.Drawing.Color.Transparent
        Me.chkAll_gv.Name = "chkAll_gv"
        Me.chkAll_gv.UseVisualStyleBackColor = False
        '
        'ID_bm
        '
        Me.ID_bm.DataPropertyName = "ID_bm"
        resources.ApplyResources(Me.ID_bm, "ID_bm")
        Me.ID_bm.Name = "ID_bm"
        Me.ID_bm.ReadOnly = True
        '
        'Ma_bm
        '
        Me.Ma_bm.DataPropertyName = "Ma_bo_mon"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_bm.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ma_bm, "Ma_bm")
        Me.Ma_bm.Name = "Ma_bm"
        Me.Ma_bm.ReadOnly = True
        '
        'Ten_bm
        '
        Me.Ten_bm.DataPropertyName = "Bo_mon"
        Me.Ten_bm.FillWeight = 300.0!
        resources.ApplyResources(Me.Ten_bm, "Ten_bm")
        Me.Ten_bm.Name = "Ten_bm"
        Me.Ten_bm.ReadOnly = True
        '
        'So_mon
        '
        Me.So_mon.DataPropertyName = "So_mon"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_mon.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.So_mon, "So_mon")
        Me.So_mon.Name = "So_mon"
        Me.So_mon.ReadOnly = True
        '
        'So_gv
        '
        Me.So_gv.DataPropertyName = "So_giang_vien"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_gv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.So_gv, "So_gv")
        Me.So_gv.Name = "So_gv"
        Me.So_gv.ReadOnly = True
        '
        'So_nhom
        '
        Me.So_nhom.DataPropertyName = "So_nhom"
        resources.ApplyResources(Me.So_nhom, "So_nhom")
        Me.So_nhom.Name = "So_nhom"
        Me.So_nhom.ReadOnly = True
        '
        'frmBoMonList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.chkAll_gv)
        Me.Controls.Add(Me.chkAll_mon)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTong_so_giao_vien)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblTong_so_mon)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMa_giao_vien)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTen_giao_vien)
        Me.Controls.Add(Me.txtMa_mon_hoc)
        Me.Controls.Add(Me.txtTen_mon_hoc)
        Me.Controls.Add(Me.btnXoaGV)
        Me.Controls.Add(Me.btnThemGV)
        Me.Controls.Add(Me.btnXoaMon)
        Me.Controls.Add(Me.btnThemMon)
        Me.Controls.Add(Me.grdViewBoMon)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmBoMonList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewBoMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewBoMonMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewBoMonGiangVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewGiangVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewBoMon As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewBoMonMonHoc As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewBoMonGiangVien As System.Windows.Forms.DataGridView
    Friend WithEvents btnThemMon As System.Windows.Forms.Button
    Friend WithEvents btnXoaMon As System.Windows.Forms.Button
    Friend WithEvents btnXoaGV As System.Windows.Forms.Button
    Friend WithEvents btnThemGV As System.Windows.Forms.Button
    Friend WithEvents grdViewMonHoc As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewGiangVien As System.Windows.Forms.DataGridView
    Friend WithEvents txtTen_mon_hoc As System.Windows.Forms.TextBox
    Friend WithEvents txtMa_mon_hoc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTen_giao_vien As System.Windows.Forms.TextBox
    Friend WithEvents txtMa_giao_vien As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ID_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon_bot_mon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon_giao_vien1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon_giao_vien As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTong_so_giao_vien As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTong_so_mon As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAll_mon As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAll_gv As System.Windows.Forms.CheckBox
    Friend WithEvents ID_bm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_bm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_bm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_gv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_nhom As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
