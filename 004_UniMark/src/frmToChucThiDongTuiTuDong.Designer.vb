<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToChucThiDongTuiTuDong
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToChucThiDongTuiTuDong))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("")
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdDongTui = New System.Windows.Forms.ToolStripButton()
        Me.cmdXoa_tui = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrint_DiemSoChu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_HoiPhach = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_Full = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DoiChieu_PhachSBD = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_DoiChieu_PhachSBDDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint_SBDDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_so_chu_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdHoi_phach_TN = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDiemPhach = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.txtSo_sinhvien_Max = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTui_thi = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSophach_tu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdViewDanhSach = New System.Windows.Forms.DataGridView()
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.So_bao_danh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_phach = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_phong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSo_sv_cat = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtKy_hieu = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkKhong_danh_phach_sv_vang = New System.Windows.Forms.CheckBox()
        Me.trvPhongThi = New UniMark.TreeViewPhongThi()
        Me.chkInLuon = New System.Windows.Forms.CheckBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdDongTui, Me.cmdXoa_tui, Me.cmdPrint, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdDongTui
        '
        Me.cmdDongTui.Image = My.Resources.Resources.DoiChieuDuLieu
        resources.ApplyResources(Me.cmdDongTui, "cmdDongTui")
        Me.cmdDongTui.Name = "cmdDongTui"
        '
        'cmdXoa_tui
        '
        Me.cmdXoa_tui.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdXoa_tui, "cmdXoa_tui")
        Me.cmdXoa_tui.Name = "cmdXoa_tui"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrint_DiemSoChu, Me.cmdPrint_HoiPhach, Me.cmdPrint_Full, Me.cmdPrint_DoiChieu_PhachSBD, Me.cmdPrint_DoiChieu_PhachSBDDiem, Me.cmdPrint_SBDDiem, Me.cmd_so_chu_TN, Me.cmdHoi_phach_TN, Me.cmdDiemPhach})
        Me.cmdPrint.Image = My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrint_DiemSoChu
        '
        Me.cmdPrint_DiemSoChu.Image = My.Resources.Resources.Print
        Me.cmdPrint_DiemSoChu.Name = "cmdPrint_DiemSoChu"
        resources.ApplyResources(Me.cmdPrint_DiemSoChu, "cmdPrint_DiemSoChu")
        '
        'cmdPrint_HoiPhach
        '
        Me.cmdPrint_HoiPhach.Image = My.Resources.Resources.Print
        Me.cmdPrint_HoiPhach.Name = "cmdPrint_HoiPhach"
        resources.ApplyResources(Me.cmdPrint_HoiPhach, "cmdPrint_HoiPhach")
        '
        'cmdPrint_Full
        '
        Me.cmdPrint_Full.Image = My.Resources.Resources.Print
        Me.cmdPrint_Full.Name = "cmdPrint_Full"
        resources.ApplyResources(Me.cmdPrint_Full, "cmdPrint_Full")
        '
        'cmdPrint_DoiChieu_PhachSBD
        '
        Me.cmdPrint_DoiChieu_PhachSBD.Image = My.Resources.Resources.Print
        Me.cmdPrint_DoiChieu_PhachSBD.Name = "cmdPrint_DoiChieu_PhachSBD"
        resources.ApplyResources(Me.cmdPrint_DoiChieu_PhachSBD, "cmdPrint_DoiChieu_PhachSBD")
        '
        'cmdPrint_DoiChieu_PhachSBDDiem
        '
        Me.cmdPrint_DoiChieu_PhachSBDDiem.Image = My.Resources.Resources.Print
        Me.cmdPrint_DoiChieu_PhachSBDDiem.Name = "cmdPrint_DoiChieu_PhachSBDDiem"
        resources.ApplyResources(Me.cmdPrint_DoiChieu_PhachSBDDiem, "cmdPrint_DoiChieu_PhachSBDDiem")
        '
        'cmdPrint_SBDDiem
        '
        Me.cmdPrint_SBDDiem.Image = My.Resources.Resources.Print
        Me.cmdPrint_SBDDiem.Name = "cmdPrint_SBDDiem"
        resources.ApplyResources(Me.cmdPrint_SBDDiem, "cmdPrint_SBDDiem")
        '
        'cmd_so_chu_TN
        '
        Me.cmd_so_chu_TN.Image = My.Resources.Resources.Print
        Me.cmd_so_chu_TN.Name = "cmd_so_chu_TN"
        resources.ApplyResources(Me.cmd_so_chu_TN, "cmd_so_chu_TN")
        '
        'cmdHoi_phach_TN
        '
        Me.cmdHoi_phach_TN.Image = My.Resources.Resources.Print
        Me.cmdHoi_phach_TN.Name = "cmdHoi_phach_TN"
        resources.ApplyResources(Me.cmdHoi_phach_TN, "cmdHoi_phach_TN")
        '
        'cmdDiemPhach
        '
        Me.cmdDiemPhach.Image = My.Resources.Resources.Print
        Me.cmdDiemPhach.Name = "cmdDiemPhach"
        resources.ApplyResources(Me.cmdDiemPhach, "cmdDiemPhach")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'txtSo_sinhvien_Max
        '
        resources.ApplyResources(Me.txtSo_sinhvien_Max, "txtSo_sinhvien_Max")
        Me.txtSo_sinhvien_Max.Name = "txtSo_sinhvien_Max"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbTui_thi
        '
        Me.cmbTui_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbTui_thi, "cmbTui_thi")
        Me.cmbTui_thi.Name = "cmbTui_thi"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtSophach_tu
        '
        resources.ApplyResources(Me.txtSophach_tu, "txtSophach_tu")
        Me.txtSophach_tu.Name = "txtSophach_tu"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grdViewDanhSach
        '
        Me.grdViewDanhSach.AllowUserToAddRows = False
        Me.grdViewDanhSach.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDanhSach, "grdViewDanhSach")
        Me.grdViewDanhSach.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grdViewDanhSach.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSach.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSach.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.So_bao_danh, Me.So_phach, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Ten_phong, Me.Ky_hieu_thi, Me.Ghi_chu_thi})
        Me.grdViewDanhSach.Name = "grdViewDanhSach"
        Me.grdViewDanhSach.RowHeadersVisible = False
        '
        'Chon1
        '
        Me.Chon1.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon1, "Chon1")
        Me.Chon1.Name = "Chon1"
        Me.Chon1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'So_bao_danh
        '
        Me.So_bao_danh.DataPropertyName = "So_bao_danh"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_bao_danh.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.So_bao_danh, "So_bao_danh")
        Me.So_bao_danh.Name = "So_bao_danh"
        Me.So_bao_danh.ReadOnly = True
        '
        'So_phach
        '
        Me.So_phach.DataPropertyName = "So_phach"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_phach.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.So_phach, "So_phach")
        Me.So_phach.Name = "So_phach"
        Me.So_phach.ReadOnly = True
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ho_ten.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "dd/MM/yyyy"
        Me.Ngay_sinh.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        Me.Ngay_sinh.ReadOnly = True
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        Me.Ten_lop.ReadOnly = True
        '
        'Ten_phong
        '
        Me.Ten_phong.DataPropertyName = "Ten_phong"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_phong.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.Ten_phong, "Ten_phong")
        Me.Ten_phong.Name = "Ten_phong"
        Me.Ten_phong.ReadOnly = True
        '
        'Ky_hieu_thi
        '
        Me.Ky_hieu_thi.DataPropertyName = "Ky_hieu_thi"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu_thi.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Ky_hieu_thi, "Ky_hieu_thi")
        Me.Ky_hieu_thi.Name = "Ky_hieu_thi"
        Me.Ky_hieu_thi.ReadOnly = True
        '
        'Ghi_chu_thi
        '
        Me.Ghi_chu_thi.DataPropertyName = "Ghi_chu_thi"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ghi_chu_thi.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Ghi_chu_thi, "Ghi_chu_thi")
        Me.Ghi_chu_thi.Name = "Ghi_chu_thi"
        Me.Ghi_chu_thi.ReadOnly = True
        '
        'txtSo_sv_cat
        '
        resources.ApplyResources(Me.txtSo_sv_cat, "txtSo_sv_cat")
        Me.txtSo_sv_cat.Name = "txtSo_sv_cat"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtKy_hieu
        '
        resources.ApplyResources(Me.txtKy_hieu, "txtKy_hieu")
        Me.txtKy_hieu.Name = "txtKy_hieu"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'chkKhong_danh_phach_sv_vang
        '
        resources.ApplyResources(Me.chkKhong_danh_phach_sv_vang, "chkKhong_danh_phach_sv_vang")
        Me.chkKhong_danh_phach_sv_vang.BackColor = System.Drawing.Color.Transparent
        Me.chkKhong_danh_phach_sv_vang.Name = "chkKhong_danh_phach_sv_vang"
        Me.chkKhong_danh_phach_sv_vang.UseVisualStyleBackColor = False
        '
        'trvPhongThi
        '
        resources.ApplyResources(Me.trvPhongThi, "trvPhongThi")
        Me.trvPhongThi.BackColor = System.Drawing.Color.Transparent
        Me.trvPhongThi.ID_he = 0
        Me.trvPhongThi.Name = "trvPhongThi"
        TreeNode1.Name = ""
        resources.ApplyResources(TreeNode1, "TreeNode1")
        Me.trvPhongThi.Node = TreeNode1
        '
        'chkInLuon
        '
        resources.ApplyResources(Me.chkInLuon, "chkInLuon")
        Me.chkInLuon.BackColor = System.Drawing.Color.Transparent
        Me.chkInLuon.Name = "chkInLuon"
        Me.chkInLuon.UseVisualStyleBackColor = False
        '
        'frmToChucThiDongTuiTuDong
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chkInLuon)
        Me.Controls.Add(Me.chkKhong_danh_phach_sv_vang)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSo_sv_cat)
        Me.Controls.Add(Me.grdViewDanhSach)
        Me.Controls.Add(Me.txtSophach_tu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.trvPhongThi)
        Me.Controls.Add(Me.txtSo_sinhvien_Max)
        Me.Controls.Add(Me.cmbTui_thi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.KeyPreview = True
        Me.Name = "frmToChucThiDongTuiTuDong"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents trvPhongThi As TreeViewPhongThi
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdXoa_tui As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSo_sinhvien_Max As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTui_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdDongTui As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSophach_tu As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdViewDanhSach As System.Windows.Forms.DataGridView
    Friend WithEvents txtSo_sv_cat As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrint_DiemSoChu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_HoiPhach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_Full As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DoiChieu_PhachSBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DoiChieu_PhachSBDDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_SBDDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtKy_hieu As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_so_chu_TN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdHoi_phach_TN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDiemPhach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkKhong_danh_phach_sv_vang As System.Windows.Forms.CheckBox
    Friend WithEvents Chon1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents So_bao_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_phach As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkInLuon As System.Windows.Forms.CheckBox
End Class
