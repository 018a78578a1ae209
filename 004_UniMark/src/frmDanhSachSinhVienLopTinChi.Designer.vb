<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachSinhVienLopTinChi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachSinhVienLopTinChi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewDanhSachSinhVien = New System.Windows.Forms.DataGridView()
        Me.C1Report1 = New C1.C1Report.C1Report()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintLopTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintMonTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintThucTapTheoKhoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintThucTapTheoTruong = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintThucTapTheoDoan = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintThucTapBangDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDiemDanh = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdDiemDanhLopTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDiemDanhMonTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.trvLopTinChi = New UniMark.TreeViewLopTinChi()
        Me.cmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNu = New System.Windows.Forms.Label()
        Me.txtNam = New System.Windows.Forms.Label()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.lblNu = New System.Windows.Forms.Label()
        Me.lblNam = New System.Windows.Forms.Label()
        Me.lblTong_so = New System.Windows.Forms.Label()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_tc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Noi_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dienthoai_canhan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdViewDanhSachSinhVien
        '
        Me.grdViewDanhSachSinhVien.AllowUserToAddRows = False
        Me.grdViewDanhSachSinhVien.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSachSinhVien, "grdViewDanhSachSinhVien")
        Me.grdViewDanhSachSinhVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachSinhVien.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachSinhVien.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_lop_tc, Me.Ten_khoa, Me.Noi_sinh, Me.Dienthoai_canhan, Me.Email})
        Me.grdViewDanhSachSinhVien.Name = "grdViewDanhSachSinhVien"
        Me.grdViewDanhSachSinhVien.RowHeadersVisible = False
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint, Me.cmdDiemDanh, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintLopTC, Me.cmdPrintMonTC, Me.cmdPrintThucTapTheoKhoa, Me.cmdPrintThucTapTheoTruong, Me.cmdPrintThucTapTheoDoan, Me.cmdPrintThucTapBangDiem})
        Me.cmdPrint.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintLopTC
        '
        Me.cmdPrintLopTC.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintLopTC.Name = "cmdPrintLopTC"
        resources.ApplyResources(Me.cmdPrintLopTC, "cmdPrintLopTC")
        '
        'cmdPrintMonTC
        '
        Me.cmdPrintMonTC.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintMonTC.Name = "cmdPrintMonTC"
        resources.ApplyResources(Me.cmdPrintMonTC, "cmdPrintMonTC")
        '
        'cmdPrintThucTapTheoKhoa
        '
        Me.cmdPrintThucTapTheoKhoa.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThucTapTheoKhoa.Name = "cmdPrintThucTapTheoKhoa"
        resources.ApplyResources(Me.cmdPrintThucTapTheoKhoa, "cmdPrintThucTapTheoKhoa")
        '
        'cmdPrintThucTapTheoTruong
        '
        Me.cmdPrintThucTapTheoTruong.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThucTapTheoTruong.Name = "cmdPrintThucTapTheoTruong"
        resources.ApplyResources(Me.cmdPrintThucTapTheoTruong, "cmdPrintThucTapTheoTruong")
        '
        'cmdPrintThucTapTheoDoan
        '
        Me.cmdPrintThucTapTheoDoan.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThucTapTheoDoan.Name = "cmdPrintThucTapTheoDoan"
        resources.ApplyResources(Me.cmdPrintThucTapTheoDoan, "cmdPrintThucTapTheoDoan")
        '
        'cmdPrintThucTapBangDiem
        '
        Me.cmdPrintThucTapBangDiem.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThucTapBangDiem.Name = "cmdPrintThucTapBangDiem"
        resources.ApplyResources(Me.cmdPrintThucTapBangDiem, "cmdPrintThucTapBangDiem")
        '
        'cmdDiemDanh
        '
        Me.cmdDiemDanh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDiemDanhLopTC, Me.cmdDiemDanhMonTC})
        Me.cmdDiemDanh.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdDiemDanh, "cmdDiemDanh")
        Me.cmdDiemDanh.Name = "cmdDiemDanh"
        '
        'cmdDiemDanhLopTC
        '
        Me.cmdDiemDanhLopTC.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdDiemDanhLopTC.Name = "cmdDiemDanhLopTC"
        resources.ApplyResources(Me.cmdDiemDanhLopTC, "cmdDiemDanhLopTC")
        '
        'cmdDiemDanhMonTC
        '
        Me.cmdDiemDanhMonTC.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdDiemDanhMonTC.Name = "cmdDiemDanhMonTC"
        resources.ApplyResources(Me.cmdDiemDanhMonTC, "cmdDiemDanhMonTC")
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
        'trvLopTinChi
        '
        resources.ApplyResources(Me.trvLopTinChi, "trvLopTinChi")
        Me.trvLopTinChi.BackColor = System.Drawing.Color.Transparent
        Me.trvLopTinChi.dsID_lop_tc = ""
        Me.trvLopTinChi.dsTen_lop_tc = ""
        Me.trvLopTinChi.ID_he = 0
        Me.trvLopTinChi.ID_lop_tc = 0
        Me.trvLopTinChi.ID_mon = 0
        Me.trvLopTinChi.ID_mon_tc = 0
        Me.trvLopTinChi.ID_mon_tc_thi = 0
        Me.trvLopTinChi.Name = "trvLopTinChi"
        Me.trvLopTinChi.Ten_khoa = ""
        Me.trvLopTinChi.Ten_lop_tc = ""
        Me.trvLopTinChi.Ten_mon = ""
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtNu
        '
        resources.ApplyResources(Me.txtNu, "txtNu")
        Me.txtNu.BackColor = System.Drawing.Color.Transparent
        Me.txtNu.ForeColor = System.Drawing.Color.Maroon
        Me.txtNu.Name = "txtNu"
        '
        'txtNam
        '
        resources.ApplyResources(Me.txtNam, "txtNam")
        Me.txtNam.BackColor = System.Drawing.Color.Transparent
        Me.txtNam.ForeColor = System.Drawing.Color.Maroon
        Me.txtNam.Name = "txtNam"
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'lblNu
        '
        resources.ApplyResources(Me.lblNu, "lblNu")
        Me.lblNu.BackColor = System.Drawing.Color.Transparent
        Me.lblNu.Name = "lblNu"
        '
        'lblNam
        '
        resources.ApplyResources(Me.lblNam, "lblNam")
        Me.lblNam.BackColor = System.Drawing.Color.Transparent
        Me.lblNam.Name = "lblNam"
        '
        'lblTong_so
        '
        resources.ApplyResources(Me.lblTong_so, "lblTong_so")
        Me.lblTong_so.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so.Name = "lblTong_so"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_lop_tc
        '
        Me.Ten_lop_tc.DataPropertyName = "Ten_lop_tc"
        resources.ApplyResources(Me.Ten_lop_tc, "Ten_lop_tc")
        Me.Ten_lop_tc.Name = "Ten_lop_tc"
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        '
        'Noi_sinh
        '
        Me.Noi_sinh.DataPropertyName = "Noi_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Noi_sinh.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Noi_sinh, "Noi_sinh")
        Me.Noi_sinh.Name = "Noi_sinh"
        '
        'Dienthoai_canhan
        '
        Me.Dienthoai_canhan.DataPropertyName = "Dienthoai_canhan"
        resources.ApplyResources(Me.Dienthoai_canhan, "Dienthoai_canhan")
        Me.Dienthoai_canhan.Name = "Dienthoai_canhan"
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        '
        'frmDanhSachSinhVienLopTinChi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNu)
        Me.Controls.Add(Me.txtNam)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.lblNu)
        Me.Controls.Add(Me.lblNam)
        Me.Controls.Add(Me.lblTong_so)
        Me.Controls.Add(Me.trvLopTinChi)
        Me.Controls.Add(Me.grdViewDanhSachSinhVien)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDanhSachSinhVienLopTinChi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grdViewDanhSachSinhVien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents trvLopTinChi As UniMark.TreeViewLopTinChi
    Friend WithEvents grdViewDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNu As System.Windows.Forms.Label
    Friend WithEvents txtNam As System.Windows.Forms.Label
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblNu As System.Windows.Forms.Label
    Friend WithEvents lblNam As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintLopTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintMonTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDiemDanh As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdDiemDanhLopTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDiemDanhMonTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThucTapTheoKhoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThucTapTheoTruong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThucTapTheoDoan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThucTapBangDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_tc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dienthoai_canhan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
