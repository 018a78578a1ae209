<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetNgungHocThoiHocNganh2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetNgungHocThoiHocNganh2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdLocDanhSach = New System.Windows.Forms.ToolStripButton()
        Me.cmdNganh2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdNgungNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdThoiHocNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdHocTiepNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.labSo_ban_ghi = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblSo_sv = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grdViewSinhVienNganh2 = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_nganh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT4_01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT4_02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeKhoaKhoaNganh2 = New UniMark.HeKhoaKhoaNganh2()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewSinhVienNganh2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdLocDanhSach, Me.cmdNganh2, Me.cmbExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdLocDanhSach
        '
        Me.cmdLocDanhSach.Image = Global.UniMark.My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdLocDanhSach, "cmdLocDanhSach")
        Me.cmdLocDanhSach.Name = "cmdLocDanhSach"
        '
        'cmdNganh2
        '
        Me.cmdNganh2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNgungNganh2, Me.cmdThoiHocNganh2, Me.cmdHocTiepNganh2})
        Me.cmdNganh2.Image = Global.UniMark.My.Resources.Resources.sign_up
        resources.ApplyResources(Me.cmdNganh2, "cmdNganh2")
        Me.cmdNganh2.Name = "cmdNganh2"
        '
        'cmdNgungNganh2
        '
        Me.cmdNgungNganh2.Image = Global.UniMark.My.Resources.Resources.Remove
        Me.cmdNgungNganh2.Name = "cmdNgungNganh2"
        resources.ApplyResources(Me.cmdNgungNganh2, "cmdNgungNganh2")
        '
        'cmdThoiHocNganh2
        '
        resources.ApplyResources(Me.cmdThoiHocNganh2, "cmdThoiHocNganh2")
        Me.cmdThoiHocNganh2.Image = Global.UniMark.My.Resources.Resources.Delete
        Me.cmdThoiHocNganh2.Name = "cmdThoiHocNganh2"
        '
        'cmdHocTiepNganh2
        '
        resources.ApplyResources(Me.cmdHocTiepNganh2, "cmdHocTiepNganh2")
        Me.cmdHocTiepNganh2.Image = Global.UniMark.My.Resources.Resources.NhapTruong
        Me.cmdHocTiepNganh2.Name = "cmdHocTiepNganh2"
        '
        'cmbExcel
        '
        Me.cmbExcel.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmbExcel, "cmbExcel")
        Me.cmbExcel.Name = "cmbExcel"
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
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'lblSo_sv
        '
        resources.ApplyResources(Me.lblSo_sv, "lblSo_sv")
        Me.lblSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_sv.Name = "lblSo_sv"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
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
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'cmbHien_thi
        '
        Me.cmbHien_thi.DropDownHeight = 200
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.DropDownWidth = 300
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2")})
        Me.cmbHien_thi.Name = "cmbHien_thi"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'grdViewSinhVienNganh2
        '
        Me.grdViewSinhVienNganh2.AllowUserToAddRows = False
        Me.grdViewSinhVienNganh2.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewSinhVienNganh2, "grdViewSinhVienNganh2")
        Me.grdViewSinhVienNganh2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewSinhVienNganh2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_nganh1, Me.Chuyen_nganh1, Me.Ten_nganh2, Me.Chuyen_nganh2, Me.Khoa_hoc2, Me.TBCHT4_01, Me.TBCHT4_02})
        Me.grdViewSinhVienNganh2.Name = "grdViewSinhVienNganh2"
        Me.grdViewSinhVienNganh2.ShowCellErrors = False
        Me.grdViewSinhVienNganh2.ShowCellToolTips = False
        Me.grdViewSinhVienNganh2.ShowRowErrors = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.Frozen = True
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle1
        Me.Ma_sv.Frozen = True
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        Me.Ho_ten.Frozen = True
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ngay_sinh.Frozen = True
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle3
        Me.Ten_lop.Frozen = True
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_nganh1
        '
        Me.Ten_nganh1.DataPropertyName = "Ten_nganh1"
        resources.ApplyResources(Me.Ten_nganh1, "Ten_nganh1")
        Me.Ten_nganh1.Name = "Ten_nganh1"
        '
        'Chuyen_nganh1
        '
        Me.Chuyen_nganh1.DataPropertyName = "Chuyen_nganh1"
        resources.ApplyResources(Me.Chuyen_nganh1, "Chuyen_nganh1")
        Me.Chuyen_nganh1.Name = "Chuyen_nganh1"
        '
        'Ten_nganh2
        '
        Me.Ten_nganh2.DataPropertyName = "Ten_nganh2"
        resources.ApplyResources(Me.Ten_nganh2, "Ten_nganh2")
        Me.Ten_nganh2.Name = "Ten_nganh2"
        Me.Ten_nganh2.ReadOnly = True
        '
        'Chuyen_nganh2
        '
        Me.Chuyen_nganh2.DataPropertyName = "Chuyen_nganh2"
        resources.ApplyResources(Me.Chuyen_nganh2, "Chuyen_nganh2")
        Me.Chuyen_nganh2.Name = "Chuyen_nganh2"
        '
        'Khoa_hoc2
        '
        Me.Khoa_hoc2.DataPropertyName = "Khoa_hoc2"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Khoa_hoc2.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Khoa_hoc2, "Khoa_hoc2")
        Me.Khoa_hoc2.Name = "Khoa_hoc2"
        '
        'TBCHT4_01
        '
        Me.TBCHT4_01.DataPropertyName = "TBCHT4_01"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "N2"
        Me.TBCHT4_01.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.TBCHT4_01, "TBCHT4_01")
        Me.TBCHT4_01.Name = "TBCHT4_01"
        '
        'TBCHT4_02
        '
        Me.TBCHT4_02.DataPropertyName = "TBCHT4_02"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N2"
        Me.TBCHT4_02.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.TBCHT4_02, "TBCHT4_02")
        Me.TBCHT4_02.Name = "TBCHT4_02"
        '
        'HeKhoaKhoaNganh2
        '
        resources.ApplyResources(Me.HeKhoaKhoaNganh2, "HeKhoaKhoaNganh2")
        Me.HeKhoaKhoaNganh2.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaNganh2.Name = "HeKhoaKhoaNganh2"
        '
        'frmXetNgungHocThoiHocNganh2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdViewSinhVienNganh2)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.lblSo_sv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHo_ten)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.HeKhoaKhoaNganh2)
        Me.Controls.Add(Me.labSo_ban_ghi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmXetNgungHocThoiHocNganh2"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewSinhVienNganh2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdLocDanhSach As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents labSo_ban_ghi As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HeKhoaKhoaNganh2 As UniMark.HeKhoaKhoaNganh2
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grdViewSinhVienNganh2 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdNganh2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdThoiHocNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdNgungNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdHocTiepNganh2 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4_01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4_02 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
