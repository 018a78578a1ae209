<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBangDiemChiTietSinhVien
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBangDiemChiTietSinhVien))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.cmdPrintEn = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.grdViewDanhSachSinhVien = New System.Windows.Forms.DataGridView
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmbBangdiem = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.lblLan_cap = New System.Windows.Forms.Label
        Me.Xep_loai_tn = New System.Windows.Forms.Label
        Me.optAll = New System.Windows.Forms.CheckBox
        Me.radNganhChinh = New System.Windows.Forms.RadioButton
        Me.radNganh2 = New System.Windows.Forms.RadioButton
        Me.txtMa_sv = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkIn_truc_tiep = New System.Windows.Forms.CheckBox
        Me.chkThoiHoc = New System.Windows.Forms.CheckBox
        Me.cmbMau = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbHienThiHocPhan = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CtrBangDiem = New UniMark.BangDiemSinhVien
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop
        Me.HeKhoaKhoaNganh21 = New UniMark.HeKhoaKhoaNganh2
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint, Me.cmdPrintEn, Me.cmdExcel, Me.cmdClose, Me.ToolStripSeparator1})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintEn
        '
        Me.cmdPrintEn.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintEn, "cmdPrintEn")
        Me.cmdPrintEn.Name = "cmdPrintEn"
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'grdViewDanhSachSinhVien
        '
        Me.grdViewDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdViewDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachSinhVien, "grdViewDanhSachSinhVien")
        Me.grdViewDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ten_lop})
        Me.grdViewDanhSachSinhVien.Name = "grdViewDanhSachSinhVien"
        Me.grdViewDanhSachSinhVien.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle4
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
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'cmbBangdiem
        '
        Me.cmbBangdiem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBangdiem.Items.AddRange(New Object() {resources.GetString("cmbBangdiem.Items"), resources.GetString("cmbBangdiem.Items1"), resources.GetString("cmbBangdiem.Items2")})
        resources.ApplyResources(Me.cmbBangdiem, "cmbBangdiem")
        Me.cmbBangdiem.Name = "cmbBangdiem"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'cmbNam_hoc
        '
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'cmbHoc_ky
        '
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'lblLan_cap
        '
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'Xep_loai_tn
        '
        resources.ApplyResources(Me.Xep_loai_tn, "Xep_loai_tn")
        Me.Xep_loai_tn.BackColor = System.Drawing.Color.Transparent
        Me.Xep_loai_tn.Name = "Xep_loai_tn"
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAll, "optAll")
        Me.optAll.Name = "optAll"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'radNganhChinh
        '
        resources.ApplyResources(Me.radNganhChinh, "radNganhChinh")
        Me.radNganhChinh.BackColor = System.Drawing.Color.Transparent
        Me.radNganhChinh.Checked = True
        Me.radNganhChinh.Name = "radNganhChinh"
        Me.radNganhChinh.TabStop = True
        Me.radNganhChinh.UseVisualStyleBackColor = False
        '
        'radNganh2
        '
        resources.ApplyResources(Me.radNganh2, "radNganh2")
        Me.radNganh2.BackColor = System.Drawing.Color.Transparent
        Me.radNganh2.Name = "radNganh2"
        Me.radNganh2.UseVisualStyleBackColor = False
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
        'chkIn_truc_tiep
        '
        Me.chkIn_truc_tiep.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkIn_truc_tiep, "chkIn_truc_tiep")
        Me.chkIn_truc_tiep.Name = "chkIn_truc_tiep"
        Me.chkIn_truc_tiep.UseVisualStyleBackColor = False
        '
        'chkThoiHoc
        '
        resources.ApplyResources(Me.chkThoiHoc, "chkThoiHoc")
        Me.chkThoiHoc.BackColor = System.Drawing.Color.Transparent
        Me.chkThoiHoc.Name = "chkThoiHoc"
        Me.chkThoiHoc.UseVisualStyleBackColor = False
        '
        'cmbMau
        '
        Me.cmbMau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMau.Items.AddRange(New Object() {resources.GetString("cmbMau.Items"), resources.GetString("cmbMau.Items1"), resources.GetString("cmbMau.Items2")})
        resources.ApplyResources(Me.cmbMau, "cmbMau")
        Me.cmbMau.Name = "cmbMau"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'cmbHienThiHocPhan
        '
        Me.cmbHienThiHocPhan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHienThiHocPhan.Items.AddRange(New Object() {resources.GetString("cmbHienThiHocPhan.Items"), resources.GetString("cmbHienThiHocPhan.Items1"), resources.GetString("cmbHienThiHocPhan.Items2"), resources.GetString("cmbHienThiHocPhan.Items3")})
        resources.ApplyResources(Me.cmbHienThiHocPhan, "cmbHienThiHocPhan")
        Me.cmbHienThiHocPhan.Name = "cmbHienThiHocPhan"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CtrBangDiem
        '
        resources.ApplyResources(Me.CtrBangDiem, "CtrBangDiem")
        Me.CtrBangDiem.BackColor = System.Drawing.Color.Transparent
        Me.CtrBangDiem.Name = "CtrBangDiem"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'HeKhoaKhoaNganh21
        '
        resources.ApplyResources(Me.HeKhoaKhoaNganh21, "HeKhoaKhoaNganh21")
        Me.HeKhoaKhoaNganh21.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaNganh21.Name = "HeKhoaKhoaNganh21"
        '
        'frmBangDiemChiTietSinhVien
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbHienThiHocPhan)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbBangdiem)
        Me.Controls.Add(Me.CtrBangDiem)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.cmbMau)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkThoiHoc)
        Me.Controls.Add(Me.chkIn_truc_tiep)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.radNganh2)
        Me.Controls.Add(Me.radNganhChinh)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.grdViewDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Xep_loai_tn)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.HeKhoaKhoaNganh21)
        Me.KeyPreview = True
        Me.Name = "frmBangDiemChiTietSinhVien"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents grdViewDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents cmbBangdiem As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents Xep_loai_tn As System.Windows.Forms.Label
    Friend WithEvents cmdPrintEn As System.Windows.Forms.ToolStripButton
    Friend WithEvents optAll As System.Windows.Forms.CheckBox
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents radNganhChinh As System.Windows.Forms.RadioButton
    Friend WithEvents radNganh2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkIn_truc_tiep As System.Windows.Forms.CheckBox
    Friend WithEvents chkThoiHoc As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMau As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CtrBangDiem As UniMark.BangDiemSinhVien
    Friend WithEvents HeKhoaKhoaNganh21 As UniMark.HeKhoaKhoaNganh2
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbHienThiHocPhan As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
