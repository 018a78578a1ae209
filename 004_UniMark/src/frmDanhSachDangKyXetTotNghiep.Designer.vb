<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachDangKyXetTotNghiep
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachDangKyXetTotNghiep))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSeach = New System.Windows.Forms.ToolStripButton()
        Me.cmdAddDangKy = New System.Windows.Forms.ToolStripButton()
        Me.cmdRemoveDangKy = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintDanhSachDangKyXetTNChiTiet = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintDanhSachDangKyXetTNTongHop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.chkAllSV = New System.Windows.Forms.CheckBox()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.cmbDot_xet = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLan_cap1 = New System.Windows.Forms.Label()
        Me.cmbTrang_thai = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdViewDangKyXetTotNghiep = New System.Windows.Forms.DataGridView()
        Me.lblSV_CTN = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ma_sv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gioi_tinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCHT10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai_hoc_tap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_so_tin_chi_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dot_xet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_dang_ky = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ly_do = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdViewDangKyXetTotNghiep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSeach, Me.cmdAddDangKy, Me.cmdRemoveDangKy, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSeach
        '
        Me.cmdSeach.Image = Global.UniMark.My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSeach, "cmdSeach")
        Me.cmdSeach.Name = "cmdSeach"
        '
        'cmdAddDangKy
        '
        Me.cmdAddDangKy.Image = Global.UniMark.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAddDangKy, "cmdAddDangKy")
        Me.cmdAddDangKy.Name = "cmdAddDangKy"
        '
        'cmdRemoveDangKy
        '
        Me.cmdRemoveDangKy.Image = Global.UniMark.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdRemoveDangKy, "cmdRemoveDangKy")
        Me.cmdRemoveDangKy.Name = "cmdRemoveDangKy"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintDanhSachDangKyXetTNChiTiet, Me.cmdPrintDanhSachDangKyXetTNTongHop})
        Me.cmdPrint.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintDanhSachDangKyXetTNChiTiet
        '
        Me.cmdPrintDanhSachDangKyXetTNChiTiet.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintDanhSachDangKyXetTNChiTiet.Name = "cmdPrintDanhSachDangKyXetTNChiTiet"
        resources.ApplyResources(Me.cmdPrintDanhSachDangKyXetTNChiTiet, "cmdPrintDanhSachDangKyXetTNChiTiet")
        '
        'cmdPrintDanhSachDangKyXetTNTongHop
        '
        Me.cmdPrintDanhSachDangKyXetTNTongHop.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintDanhSachDangKyXetTNTongHop.Name = "cmdPrintDanhSachDangKyXetTNTongHop"
        resources.ApplyResources(Me.cmdPrintDanhSachDangKyXetTNTongHop, "cmdPrintDanhSachDangKyXetTNTongHop")
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'chkAllSV
        '
        resources.ApplyResources(Me.chkAllSV, "chkAllSV")
        Me.chkAllSV.BackColor = System.Drawing.Color.Transparent
        Me.chkAllSV.Name = "chkAllSV"
        Me.chkAllSV.UseVisualStyleBackColor = False
        '
        'txtSo_sv
        '
        resources.ApplyResources(Me.txtSo_sv, "txtSo_sv")
        Me.txtSo_sv.BackColor = System.Drawing.Color.Transparent
        Me.txtSo_sv.ForeColor = System.Drawing.Color.Maroon
        Me.txtSo_sv.Name = "txtSo_sv"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'cmbDot_xet
        '
        Me.cmbDot_xet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDot_xet.Items.AddRange(New Object() {resources.GetString("cmbDot_xet.Items"), resources.GetString("cmbDot_xet.Items1"), resources.GetString("cmbDot_xet.Items2"), resources.GetString("cmbDot_xet.Items3"), resources.GetString("cmbDot_xet.Items4"), resources.GetString("cmbDot_xet.Items5"), resources.GetString("cmbDot_xet.Items6"), resources.GetString("cmbDot_xet.Items7"), resources.GetString("cmbDot_xet.Items8"), resources.GetString("cmbDot_xet.Items9")})
        resources.ApplyResources(Me.cmbDot_xet, "cmbDot_xet")
        Me.cmbDot_xet.Name = "cmbDot_xet"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblLan_cap1
        '
        Me.lblLan_cap1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap1, "lblLan_cap1")
        Me.lblLan_cap1.Name = "lblLan_cap1"
        '
        'cmbTrang_thai
        '
        Me.cmbTrang_thai.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrang_thai.Items.AddRange(New Object() {resources.GetString("cmbTrang_thai.Items"), resources.GetString("cmbTrang_thai.Items1")})
        resources.ApplyResources(Me.cmbTrang_thai, "cmbTrang_thai")
        Me.cmbTrang_thai.Name = "cmbTrang_thai"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grdViewDangKyXetTotNghiep
        '
        Me.grdViewDangKyXetTotNghiep.AllowUserToAddRows = False
        Me.grdViewDangKyXetTotNghiep.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDangKyXetTotNghiep, "grdViewDangKyXetTotNghiep")
        Me.grdViewDangKyXetTotNghiep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDangKyXetTotNghiep.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDangKyXetTotNghiep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDangKyXetTotNghiep.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.Ma_sv1, Me.Ho_ten1, Me.Ngay_sinh1, Me.Gioi_tinh1, Me.Chuyen_nganh1, Me.Ten_lop1, Me.TBCHT4, Me.TBCHT10, Me.Xep_loai_hoc_tap, Me.Tong_so_tin_chi_no, Me.Dot_xet, Me.Ngay_dang_ky, Me.Ly_do})
        Me.grdViewDangKyXetTotNghiep.Name = "grdViewDangKyXetTotNghiep"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDangKyXetTotNghiep.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        '
        'lblSV_CTN
        '
        resources.ApplyResources(Me.lblSV_CTN, "lblSV_CTN")
        Me.lblSV_CTN.BackColor = System.Drawing.Color.Transparent
        Me.lblSV_CTN.Name = "lblSV_CTN"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'txtMa_sv
        '
        resources.ApplyResources(Me.txtMa_sv, "txtMa_sv")
        Me.txtMa_sv.Name = "txtMa_sv"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'Chon1
        '
        Me.Chon1.DataPropertyName = "Chon"
        Me.Chon1.Frozen = True
        resources.ApplyResources(Me.Chon1, "Chon1")
        Me.Chon1.Name = "Chon1"
        Me.Chon1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Ma_sv1
        '
        Me.Ma_sv1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ma_sv1.Frozen = True
        resources.ApplyResources(Me.Ma_sv1, "Ma_sv1")
        Me.Ma_sv1.Name = "Ma_sv1"
        Me.Ma_sv1.ReadOnly = True
        '
        'Ho_ten1
        '
        Me.Ho_ten1.DataPropertyName = "Ho_ten"
        Me.Ho_ten1.Frozen = True
        resources.ApplyResources(Me.Ho_ten1, "Ho_ten1")
        Me.Ho_ten1.Name = "Ho_ten1"
        Me.Ho_ten1.ReadOnly = True
        '
        'Ngay_sinh1
        '
        Me.Ngay_sinh1.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.Ngay_sinh1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Ngay_sinh1, "Ngay_sinh1")
        Me.Ngay_sinh1.Name = "Ngay_sinh1"
        Me.Ngay_sinh1.ReadOnly = True
        '
        'Gioi_tinh1
        '
        Me.Gioi_tinh1.DataPropertyName = "Gioi_tinh"
        resources.ApplyResources(Me.Gioi_tinh1, "Gioi_tinh1")
        Me.Gioi_tinh1.Name = "Gioi_tinh1"
        Me.Gioi_tinh1.ReadOnly = True
        '
        'Chuyen_nganh1
        '
        Me.Chuyen_nganh1.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.Chuyen_nganh1, "Chuyen_nganh1")
        Me.Chuyen_nganh1.Name = "Chuyen_nganh1"
        Me.Chuyen_nganh1.ReadOnly = True
        '
        'Ten_lop1
        '
        Me.Ten_lop1.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ten_lop1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ten_lop1, "Ten_lop1")
        Me.Ten_lop1.Name = "Ten_lop1"
        Me.Ten_lop1.ReadOnly = True
        '
        'TBCHT4
        '
        Me.TBCHT4.DataPropertyName = "TBCHT4"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT4.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.TBCHT4, "TBCHT4")
        Me.TBCHT4.Name = "TBCHT4"
        Me.TBCHT4.ReadOnly = True
        '
        'TBCHT10
        '
        Me.TBCHT10.DataPropertyName = "TBCHT10"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHT10.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.TBCHT10, "TBCHT10")
        Me.TBCHT10.Name = "TBCHT10"
        Me.TBCHT10.ReadOnly = True
        '
        'Xep_loai_hoc_tap
        '
        Me.Xep_loai_hoc_tap.DataPropertyName = "Xep_loai_hoc_tap"
        resources.ApplyResources(Me.Xep_loai_hoc_tap, "Xep_loai_hoc_tap")
        Me.Xep_loai_hoc_tap.Name = "Xep_loai_hoc_tap"
        Me.Xep_loai_hoc_tap.ReadOnly = True
        '
        'Tong_so_tin_chi_no
        '
        Me.Tong_so_tin_chi_no.DataPropertyName = "Tong_so_tin_chi_no"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "N1"
        Me.Tong_so_tin_chi_no.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Tong_so_tin_chi_no, "Tong_so_tin_chi_no")
        Me.Tong_so_tin_chi_no.Name = "Tong_so_tin_chi_no"
        '
        'Dot_xet
        '
        Me.Dot_xet.DataPropertyName = "Dot_xet"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Dot_xet.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Dot_xet, "Dot_xet")
        Me.Dot_xet.Name = "Dot_xet"
        Me.Dot_xet.ReadOnly = True
        '
        'Ngay_dang_ky
        '
        Me.Ngay_dang_ky.DataPropertyName = "Ngay_dang_ky"
        resources.ApplyResources(Me.Ngay_dang_ky, "Ngay_dang_ky")
        Me.Ngay_dang_ky.Name = "Ngay_dang_ky"
        Me.Ngay_dang_ky.ReadOnly = True
        '
        'Ly_do
        '
        Me.Ly_do.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.Ly_do, "Ly_do")
        Me.Ly_do.Name = "Ly_do"
        Me.Ly_do.ReadOnly = True
        '
        'frmDanhSachDangKyXetTotNghiep
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblSV_CTN)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.grdViewDangKyXetTotNghiep)
        Me.Controls.Add(Me.cmbTrang_thai)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbDot_xet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLan_cap1)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkAllSV)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frmDanhSachDangKyXetTotNghiep"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdViewDangKyXetTotNghiep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdRemoveDangKy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintDanhSachDangKyXetTNChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintDanhSachDangKyXetTNTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAllSV As System.Windows.Forms.CheckBox
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDot_xet As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap1 As System.Windows.Forms.Label
    Friend WithEvents cmdAddDangKy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbTrang_thai As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdViewDangKyXetTotNghiep As System.Windows.Forms.DataGridView
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents lblSV_CTN As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Chon1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_hoc_tap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_so_tin_chi_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dot_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_dang_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
