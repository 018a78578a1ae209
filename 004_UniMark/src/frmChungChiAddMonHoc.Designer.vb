<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChungChiAddMonHoc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChungChiAddMonHoc))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Excel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmbLoaiChungChi = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdMonHoc = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTen_mh = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtKy_hieu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdMonHocChungChi = New System.Windows.Forms.DataGridView()
        Me.btnThem = New System.Windows.Forms.Button()
        Me.btnXoa = New System.Windows.Forms.Button()
        Me.chkCheck_all = New System.Windows.Forms.CheckBox()
        Me.chkCheck_all1 = New System.Windows.Forms.CheckBox()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_khoa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Khoa_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Loai_chung_chi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMonHocChungChi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Excel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'Excel
        '
        Me.Excel.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.Excel, "Excel")
        Me.Excel.Name = "Excel"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        Me.cmdClose.Name = "cmdClose"
        '
        'cmbLoaiChungChi
        '
        Me.cmbLoaiChungChi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoaiChungChi.FormattingEnabled = True
        resources.ApplyResources(Me.cmbLoaiChungChi, "cmbLoaiChungChi")
        Me.cmbLoaiChungChi.Name = "cmbLoaiChungChi"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grdMonHoc
        '
        Me.grdMonHoc.AllowUserToAddRows = False
        Me.grdMonHoc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdMonHoc, "grdMonHoc")
        Me.grdMonHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMonHoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMonHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.ID_mon, Me.Ky_hieu, Me.Ten_mon})
        Me.grdMonHoc.Name = "grdMonHoc"
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.TrueValue = "True"
        '
        'ID_mon
        '
        Me.ID_mon.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.ID_mon, "ID_mon")
        Me.ID_mon.Name = "ID_mon"
        Me.ID_mon.ReadOnly = True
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
        Me.Ten_mon.FillWeight = 250.0!
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'txtTen_mh
        '
        resources.ApplyResources(Me.txtTen_mh, "txtTen_mh")
        Me.txtTen_mh.Name = "txtTen_mh"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtKy_hieu
        '
        resources.ApplyResources(Me.txtKy_hieu, "txtKy_hieu")
        Me.txtKy_hieu.Name = "txtKy_hieu"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grdMonHocChungChi
        '
        Me.grdMonHocChungChi.AllowUserToAddRows = False
        Me.grdMonHocChungChi.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdMonHocChungChi, "grdMonHocChungChi")
        Me.grdMonHocChungChi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMonHocChungChi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.Ten_he, Me.Ten_khoa, Me.Khoa_hoc, Me.Chuyen_nganh, Me.So, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Loai_chung_chi})
        Me.grdMonHocChungChi.Name = "grdMonHocChungChi"
        '
        'btnThem
        '
        resources.ApplyResources(Me.btnThem, "btnThem")
        Me.btnThem.BackColor = System.Drawing.Color.Transparent
        Me.btnThem.ForeColor = System.Drawing.Color.Brown
        Me.btnThem.Image = Global.UniMark.My.Resources.Resources.Add
        Me.btnThem.Name = "btnThem"
        Me.btnThem.UseVisualStyleBackColor = False
        '
        'btnXoa
        '
        resources.ApplyResources(Me.btnXoa, "btnXoa")
        Me.btnXoa.BackColor = System.Drawing.Color.Transparent
        Me.btnXoa.ForeColor = System.Drawing.Color.Brown
        Me.btnXoa.Image = Global.UniMark.My.Resources.Resources.Delete
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.UseVisualStyleBackColor = False
        '
        'chkCheck_all
        '
        Me.chkCheck_all.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkCheck_all, "chkCheck_all")
        Me.chkCheck_all.Name = "chkCheck_all"
        Me.chkCheck_all.UseVisualStyleBackColor = False
        '
        'chkCheck_all1
        '
        Me.chkCheck_all1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkCheck_all1, "chkCheck_all1")
        Me.chkCheck_all1.Name = "chkCheck_all1"
        Me.chkCheck_all1.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "0"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.TrueValue = "1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        resources.ApplyResources(Me.Ten_he, "Ten_he")
        Me.Ten_he.Name = "Ten_he"
        Me.Ten_he.ReadOnly = True
        '
        'Ten_khoa
        '
        Me.Ten_khoa.DataPropertyName = "Ten_khoa"
        resources.ApplyResources(Me.Ten_khoa, "Ten_khoa")
        Me.Ten_khoa.Name = "Ten_khoa"
        Me.Ten_khoa.ReadOnly = True
        '
        'Khoa_hoc
        '
        Me.Khoa_hoc.DataPropertyName = "Khoa_hoc"
        resources.ApplyResources(Me.Khoa_hoc, "Khoa_hoc")
        Me.Khoa_hoc.Name = "Khoa_hoc"
        Me.Khoa_hoc.ReadOnly = True
        '
        'Chuyen_nganh
        '
        Me.Chuyen_nganh.DataPropertyName = "Chuyen_nganh"
        resources.ApplyResources(Me.Chuyen_nganh, "Chuyen_nganh")
        Me.Chuyen_nganh.Name = "Chuyen_nganh"
        Me.Chuyen_nganh.ReadOnly = True
        '
        'So
        '
        Me.So.DataPropertyName = "So"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.So, "So")
        Me.So.Name = "So"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ten_mon"
        Me.DataGridViewTextBoxColumn3.FillWeight = 250.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Loai_chung_chi
        '
        Me.Loai_chung_chi.DataPropertyName = "Loai_chung_chi"
        resources.ApplyResources(Me.Loai_chung_chi, "Loai_chung_chi")
        Me.Loai_chung_chi.Name = "Loai_chung_chi"
        Me.Loai_chung_chi.ReadOnly = True
        '
        'frmChungChiAddMonHoc
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkCheck_all1)
        Me.Controls.Add(Me.chkCheck_all)
        Me.Controls.Add(Me.btnThem)
        Me.Controls.Add(Me.btnXoa)
        Me.Controls.Add(Me.grdMonHocChungChi)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTen_mh)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grdMonHoc)
        Me.Controls.Add(Me.cmbLoaiChungChi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.KeyPreview = True
        Me.Name = "frmChungChiAddMonHoc"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMonHocChungChi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmbLoaiChungChi As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdMonHoc As System.Windows.Forms.DataGridView
    Friend WithEvents txtTen_mh As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtKy_hieu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdMonHocChungChi As System.Windows.Forms.DataGridView
    Friend WithEvents btnThem As System.Windows.Forms.Button
    Friend WithEvents btnXoa As System.Windows.Forms.Button
    Friend WithEvents chkCheck_all As System.Windows.Forms.CheckBox
    Friend WithEvents chkCheck_all1 As System.Windows.Forms.CheckBox
    Friend WithEvents Excel As ToolStripButton
    Friend WithEvents Chon As DataGridViewCheckBoxColumn
    Friend WithEvents ID_mon As DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As DataGridViewTextBoxColumn
    Friend WithEvents Ten_khoa As DataGridViewTextBoxColumn
    Friend WithEvents Khoa_hoc As DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh As DataGridViewTextBoxColumn
    Friend WithEvents So As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Loai_chung_chi As DataGridViewTextBoxColumn
End Class
