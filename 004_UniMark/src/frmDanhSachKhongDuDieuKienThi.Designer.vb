<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachKhongDuDieuKienThi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachKhongDuDieuKienThi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdTongHop = New System.Windows.Forms.ToolStripButton()
        Me.cmdDuyet = New System.Windows.Forms.ToolStripButton()
        Me.cmdBoDuyet = New System.Windows.Forms.ToolStripButton()
        Me.cmdCapNhatDieuKienDuThi = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintHocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintTatCaHocPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_HocPhan1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.labSo_ban_ghi = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.grdViewKhongDuThi = New System.Windows.Forms.DataGridView()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hoc_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_thuyet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Thuc_hanh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tiet_nghi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tiet_nghi_TH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_hoc_kt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Duyet = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewKhongDuThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTongHop, Me.cmdDuyet, Me.cmdBoDuyet, Me.cmdCapNhatDieuKienDuThi, Me.cmdPrint, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdTongHop
        '
        Me.cmdTongHop.Image = Global.UniMark.My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdTongHop, "cmdTongHop")
        Me.cmdTongHop.Name = "cmdTongHop"
        '
        'cmdDuyet
        '
        Me.cmdDuyet.Image = Global.UniMark.My.Resources.Resources.ok
        resources.ApplyResources(Me.cmdDuyet, "cmdDuyet")
        Me.cmdDuyet.Name = "cmdDuyet"
        '
        'cmdBoDuyet
        '
        Me.cmdBoDuyet.Image = Global.UniMark.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdBoDuyet, "cmdBoDuyet")
        Me.cmdBoDuyet.Name = "cmdBoDuyet"
        '
        'cmdCapNhatDieuKienDuThi
        '
        Me.cmdCapNhatDieuKienDuThi.Image = Global.UniMark.My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdCapNhatDieuKienDuThi, "cmdCapNhatDieuKienDuThi")
        Me.cmdCapNhatDieuKienDuThi.Name = "cmdCapNhatDieuKienDuThi"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintHocPhan, Me.cmdPrintTatCaHocPhan, Me.cmdPrint_HocPhan1})
        Me.cmdPrint.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintHocPhan
        '
        Me.cmdPrintHocPhan.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintHocPhan.Name = "cmdPrintHocPhan"
        resources.ApplyResources(Me.cmdPrintHocPhan, "cmdPrintHocPhan")
        '
        'cmdPrintTatCaHocPhan
        '
        Me.cmdPrintTatCaHocPhan.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintTatCaHocPhan.Name = "cmdPrintTatCaHocPhan"
        resources.ApplyResources(Me.cmdPrintTatCaHocPhan, "cmdPrintTatCaHocPhan")
        '
        'cmdPrint_HocPhan1
        '
        Me.cmdPrint_HocPhan1.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrint_HocPhan1.Name = "cmdPrint_HocPhan1"
        resources.ApplyResources(Me.cmdPrint_HocPhan1, "cmdPrint_HocPhan1")
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'labSo_ban_ghi
        '
        resources.ApplyResources(Me.labSo_ban_ghi, "labSo_ban_ghi")
        Me.labSo_ban_ghi.BackColor = System.Drawing.Color.Transparent
        Me.labSo_ban_ghi.Name = "labSo_ban_ghi"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbID_mon
        '
        Me.cmbID_mon.DropDownWidth = 400
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.Name = "cmbID_mon"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'grdViewKhongDuThi
        '
        Me.grdViewKhongDuThi.AllowUserToAddRows = False
        Me.grdViewKhongDuThi.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewKhongDuThi, "grdViewKhongDuThi")
        Me.grdViewKhongDuThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewKhongDuThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Ky_hieu, Me.DataGridViewTextBoxColumn5, Me.So_hoc_trinh, Me.Ly_thuyet, Me.Thuc_hanh, Me.So_tiet_nghi, Me.So_tiet_nghi_TH, Me.DataGridViewTextBoxColumn6, Me.Lan_hoc_kt, Me.Duyet})
        Me.grdViewKhongDuThi.Name = "grdViewKhongDuThi"
        '
        'txtHo_ten
        '
        resources.ApplyResources(Me.txtHo_ten, "txtHo_ten")
        Me.txtHo_ten.Name = "txtHo_ten"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'cmbHien_thi
        '
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2")})
        Me.cmbHien_thi.Name = "cmbHien_thi"
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'So_hoc_trinh
        '
        Me.So_hoc_trinh.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_hoc_trinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.So_hoc_trinh, "So_hoc_trinh")
        Me.So_hoc_trinh.Name = "So_hoc_trinh"
        '
        'Ly_thuyet
        '
        Me.Ly_thuyet.DataPropertyName = "Ly_thuyet"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ly_thuyet.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ly_thuyet, "Ly_thuyet")
        Me.Ly_thuyet.Name = "Ly_thuyet"
        '
        'Thuc_hanh
        '
        Me.Thuc_hanh.DataPropertyName = "Thuc_hanh"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Thuc_hanh.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Thuc_hanh, "Thuc_hanh")
        Me.Thuc_hanh.Name = "Thuc_hanh"
        '
        'So_tiet_nghi
        '
        Me.So_tiet_nghi.DataPropertyName = "So_tiet_nghi"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tiet_nghi.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.So_tiet_nghi, "So_tiet_nghi")
        Me.So_tiet_nghi.Name = "So_tiet_nghi"
        '
        'So_tiet_nghi_TH
        '
        Me.So_tiet_nghi_TH.DataPropertyName = "So_tiet_nghi_TH"
        resources.ApplyResources(Me.So_tiet_nghi_TH, "So_tiet_nghi_TH")
        Me.So_tiet_nghi_TH.Name = "So_tiet_nghi_TH"
        Me.So_tiet_nghi_TH.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'Lan_hoc_kt
        '
        Me.Lan_hoc_kt.DataPropertyName = "Lan_hoc_kt"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_hoc_kt.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Lan_hoc_kt, "Lan_hoc_kt")
        Me.Lan_hoc_kt.Name = "Lan_hoc_kt"
        '
        'Duyet
        '
        Me.Duyet.DataPropertyName = "Duyet"
        Me.Duyet.FalseValue = "0"
        resources.ApplyResources(Me.Duyet, "Duyet")
        Me.Duyet.Name = "Duyet"
        Me.Duyet.ReadOnly = True
        Me.Duyet.TrueValue = "1"
        '
        'frmDanhSachKhongDuDieuKienThi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grdViewKhongDuThi)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmDanhSachKhongDuDieuKienThi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewKhongDuThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents cmdTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents grdViewKhongDuThi As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintHocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintTatCaHocPhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_HocPhan1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdDuyet As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBoDuyet As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCapNhatDieuKienDuThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hoc_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_thuyet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thuc_hanh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet_nghi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet_nghi_TH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_hoc_kt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Duyet As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class
