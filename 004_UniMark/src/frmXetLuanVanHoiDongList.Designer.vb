<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetLuanVanHoiDongList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetLuanVanHoiDongList))
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdImportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.lblDoi_tuong = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.grdViewHoiDong = New System.Windows.Forms.DataGridView
        Me.Ten_hoi_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SoQD_hoi_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NgayQD_hoi_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_bao_ve = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dia_diem_bao_ve = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_thanh_vien1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_thanh_vien2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_thanh_vien3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_thanh_vien4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_thanh_vien5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewHoiDong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdImportExcel, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdImportExcel
        '
        Me.cmdImportExcel.Image = My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdImportExcel, "cmdImportExcel")
        Me.cmdImportExcel.Name = "cmdImportExcel"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExportExcel, "cmdExportExcel")
        Me.cmdExportExcel.Name = "cmdExportExcel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'lblDoi_tuong
        '
        Me.lblDoi_tuong.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblDoi_tuong, "lblDoi_tuong")
        Me.lblDoi_tuong.Name = "lblDoi_tuong"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'grdViewHoiDong
        '
        Me.grdViewHoiDong.AllowUserToAddRows = False
        Me.grdViewHoiDong.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewHoiDong, "grdViewHoiDong")
        Me.grdViewHoiDong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewHoiDong.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHoiDong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.grdViewHoiDong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_hoi_dong, Me.SoQD_hoi_dong, Me.NgayQD_hoi_dong, Me.Ngay_bao_ve, Me.Dia_diem_bao_ve, Me.Ho_ten_thanh_vien1, Me.Ho_ten_thanh_vien2, Me.Ho_ten_thanh_vien3, Me.Ho_ten_thanh_vien4, Me.Ho_ten_thanh_vien5})
        Me.grdViewHoiDong.Name = "grdViewHoiDong"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewHoiDong.RowHeadersDefaultCellStyle = DataGridViewCellStyle38
        '
        'Ten_hoi_dong
        '
        Me.Ten_hoi_dong.DataPropertyName = "Ten_hoi_dong"
        resources.ApplyResources(Me.Ten_hoi_dong, "Ten_hoi_dong")
        Me.Ten_hoi_dong.Name = "Ten_hoi_dong"
        Me.Ten_hoi_dong.ReadOnly = True
        '
        'SoQD_hoi_dong
        '
        Me.SoQD_hoi_dong.DataPropertyName = "SoQD_hoi_dong"
        resources.ApplyResources(Me.SoQD_hoi_dong, "SoQD_hoi_dong")
        Me.SoQD_hoi_dong.Name = "SoQD_hoi_dong"
        Me.SoQD_hoi_dong.ReadOnly = True
        '
        'NgayQD_hoi_dong
        '
        Me.NgayQD_hoi_dong.DataPropertyName = "NgayQD_hoi_dong"
        resources.ApplyResources(Me.NgayQD_hoi_dong, "NgayQD_hoi_dong")
        Me.NgayQD_hoi_dong.Name = "NgayQD_hoi_dong"
        Me.NgayQD_hoi_dong.ReadOnly = True
        '
        'Ngay_bao_ve
        '
        Me.Ngay_bao_ve.DataPropertyName = "Ngay_bao_ve"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.Format = "dd/MM/yyyy"
        Me.Ngay_bao_ve.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.Ngay_bao_ve, "Ngay_bao_ve")
        Me.Ngay_bao_ve.Name = "Ngay_bao_ve"
        Me.Ngay_bao_ve.ReadOnly = True
        '
        'Dia_diem_bao_ve
        '
        Me.Dia_diem_bao_ve.DataPropertyName = "Dia_diem_bao_ve"
        resources.ApplyResources(Me.Dia_diem_bao_ve, "Dia_diem_bao_ve")
        Me.Dia_diem_bao_ve.Name = "Dia_diem_bao_ve"
        Me.Dia_diem_bao_ve.ReadOnly = True
        '
        'Ho_ten_thanh_vien1
        '
        Me.Ho_ten_thanh_vien1.DataPropertyName = "Ho_ten_thanh_vien1"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ho_ten_thanh_vien1.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.Ho_ten_thanh_vien1, "Ho_ten_thanh_vien1")
        Me.Ho_ten_thanh_vien1.Name = "Ho_ten_thanh_vien1"
        Me.Ho_ten_thanh_vien1.ReadOnly = True
        '
        'Ho_ten_thanh_vien2
        '
        Me.Ho_ten_thanh_vien2.DataPropertyName = "Ho_ten_thanh_vien2"
        resources.ApplyResources(Me.Ho_ten_thanh_vien2, "Ho_ten_thanh_vien2")
        Me.Ho_ten_thanh_vien2.Name = "Ho_ten_thanh_vien2"
        Me.Ho_ten_thanh_vien2.ReadOnly = True
        '
        'Ho_ten_thanh_vien3
        '
        Me.Ho_ten_thanh_vien3.DataPropertyName = "Ho_ten_thanh_vien3"
        resources.ApplyResources(Me.Ho_ten_thanh_vien3, "Ho_ten_thanh_vien3")
        Me.Ho_ten_thanh_vien3.Name = "Ho_ten_thanh_vien3"
        Me.Ho_ten_thanh_vien3.ReadOnly = True
        '
        'Ho_ten_thanh_vien4
        '
        Me.Ho_ten_thanh_vien4.DataPropertyName = "Ho_ten_thanh_vien4"
        resources.ApplyResources(Me.Ho_ten_thanh_vien4, "Ho_ten_thanh_vien4")
        Me.Ho_ten_thanh_vien4.Name = "Ho_ten_thanh_vien4"
        Me.Ho_ten_thanh_vien4.ReadOnly = True
        '
        'Ho_ten_thanh_vien5
        '
        Me.Ho_ten_thanh_vien5.DataPropertyName = "Ho_ten_thanh_vien5"
        resources.ApplyResources(Me.Ho_ten_thanh_vien5, "Ho_ten_thanh_vien5")
        Me.Ho_ten_thanh_vien5.Name = "Ho_ten_thanh_vien5"
        Me.Ho_ten_thanh_vien5.ReadOnly = True
        '
        'frmXetLuanVanHoiDongList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewHoiDong)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblDoi_tuong)
        Me.KeyPreview = True
        Me.Name = "frmXetLuanVanHoiDongList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewHoiDong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblDoi_tuong As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents grdViewHoiDong As System.Windows.Forms.DataGridView
    Friend WithEvents Ten_hoi_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoQD_hoi_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NgayQD_hoi_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_bao_ve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_diem_bao_ve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_thanh_vien1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_thanh_vien2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_thanh_vien3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_thanh_vien4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_thanh_vien5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdImportExcel As System.Windows.Forms.ToolStripButton
End Class
