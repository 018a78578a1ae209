<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetLuanVanDeTaiCaoHocImportExcel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetLuanVanDeTaiCaoHocImportExcel))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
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
        Me.Ma_cb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten_huong_dan1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Don_vi_cong_tac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_giao_de_tai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay_bao_ve = New System.Windows.Forms.DataGridViewTextBoxColumn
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
        Me.cmdOpen.Image = Global.UniMark.My.Resources.Resources.Folder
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
        Me.cmdSave.Image = Global.UniMark.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdDownloadFile
        '
        Me.cmdDownloadFile.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdDownloadFile, "cmdDownloadFile")
        Me.cmdDownloadFile.Name = "cmdDownloadFile"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTai.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDeTai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_cb, Me.Ho_ten_huong_dan1, Me.Don_vi_cong_tac, Me.Ma_sv, Me.Ho_ten, Me.Ten_de_tai, Me.Ngay_giao_de_tai, Me.Ngay_bao_ve})
        Me.grdViewDeTai.Name = "grdViewDeTai"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDeTai.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        '
        'Ma_cb
        '
        Me.Ma_cb.DataPropertyName = "Ma_cb"
        resources.ApplyResources(Me.Ma_cb, "Ma_cb")
        Me.Ma_cb.Name = "Ma_cb"
        Me.Ma_cb.ReadOnly = True
        '
        'Ho_ten_huong_dan1
        '
        Me.Ho_ten_huong_dan1.DataPropertyName = "Ho_ten_huong_dan1"
        resources.ApplyResources(Me.Ho_ten_huong_dan1, "Ho_ten_huong_dan1")
        Me.Ho_ten_huong_dan1.Name = "Ho_ten_huong_dan1"
        '
        'Don_vi_cong_tac
        '
        Me.Don_vi_cong_tac.DataPropertyName = "Don_vi_cong_tac"
        resources.ApplyResources(Me.Don_vi_cong_tac, "Don_vi_cong_tac")
        Me.Don_vi_cong_tac.Name = "Don_vi_cong_tac"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ma_sv.DefaultCellStyle = DataGridViewCellStyle2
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
        'Ngay_giao_de_tai
        '
        Me.Ngay_giao_de_tai.DataPropertyName = "Ngay_giao_de_tai"
        resources.ApplyResources(Me.Ngay_giao_de_tai, "Ngay_giao_de_tai")
        Me.Ngay_giao_de_tai.Name = "Ngay_giao_de_tai"
        Me.Ngay_giao_de_tai.ReadOnly = True
        '
        'Ngay_bao_ve
        '
        Me.Ngay_bao_ve.DataPropertyName = "Ngay_bao_ve"
        resources.ApplyResources(Me.Ngay_bao_ve, "Ngay_bao_ve")
        Me.Ngay_bao_ve.Name = "Ngay_bao_ve"
        Me.Ngay_bao_ve.ReadOnly = True
        '
        'frmXetLuanVanDeTaiCaoHocImportExcel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewDeTai)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.lblBang_tinh)
        Me.Controls.Add(Me.cmbChonFile)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmXetLuanVanDeTaiCaoHocImportExcel"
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
    Friend WithEvents Ma_cb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten_huong_dan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_vi_cong_tac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_giao_de_tai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_bao_ve As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
