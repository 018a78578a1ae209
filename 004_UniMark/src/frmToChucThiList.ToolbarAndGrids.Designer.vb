Partial Class frmToChucThiList
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblSo_sv As System.Windows.Forms.Label
    Friend WithEvents lblTong_so As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents chkAllSV As System.Windows.Forms.CheckBox
    Friend WithEvents grdViewDanhSachSinhVien As System.Windows.Forms.DataGridView
    Friend WithEvents C1Report1 As C1.C1Report.C1Report
    Friend WithEvents cmdPrintTheoPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintTheoDot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdPhucKhao As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDanhsachPK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdGanPhongThucTe As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDS_goi_sv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDS_goi_sv_TN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDS_sv_phong_thi_TN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDS_sv_Dot_thi_TN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDiemThiThucHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdLyThuyetCN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDanhSachTheoDotThiKhongHienThiTenMon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdViewDanhSachPhongThi As System.Windows.Forms.DataGridView
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents chkAllPhong As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_phong As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbCa As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_thi As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnAdd_sinh_vien As System.Windows.Forms.Button
    Friend WithEvents btnDelete_sinh_vien As System.Windows.Forms.Button
    Friend WithEvents btnLuuSBD As System.Windows.Forms.Button
    Friend WithEvents btnLapSBD As System.Windows.Forms.Button
    Friend WithEvents cmdPhanGiamThi As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCheckLich As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdCheckLichPhong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdCheckLichSinhVien As System.Windows.Forms.ToolStripMenuItem

End Class
