<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapDiemExcel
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNhapDiemExcel))
        Me.cmbChonSheet = New System.Windows.Forms.ComboBox()
        Me.lblBang_tinh = New System.Windows.Forms.Label()
        Me.cmbLan_thi = New System.Windows.Forms.ComboBox()
        Me.lblLan_thi = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.lblNam_hoc = New System.Windows.Forms.Label()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.lblHoc_ky = New System.Windows.Forms.Label()
        Me.cmbID_mon = New System.Windows.Forms.ComboBox()
        Me.lblID_mon = New System.Windows.Forms.Label()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.lblCot_diem = New System.Windows.Forms.Label()
        Me.lblCot_ma = New System.Windows.Forms.Label()
        Me.cmbCot_diem = New System.Windows.Forms.ComboBox()
        Me.cmbCot_ma = New System.Windows.Forms.ComboBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdLock = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbFont = New System.Windows.Forms.ToolStripComboBox()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.grdViewExcel = New System.Windows.Forms.DataGridView()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.radDiemTP = New System.Windows.Forms.RadioButton()
        Me.radDiemThi = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radDiemThiTH = New System.Windows.Forms.RadioButton()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc_Thi = New System.Windows.Forms.ComboBox()
        Me.cmbHoc_ky_Thi = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbLan_hoc = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rdNganh2 = New System.Windows.Forms.RadioButton()
        Me.rdNganh1 = New System.Windows.Forms.RadioButton()
        Me.grdViewThanhPhan = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le_nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nhom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cot_du_lieu_diem = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdViewDiem = New System.Windows.Forms.DataGridView()
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdViewThanhPhan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbChonSheet
        '
        Me.cmbChonSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbChonSheet, "cmbChonSheet")
        Me.cmbChonSheet.Name = "cmbChonSheet"
        '
        'lblBang_tinh
        '
        resources.ApplyResources(Me.lblBang_tinh, "lblBang_tinh")
        Me.lblBang_tinh.Name = "lblBang_tinh"
        '
        'cmbLan_thi
        '
        Me.cmbLan_thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLan_thi.Items.AddRange(New Object() {resources.GetString("cmbLan_thi.Items"), resources.GetString("cmbLan_thi.Items1")})
        resources.ApplyResources(Me.cmbLan_thi, "cmbLan_thi")
        Me.cmbLan_thi.Name = "cmbLan_thi"
        '
        'lblLan_thi
        '
        Me.lblLan_thi.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_thi, "lblLan_thi")
        Me.lblLan_thi.Name = "lblLan_thi"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'lblNam_hoc
        '
        Me.lblNam_hoc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNam_hoc, "lblNam_hoc")
        Me.lblNam_hoc.Name = "lblNam_hoc"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'lblHoc_ky
        '
        Me.lblHoc_ky.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblHoc_ky, "lblHoc_ky")
        Me.lblHoc_ky.Name = "lblHoc_ky"
        '
        'cmbID_mon
        '
        Me.cmbID_mon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbID_mon, "cmbID_mon")
        Me.cmbID_mon.Name = "cmbID_mon"
        '
        'lblID_mon
        '
        Me.lblID_mon.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblID_mon, "lblID_mon")
        Me.lblID_mon.Name = "lblID_mon"
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.ForeColor = System.Drawing.Color.Brown
        Me.cmdOpen.Image = My.Resources.Resources.Folder
        Me.cmdOpen.Name = "cmdOpen"
        '
        'lblCot_diem
        '
        Me.lblCot_diem.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCot_diem, "lblCot_diem")
        Me.lblCot_diem.Name = "lblCot_diem"
        '
        'lblCot_ma
        '
        Me.lblCot_ma.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCot_ma, "lblCot_ma")
        Me.lblCot_ma.Name = "lblCot_ma"
        '
        'cmbCot_diem
        '
        Me.cmbCot_diem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCot_diem.DropDownWidth = 400
        resources.ApplyResources(Me.cmbCot_diem, "cmbCot_diem")
        Me.cmbCot_diem.Name = "cmbCot_diem"
        '
        'cmbCot_ma
        '
        Me.cmbCot_ma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCot_ma, "cmbCot_ma")
        Me.cmbCot_ma.Name = "cmbCot_ma"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdSave, Me.cmdLock, Me.cmdClose, Me.ToolStripLabel1, Me.cmbFont})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdLock
        '
        Me.cmdLock.Image = My.Resources.Resources.KhoaDuLieu
        resources.ApplyResources(Me.cmdLock, "cmdLock")
        Me.cmdLock.Name = "cmdLock"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Image = My.Resources.Resources.ChuyenLop
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'cmbFont
        '
        Me.cmbFont.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("cmbFont.AutoCompleteCustomSource"), resources.GetString("cmbFont.AutoCompleteCustomSource1"), resources.GetString("cmbFont.AutoCompleteCustomSource2")})
        Me.cmbFont.Name = "cmbFont"
        resources.ApplyResources(Me.cmbFont, "cmbFont")
        '
        'grdViewExcel
        '
        Me.grdViewExcel.AllowUserToAddRows = False
        Me.grdViewExcel.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewExcel, "grdViewExcel")
        Me.grdViewExcel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewExcel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewExcel.Name = "grdViewExcel"
        Me.grdViewExcel.ReadOnly = True
        Me.grdViewExcel.RowHeadersVisible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'radDiemTP
        '
        resources.ApplyResources(Me.radDiemTP, "radDiemTP")
        Me.radDiemTP.BackColor = System.Drawing.Color.Transparent
        Me.radDiemTP.Checked = True
        Me.radDiemTP.Name = "radDiemTP"
        Me.radDiemTP.TabStop = True
        Me.radDiemTP.UseVisualStyleBackColor = False
        '
        'radDiemThi
        '
        resources.ApplyResources(Me.radDiemThi, "radDiemThi")
        Me.radDiemThi.BackColor = System.Drawing.Color.Transparent
        Me.radDiemThi.Name = "radDiemThi"
        Me.radDiemThi.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmbCot_diem)
        Me.GroupBox1.Controls.Add(Me.cmdOpen)
        Me.GroupBox1.Controls.Add(Me.cmbCot_ma)
        Me.GroupBox1.Controls.Add(Me.lblCot_ma)
        Me.GroupBox1.Controls.Add(Me.lblBang_tinh)
        Me.GroupBox1.Controls.Add(Me.cmbChonSheet)
        Me.GroupBox1.Controls.Add(Me.lblCot_diem)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'radDiemThiTH
        '
        resources.ApplyResources(Me.radDiemThiTH, "radDiemThiTH")
        Me.radDiemThiTH.BackColor = System.Drawing.Color.Transparent
        Me.radDiemThiTH.Name = "radDiemThiTH"
        Me.radDiemThiTH.UseVisualStyleBackColor = False
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAll, "chkAll")
        Me.chkAll.Name = "chkAll"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbNam_hoc_Thi
        '
        Me.cmbNam_hoc_Thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc_Thi, "cmbNam_hoc_Thi")
        Me.cmbNam_hoc_Thi.Name = "cmbNam_hoc_Thi"
        '
        'cmbHoc_ky_Thi
        '
        Me.cmbHoc_ky_Thi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky_Thi, "cmbHoc_ky_Thi")
        Me.cmbHoc_ky_Thi.Name = "cmbHoc_ky_Thi"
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
        Me.cmbLan_hoc.Items.AddRange(New Object() {resources.GetString("cmbLan_hoc.Items"), resources.GetString("cmbLan_hoc.Items1")})
        resources.ApplyResources(Me.cmbLan_hoc, "cmbLan_hoc")
        Me.cmbLan_hoc.Name = "cmbLan_hoc"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'rdNganh2
        '
        resources.ApplyResources(Me.rdNganh2, "rdNganh2")
        Me.rdNganh2.BackColor = System.Drawing.Color.Transparent
        Me.rdNganh2.Name = "rdNganh2"
        Me.rdNganh2.UseVisualStyleBackColor = False
        '
        'rdNganh1
        '
        resources.ApplyResources(Me.rdNganh1, "rdNganh1")
        Me.rdNganh1.BackColor = System.Drawing.Color.Transparent
        Me.rdNganh1.Checked = True
        Me.rdNganh1.Name = "rdNganh1"
        Me.rdNganh1.TabStop = True
        Me.rdNganh1.UseVisualStyleBackColor = False
        '
        'grdViewThanhPhan
        '
        Me.grdViewThanhPhan.AllowUserToAddRows = False
        Me.grdViewThanhPhan.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewThanhPhan, "grdViewThanhPhan")
        Me.grdViewThanhPhan.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewThanhPhan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ky_hieu, Me.Ten_thanh_phan, Me.Ty_le, Me.Ty_le_nhom, Me.Nhom, Me.Cot_du_lieu_diem})
        Me.grdViewThanhPhan.Name = "grdViewThanhPhan"
        Me.grdViewThanhPhan.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        Me.Chon.ReadOnly = True
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Ten_thanh_phan
        '
        Me.Ten_thanh_phan.DataPropertyName = "Ten_thanh_phan"
        resources.ApplyResources(Me.Ten_thanh_phan, "Ten_thanh_phan")
        Me.Ten_thanh_phan.Name = "Ten_thanh_phan"
        Me.Ten_thanh_phan.ReadOnly = True
        '
        'Ty_le
        '
        Me.Ty_le.DataPropertyName = "Ty_le"
        resources.ApplyResources(Me.Ty_le, "Ty_le")
        Me.Ty_le.Name = "Ty_le"
        Me.Ty_le.ReadOnly = True
        '
        'Ty_le_nhom
        '
        Me.Ty_le_nhom.DataPropertyName = "Ty_le_nhom"
        resources.ApplyResources(Me.Ty_le_nhom, "Ty_le_nhom")
        Me.Ty_le_nhom.Name = "Ty_le_nhom"
        Me.Ty_le_nhom.ReadOnly = True
        '
        'Nhom
        '
        Me.Nhom.DataPropertyName = "Nhom"
        resources.ApplyResources(Me.Nhom, "Nhom")
        Me.Nhom.Name = "Nhom"
        Me.Nhom.ReadOnly = True
        '
        'Cot_du_lieu_diem
        '
        Me.Cot_du_lieu_diem.DataPropertyName = "Cot_du_lieu_diem"
        resources.ApplyResources(Me.Cot_du_lieu_diem, "Cot_du_lieu_diem")
        Me.Cot_du_lieu_diem.Name = "Cot_du_lieu_diem"
        Me.Cot_du_lieu_diem.ReadOnly = True
        Me.Cot_du_lieu_diem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Cot_du_lieu_diem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rdNganh2)
        Me.GroupBox2.Controls.Add(Me.rdNganh1)
        Me.GroupBox2.Controls.Add(Me.cmbLan_hoc)
        Me.GroupBox2.Controls.Add(Me.cmbLan_thi)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblLan_thi)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.RowHeadersVisible = False
        Me.grdViewDiem.ShowCellErrors = False
        Me.grdViewDiem.ShowRowErrors = False
        '
        'HeKhoaKhoaLop1
        '
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmNhapDiemExcel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.radDiemThiTH)
        Me.Controls.Add(Me.grdViewThanhPhan)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.radDiemThi)
        Me.Controls.Add(Me.radDiemTP)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.grdViewExcel)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.lblID_mon)
        Me.Controls.Add(Me.cmbID_mon)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblHoc_ky)
        Me.Controls.Add(Me.cmbHoc_ky_Thi)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.cmbNam_hoc_Thi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.lblNam_hoc)
        Me.Controls.Add(Me.GroupBox2)
        Me.KeyPreview = True
        Me.Name = "frmNhapDiemExcel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdViewThanhPhan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbChonSheet As System.Windows.Forms.ComboBox
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents cmbLan_thi As System.Windows.Forms.ComboBox
    Friend WithEvents lblLan_thi As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblNam_hoc As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents lblHoc_ky As System.Windows.Forms.Label
    Friend WithEvents cmbID_mon As System.Windows.Forms.ComboBox
    Friend WithEvents lblID_mon As System.Windows.Forms.Label
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents lblCot_diem As System.Windows.Forms.Label
    Friend WithEvents lblCot_ma As System.Windows.Forms.Label
    Friend WithEvents cmbCot_diem As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCot_ma As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grdViewExcel As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents radDiemTP As System.Windows.Forms.RadioButton
    Friend WithEvents radDiemThi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbFont As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky_Thi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNam_hoc_Thi As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radDiemThiTH As System.Windows.Forms.RadioButton
    Friend WithEvents cmbLan_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents rdNganh2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdNganh1 As System.Windows.Forms.RadioButton
    Friend WithEvents grdViewThanhPhan As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le_nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nhom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cot_du_lieu_diem As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents cmdLock As System.Windows.Forms.ToolStripButton

End Class
