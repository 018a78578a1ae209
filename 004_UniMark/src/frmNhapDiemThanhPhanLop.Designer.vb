<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapDiemThanhPhanLop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapDiemThanhPhanLop))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdLock = New System.Windows.Forms.ToolStripButton
        Me.cmdUnLock = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdThanh_phan_diem = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintBangDiemDanhTrenLop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBangDiemQuaTrinhCoDinh = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBangDiemQuaTrinhCoDinhMau2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBangDiemQuaTrinhCoDinhMau3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBangDiemQuaTrinhBienDon = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintBangDiemNhom = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintDanhSachThi = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdChuyenHocKy = New System.Windows.Forms.ToolStripButton
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.lblLan_cap = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.lblLoai_chungchi = New System.Windows.Forms.Label
        Me.cmbID_mon = New System.Windows.Forms.ComboBox
        Me.C1Report1 = New C1.C1Report.C1Report
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbNam_hoc_TP = New System.Windows.Forms.ComboBox
        Me.cmbHoc_ky_TP = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.lblTong_so_sv = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbOrder = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.grdViewDiem = New System.Windows.Forms.DataGridView
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox
        Me.cmbHien_thi = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbLan_kiem_tra = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkCap_nhat_dieu_kien_thi = New System.Windows.Forms.CheckBox
        Me.chkDefaultChuyenCan = New System.Windows.Forms.CheckBox
        Me.chkDefaultDiem0 = New System.Windows.Forms.CheckBox
        Me.TreeViewLop = New UniMark.TreeViewLop
        Me.ToolStrip.SuspendLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdLock, Me.cmdUnLock, Me.cmdDelete, Me.cmdThanh_phan_diem, Me.cmdPrint, Me.cmdChuyenHocKy, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniMark.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdLock
        '
        Me.cmdLock.Image = Global.UniMark.My.Resources.Resources.KhoaDuLieu
        resources.ApplyResources(Me.cmdLock, "cmdLock")
        Me.cmdLock.Name = "cmdLock"
        '
        'cmdUnLock
        '
        Me.cmdUnLock.Image = Global.UniMark.My.Resources.Resources.MoKhoaDuLieu
        resources.ApplyResources(Me.cmdUnLock, "cmdUnLock")
        Me.cmdUnLock.Name = "cmdUnLock"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.UniMark.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdThanh_phan_diem
        '
        Me.cmdThanh_phan_diem.Image = Global.UniMark.My.Resources.Resources.tasks
        resources.ApplyResources(Me.cmdThanh_phan_diem, "cmdThanh_phan_diem")
        Me.cmdThanh_phan_diem.Name = "cmdThanh_phan_diem"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintBangDiemDanhTrenLop, Me.cmdPrintBangDiemQuaTrinhCoDinh, Me.cmdPrintBangDiemQuaTrinhCoDinhMau2, Me.cmdPrintBangDiemQuaTrinhCoDinhMau3, Me.cmdPrintBangDiemQuaTrinhBienDon, Me.cmdPrintBangDiemNhom, Me.cmdPrintDanhSachThi})
        Me.cmdPrint.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintBangDiemDanhTrenLop
        '
        Me.cmdPrintBangDiemDanhTrenLop.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemDanhTrenLop.Name = "cmdPrintBangDiemDanhTrenLop"
        resources.ApplyResources(Me.cmdPrintBangDiemDanhTrenLop, "cmdPrintBangDiemDanhTrenLop")
        '
        'cmdPrintBangDiemQuaTrinhCoDinh
        '
        Me.cmdPrintBangDiemQuaTrinhCoDinh.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemQuaTrinhCoDinh.Name = "cmdPrintBangDiemQuaTrinhCoDinh"
        resources.ApplyResources(Me.cmdPrintBangDiemQuaTrinhCoDinh, "cmdPrintBangDiemQuaTrinhCoDinh")
        '
        'cmdPrintBangDiemQuaTrinhCoDinhMau2
        '
        Me.cmdPrintBangDiemQuaTrinhCoDinhMau2.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemQuaTrinhCoDinhMau2.Name = "cmdPrintBangDiemQuaTrinhCoDinhMau2"
        resources.ApplyResources(Me.cmdPrintBangDiemQuaTrinhCoDinhMau2, "cmdPrintBangDiemQuaTrinhCoDinhMau2")
        '
        'cmdPrintBangDiemQuaTrinhCoDinhMau3
        '
        Me.cmdPrintBangDiemQuaTrinhCoDinhMau3.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemQuaTrinhCoDinhMau3.Name = "cmdPrintBangDiemQuaTrinhCoDinhMau3"
        resources.ApplyResources(Me.cmdPrintBangDiemQuaTrinhCoDinhMau3, "cmdPrintBangDiemQuaTrinhCoDinhMau3")
        '
        'cmdPrintBangDiemQuaTrinhBienDon
        '
        Me.cmdPrintBangDiemQuaTrinhBienDon.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemQuaTrinhBienDon.Name = "cmdPrintBangDiemQuaTrinhBienDon"
        resources.ApplyResources(Me.cmdPrintBangDiemQuaTrinhBienDon, "cmdPrintBangDiemQuaTrinhBienDon")
        '
        'cmdPrintBangDiemNhom
        '
        Me.cmdPrintBangDiemNhom.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintBangDiemNhom.Name = "cmdPrintBangDiemNhom"
        resources.ApplyResources(Me.cmdPrintBangDiemNhom, "cmdPrintBangDiemNhom")
        '
        'cmdPrintDanhSachThi
        '
        Me.cmdPrintDanhSachThi.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintDanhSachThi.Name = "cmdPrintDanhSachThi"
        resources.ApplyResources(Me.cmdPrintDanhSachThi, "cmdPrintDanhSachThi")
        '
        'cmdChuyenHocKy
        '
        Me.cmdChuyenHocKy.Image = Global.UniMark.My.Resources.Resources.DoiChieuDuLieu
        resources.ApplyResources(Me.cmdChuyenHocKy, "cmdChuyenHocKy")
        Me.cmdChuyenHocKy.Name = "cmdChuyenHocKy"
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'lblLoai_chungchi
        '
        Me.lblLoai_chungchi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLoai_chungchi, "lblLoai_chungchi")
        Me.lblLoai_chungchi.Name = "lblLoai_chungchi"
        '
        'cmbID_mon
        '
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.Name = "cmbID_mon"
        '
        'C1Report1
        '
        Me.C1Report1.ReportDefinition = resources.GetString("C1Report1.ReportDefinition")
        Me.C1Report1.ReportName = "C1Report1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmbNam_hoc_TP
        '
        Me.cmbNam_hoc_TP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc_TP, "cmbNam_hoc_TP")
        Me.cmbNam_hoc_TP.Name = "cmbNam_hoc_TP"
        '
        'cmbHoc_ky_TP
        '
        Me.cmbHoc_ky_TP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky_TP, "cmbHoc_ky_TP")
        Me.cmbHoc_ky_TP.Name = "cmbHoc_ky_TP"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'chkAll
        '
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'lblTong_so_sv
        '
        resources.ApplyResources(Me.lblTong_so_sv, "lblTong_so_sv")
        Me.lblTong_so_sv.BackColor = System.Drawing.Color.Transparent
        Me.lblTong_so_sv.Name = "lblTong_so_sv"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbOrder
        '
        Me.cmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrder.Items.AddRange(New Object() {resources.GetString("cmbOrder.Items"), resources.GetString("cmbOrder.Items1"), resources.GetString("cmbOrder.Items2")})
        resources.ApplyResources(Me.cmbOrder, "cmbOrder")
        Me.cmbOrder.Name = "cmbOrder"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.ShowCellErrors = False
        Me.grdViewDiem.ShowCellToolTips = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cmbLan_hoc
        '
        Me.cmbLan_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLan_hoc, "cmbLan_hoc")
        Me.cmbLan_hoc.Name = "cmbLan_hoc"
        '
        'cmbHien_thi
        '
        Me.cmbHien_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHien_thi.Items.AddRange(New Object() {resources.GetString("cmbHien_thi.Items"), resources.GetString("cmbHien_thi.Items1"), resources.GetString("cmbHien_thi.Items2"), resources.GetString("cmbHien_thi.Items3")})
        resources.ApplyResources(Me.cmbHien_thi, "cmbHien_thi")
        Me.cmbHien_thi.Name = "cmbHien_thi"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cmbLan_kiem_tra
        '
        resources.ApplyResources(Me.cmbLan_kiem_tra, "cmbLan_kiem_tra")
        Me.cmbLan_kiem_tra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_kiem_tra.Name = "cmbLan_kiem_tra"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'chkCap_nhat_dieu_kien_thi
        '
        resources.ApplyResources(Me.chkCap_nhat_dieu_kien_thi, "chkCap_nhat_dieu_kien_thi")
        Me.chkCap_nhat_dieu_kien_thi.BackColor = System.Drawing.Color.Transparent
        Me.chkCap_nhat_dieu_kien_thi.Name = "chkCap_nhat_dieu_kien_thi"
        Me.chkCap_nhat_dieu_kien_thi.UseVisualStyleBackColor = False
        '
        'chkDefaultChuyenCan
        '
        resources.ApplyResources(Me.chkDefaultChuyenCan, "chkDefaultChuyenCan")
        Me.chkDefaultChuyenCan.BackColor = System.Drawing.Color.Transparent
        Me.chkDefaultChuyenCan.Name = "chkDefaultChuyenCan"
        Me.chkDefaultChuyenCan.UseVisualStyleBackColor = False
        '
        'chkDefaultDiem0
        '
        resources.ApplyResources(Me.chkDefaultDiem0, "chkDefaultDiem0")
        Me.chkDefaultDiem0.BackColor = System.Drawing.Color.Transparent
        Me.chkDefaultDiem0.Name = "chkDefaultDiem0"
        Me.chkDefaultDiem0.UseVisualStyleBackColor = False
        '
        'TreeViewLop
        '
        resources.ApplyResources(Me.TreeViewLop, "TreeViewLop")
        Me.TreeViewLop.BackColor = System.Drawing.Color.Transparent
        Me.TreeViewLop.dtLop = Nothing
        Me.TreeViewLop.Name = "TreeViewLop"
        '
        'frmNhapDiemThanhPhanLop
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbLan_hoc)
        Me.Controls.Add(Me.chkCap_nhat_dieu_kien_thi)
        Me.Controls.Add(Me.cmbHoc_ky_TP)
        Me.Controls.Add(Me.cmbLan_kiem_tra)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbHien_thi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbOrder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTong_so_sv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbNam_hoc_TP)
        Me.Controls.Add(Me.TreeViewLop)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblLoai_chungchi)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.chkDefaultChuyenCan)
        Me.Controls.Add(Me.chkDefaultDiem0)
        Me.KeyPreview = True
        Me.Name = "frmNhapDiemThanhPhanLop"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.C1Report1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeViewLop As UniMark.TreeViewLop
    Friend WithEvents cmdThanh_phan_diem As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoai_chungchi As System.Windows.Forms.Label
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintBangDiemQuaTrinhCoDinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintBangDiemQuaTrinhBienDon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintBangDiemDanhTrenLop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc_TP As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHoc_ky_TP As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblTong_so_sv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrintBangDiemQuaTrinhCoDinhMau2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintBangDiemNhom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintBangDiemQuaTrinhCoDinhMau3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHien_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_kiem_tra As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkCap_nhat_dieu_kien_thi As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrintDanhSachThi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdChuyenHocKy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkDefaultChuyenCan As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefaultDiem0 As System.Windows.Forms.CheckBox
End Class
