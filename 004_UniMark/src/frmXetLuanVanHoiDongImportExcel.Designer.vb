<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetLuanVanHoiDongImportExcel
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetLuanVanHoiDongImportExcel))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmbChonFile = New System.Windows.Forms.ComboBox
        Me.lblBang_tinh = New System.Windows.Forms.Label
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdDownloadFile = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtSo_sv = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.grdViewDeTai = New System.Windows.Forms.DataGridView
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_cb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_cb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hoc_ham = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuc_danh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Don_vi_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_dien_thoai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SoQD_hoi_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NgayQD_hoi_dong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Dia_diem_bao_ve = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_bao_ve = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDeTai, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbChonFile
        '
        Me.cmbChonFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChonFile, "cmbChonFile")
        Me.cmbChonFile.Name = "cmbChonFile"
        '
        'lblBang_tinh
        '
        Me.lblBang_tinh.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblBang_tinh, "lblBang_tinh")
        Me.lblBang_tinh.Name = "lblBang_tinh"
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpen.Image = My.Resources.Resources.Folder
        Me.cmdOpen.Name = "cmdOpen"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdDownloadFile, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDownloadFile
        '
        Me.cmdDownloadFile.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdDownloadFile, "cmdDownloadFile")
        Me.cmdDownloadFile.Name = "cmdDownloadFile"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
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
        'grdViewDeTai
        '
        Me.grdViewDeTai.AllowUserToAddRows = False
        Me.grdViewDeTai.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDeTai, "grdViewDeTai")
        Me.grdViewDeTai.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDeTai.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTai.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdViewDeTai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.Ten_de_tai, Me.Ma_cb, Me.Ho_ten_cb, Me.Hoc_ham, Me.Chuc_danh, Me.Don_vi_cong_tac, Me.So_dien_thoai, Me.SoQD_hoi_dong, Me.NgayQD_hoi_dong, Me.Dia_diem_bao_ve, Me.Ngay_bao_ve})
        Me.grdViewDeTai.Name = "grdViewDeTai"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTai.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        Me.Ma_sv.ReadOnly = True
        Me.Ma_sv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        Me.Ho_ten.ReadOnly = True
        Me.Ho_ten.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ten_de_tai
        '
        Me.Ten_de_tai.DataPropertyName = "Ten_de_tai"
        resources.ApplyResources(Me.Ten_de_tai, "Ten_de_tai")
        Me.Ten_de_tai.Name = "Ten_de_tai"
        '
        'Ma_cb
        '
        Me.Ma_cb.DataPropertyName = "Ma_cb"
        resources.ApplyResources(Me.Ma_cb, "Ma_cb")
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.ReadOnly = True
        '
        'Ho_ten_cb
        '
        Me.Ho_ten_cb.DataPropertyName = "Ho_ten_cb"
        resources.ApplyResources(Me.Ho_ten_cb, "Ho_ten_cb")
        Me.Ho_ten_cb.Name = "Ho_ten_cb"
        '
        'Hoc_ham
        '
        Me.Hoc_ham.DataPropertyName = "Hoc_ham"
        resources.ApplyResources(Me.Hoc_ham, "Hoc_ham")
        Me.Hoc_ham.Name = "Hoc_ham"
        Me.Hoc_ham.ReadOnly = True
        '
        'Chuc_danh
        '
        Me.Chuc_danh.DataPropertyName = "Chuc_danh"
        resources.ApplyResources(Me.Chuc_danh, "Chuc_danh")
        Me.Chuc_danh.Name = "Chuc_danh"
        Me.Chuc_danh.ReadOnly = True
        '
        'Don_vi_cong_tac
        '
        Me.Don_vi_cong_tac.DataPropertyName = "Don_vi_cong_tac"
        resources.ApplyResources(Me.Don_vi_cong_tac, "Don_vi_cong_tac")
        Me.Don_vi_cong_tac.Name = "Don_vi_cong_tac"
        '
        'So_dien_thoai
        '
        Me.So_dien_thoai.DataPropertyName = "So_dien_thoai"
        resources.ApplyResources(Me.So_dien_thoai, "So_dien_thoai")
        Me.So_dien_thoai.Name = "So_dien_thoai"
        Me.So_dien_thoai.ReadOnly = True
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
        'Dia_diem_bao_ve
        '
        Me.Dia_diem_bao_ve.DataPropertyName = "Dia_diem_bao_ve"
        resources.ApplyResources(Me.Dia_diem_bao_ve, "Dia_diem_bao_ve")
        Me.Dia_diem_bao_ve.Name = "Dia_diem_bao_ve"
        Me.Dia_diem_bao_ve.ReadOnly = True
        '
        'Ngay_bao_ve
        '
        Me.Ngay_bao_ve.DataPropertyName = "Ngay_bao_ve"
        resources.ApplyResources(Me.Ngay_bao_ve, "Ngay_bao_ve")
        Me.Ngay_bao_ve.Name = "Ngay_bao_ve"
        Me.Ngay_bao_ve.ReadOnly = True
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
        Me.cmbNam_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_hoc.Items"), resources.GetString("cmbNam_hoc.Items1"), resources.GetString("cmbNam_hoc.Items2")})
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'frmXetLuanVanHoiDongImportExcel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.grdViewDeTai)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.lblBang_tinh)
        Me.Controls.Add(Me.cmbChonFile)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmXetLuanVanHoiDongImportExcel"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDeTai, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbChonFile As System.Windows.Forms.ComboBox
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdDownloadFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grdViewDeTai As System.Windows.Forms.DataGridView
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ham As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_danh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_vi_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_dien_thoai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoQD_hoi_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NgayQD_hoi_dong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dia_diem_bao_ve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_bao_ve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
End Class
