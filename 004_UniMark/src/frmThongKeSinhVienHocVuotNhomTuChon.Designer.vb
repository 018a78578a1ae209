<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeSinhVienHocVuotNhomTuChon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeSinhVienHocVuotNhomTuChon))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdThongKe = New System.Windows.Forms.ToolStripButton
        Me.cmdHuyMonHocVuotNhom = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdXuatExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdViewHocPhan = New System.Windows.Forms.DataGridView
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nhom_tu_chon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_mon_dang_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_mon_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCHP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMa_ho_ten = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewHocPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdThongKe, Me.cmdHuyMonHocVuotNhom, Me.cmdSave, Me.cmdXuatExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdThongKe
        '
        Me.cmdThongKe.Image = My.Resources.Resources.ThongKe
        Me.cmdThongKe.Name = "cmdThongKe"
        resources.ApplyResources(Me.cmdThongKe, "cmdThongKe")
        '
        'cmdHuyMonHocVuotNhom
        '
        Me.cmdHuyMonHocVuotNhom.Image = My.Resources.Resources.Delete
        Me.cmdHuyMonHocVuotNhom.Name = "cmdHuyMonHocVuotNhom"
        resources.ApplyResources(Me.cmdHuyMonHocVuotNhom, "cmdHuyMonHocVuotNhom")
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdXuatExcel
        '
        Me.cmdXuatExcel.Image = My.Resources.Resources.excel
        Me.cmdXuatExcel.Name = "cmdXuatExcel"
        resources.ApplyResources(Me.cmdXuatExcel, "cmdXuatExcel")
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdViewHocPhan
        '
        Me.grdViewHocPhan.AllowUserToAddRows = False
        Me.grdViewHocPhan.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewHocPhan, "grdViewHocPhan")
        Me.grdViewHocPhan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewHocPhan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ten_lop, Me.Ky_hieu, Me.Ten_mon, Me.Nhom_tu_chon, Me.So_mon_dang_ky, Me.So_mon_hoc, Me.TBCHP})
        Me.grdViewHocPhan.Name = "grdViewHocPhan"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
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
        'Nhom_tu_chon
        '
        Me.Nhom_tu_chon.DataPropertyName = "Nhom_tu_chon"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nhom_tu_chon.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Nhom_tu_chon, "Nhom_tu_chon")
        Me.Nhom_tu_chon.Name = "Nhom_tu_chon"
        Me.Nhom_tu_chon.ReadOnly = True
        '
        'So_mon_dang_ky
        '
        Me.So_mon_dang_ky.DataPropertyName = "So_mon_dang_ky"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_mon_dang_ky.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.So_mon_dang_ky, "So_mon_dang_ky")
        Me.So_mon_dang_ky.Name = "So_mon_dang_ky"
        Me.So_mon_dang_ky.ReadOnly = True
        '
        'So_mon_hoc
        '
        Me.So_mon_hoc.DataPropertyName = "So_mon_hoc"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_mon_hoc.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.So_mon_hoc, "So_mon_hoc")
        Me.So_mon_hoc.Name = "So_mon_hoc"
        Me.So_mon_hoc.ReadOnly = True
        '
        'TBCHP
        '
        Me.TBCHP.DataPropertyName = "TBCHP"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TBCHP.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.TBCHP, "TBCHP")
        Me.TBCHP.Name = "TBCHP"
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtMa_ho_ten
        '
        resources.ApplyResources(Me.txtMa_ho_ten, "txtMa_ho_ten")
        Me.txtMa_ho_ten.Name = "txtMa_ho_ten"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'frmThongKeSinhVienHocVuotNhomTuChon
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMa_ho_ten)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.grdViewHocPhan)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmThongKeSinhVienHocVuotNhomTuChon"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewHocPhan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdThongKe As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdXuatExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewHocPhan As System.Windows.Forms.DataGridView
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom_tu_chon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_mon_dang_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_mon_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMa_ho_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdHuyMonHocVuotNhom As System.Windows.Forms.ToolStripButton
End Class
