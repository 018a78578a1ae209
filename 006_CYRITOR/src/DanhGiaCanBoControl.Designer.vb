<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DanhGiaCanBoControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewDanhGiaCanBo = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Nam_danh_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quy_danh_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_diem_danh_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ket_qua_danh_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ghi_chu_danh_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_ket_qua_danh_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_can_bo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbKet_qua_danh_gia = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbNamDanhGia = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTong_diem_danh_gia = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtGhi_chu_danh_gia = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        CType(Me.grdViewDanhGiaCanBo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewDanhGiaCanBo
        '
        Me.grdViewDanhGiaCanBo.AllowUserToAddRows = False
        Me.grdViewDanhGiaCanBo.AllowUserToDeleteRows = False
        Me.grdViewDanhGiaCanBo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDanhGiaCanBo.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhGiaCanBo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDanhGiaCanBo.ColumnHeadersHeight = 40
        Me.grdViewDanhGiaCanBo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Nam_danh_gia, Me.Quy_danh_gia, Me.Tong_diem_danh_gia, Me.Ket_qua_danh_gia, Me.Ghi_chu_danh_gia, Me.ID_ket_qua_danh_gia, Me.ID_can_bo})
        Me.grdViewDanhGiaCanBo.Location = New System.Drawing.Point(7, 54)
        Me.grdViewDanhGiaCanBo.Name = "grdViewDanhGiaCanBo"
        Me.grdViewDanhGiaCanBo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDanhGiaCanBo.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdViewDanhGiaCanBo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdViewDanhGiaCanBo.Size = New System.Drawing.Size(1293, 494)
        Me.grdViewDanhGiaCanBo.TabIndex = 1
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        Me.Chon.FalseValue = "False"
        Me.Chon.HeaderText = "Chọn"
        Me.Chon.Name = "Chon"
        Me.Chon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon.TrueValue = "True"
        Me.Chon.Width = 45
        '
        'Nam_danh_gia
        '
        Me.Nam_danh_gia.DataPropertyName = "Nam_danh_gia"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_danh_gia.DefaultCellStyle = DataGridViewCellStyle2
        Me.Nam_danh_gia.HeaderText = "Năm đánh giá"
        Me.Nam_danh_gia.MinimumWidth = 120
        Me.Nam_danh_gia.Name = "Nam_danh_gia"
        Me.Nam_danh_gia.ReadOnly = True
        Me.Nam_danh_gia.Width = 120
        '
        'Quy_danh_gia
        '
        Me.Quy_danh_gia.DataPropertyName = "Quy_danh_gia"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Quy_danh_gia.DefaultCellStyle = DataGridViewCellStyle3
        Me.Quy_danh_gia.HeaderText = "Quý đánh giá"
        Me.Quy_danh_gia.MinimumWidth = 120
        Me.Quy_danh_gia.Name = "Quy_danh_gia"
        Me.Quy_danh_gia.ReadOnly = True
        Me.Quy_danh_gia.Width = 150
        '
        'Tong_diem_danh_gia
        '
        Me.Tong_diem_danh_gia.DataPropertyName = "Tong_diem_danh_gia"
        Me.Tong_diem_danh_gia.HeaderText = "Tổng điểm"
        Me.Tong_diem_danh_gia.MinimumWidth = 120
        Me.Tong_diem_danh_gia.Name = "Tong_diem_danh_gia"
        Me.Tong_diem_danh_gia.ReadOnly = True
        Me.Tong_diem_danh_gia.Width = 150
        '
        'Ket_qua_danh_gia
        '
        Me.Ket_qua_danh_gia.DataPropertyName = "Ket_qua_danh_gia"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ket_qua_danh_gia.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ket_qua_danh_gia.HeaderText = "Xếp loại đánh giá"
        Me.Ket_qua_danh_gia.MinimumWidth = 250
        Me.Ket_qua_danh_gia.Name = "Ket_qua_danh_gia"
        Me.Ket_qua_danh_gia.ReadOnly = True
        Me.Ket_qua_danh_gia.Width = 250
        '
        'Ghi_chu_danh_gia
        '
        Me.Ghi_chu_danh_gia.DataPropertyName = "Ghi_chu_danh_gia"
        Me.Ghi_chu_danh_gia.HeaderText = "Ghi chú đánh giá"
        Me.Ghi_chu_danh_gia.MinimumWidth = 350
        Me.Ghi_chu_danh_gia.Name = "Ghi_chu_danh_gia"
        Me.Ghi_chu_danh_gia.ReadOnly = True
        Me.Ghi_chu_danh_gia.Width = 350
        '
        'ID_ket_qua_danh_gia
        '
        Me.ID_ket_qua_danh_gia.DataPropertyName = "ID_ket_qua_danh_gia"
        Me.ID_ket_qua_danh_gia.HeaderText = "ID_ket_qua_danh_gia"
        Me.ID_ket_qua_danh_gia.Name = "ID_ket_qua_danh_gia"
        Me.ID_ket_qua_danh_gia.ReadOnly = True
        Me.ID_ket_qua_danh_gia.Visible = False
        '
        'ID_can_bo
        '
        Me.ID_can_bo.DataPropertyName = "ID_can_bo"
        Me.ID_can_bo.HeaderText = "ID_can_bo"
        Me.ID_can_bo.Name = "ID_can_bo"
        Me.ID_can_bo.ReadOnly = True
        Me.ID_can_bo.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbKet_qua_danh_gia)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbNamDanhGia)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtTong_diem_danh_gia)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtGhi_chu_danh_gia)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 554)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1293, 130)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin chi tiết"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(332, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 23)
        Me.Label5.TabIndex = 372
        Me.Label5.Text = "(*)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(332, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 23)
        Me.Label4.TabIndex = 372
        Me.Label4.Text = "(*)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbKet_qua_danh_gia
        '
        Me.cmbKet_qua_danh_gia.Items.AddRange(New Object() {" ", "1", "2", "3", "4"})
        Me.cmbKet_qua_danh_gia.Location = New System.Drawing.Point(496, 52)
        Me.cmbKet_qua_danh_gia.Name = "cmbKet_qua_danh_gia"
        Me.cmbKet_qua_danh_gia.Size = New System.Drawing.Size(267, 24)
        Me.cmbKet_qua_danh_gia.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(361, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 23)
        Me.Label7.TabIndex = 370
        Me.Label7.Text = "Xếp loại đánh giá:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbNamDanhGia
        '
        Me.cmbNamDanhGia.Items.AddRange(New Object() {"Biên chế", "Hợp đồng dài hạn", "Hợp đồng ngắn hạn", "Chọn tất cả"})
        Me.cmbNamDanhGia.Location = New System.Drawing.Point(183, 22)
        Me.cmbNamDanhGia.Name = "cmbNamDanhGia"
        Me.cmbNamDanhGia.Size = New System.Drawing.Size(143, 24)
        Me.cmbNamDanhGia.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(48, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 23)
        Me.Label1.TabIndex = 370
        Me.Label1.Text = "Năm đánh giá:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTong_diem_danh_gia
        '
        Me.txtTong_diem_danh_gia.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTong_diem_danh_gia.Location = New System.Drawing.Point(183, 53)
        Me.txtTong_diem_danh_gia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTong_diem_danh_gia.MaxLength = 3
        Me.txtTong_diem_danh_gia.Name = "txtTong_diem_danh_gia"
        Me.txtTong_diem_danh_gia.Size = New System.Drawing.Size(143, 23)
        Me.txtTong_diem_danh_gia.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(74, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 16)
        Me.Label6.TabIndex = 358
        Me.Label6.Text = "Điểm đánh giá:"
        '
        'txtGhi_chu_danh_gia
        '
        Me.txtGhi_chu_danh_gia.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtGhi_chu_danh_gia.Location = New System.Drawing.Point(183, 83)
        Me.txtGhi_chu_danh_gia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGhi_chu_danh_gia.MaxLength = 200
        Me.txtGhi_chu_danh_gia.Name = "txtGhi_chu_danh_gia"
        Me.txtGhi_chu_danh_gia.Size = New System.Drawing.Size(734, 23)
        Me.txtGhi_chu_danh_gia.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(116, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Ghi chú:"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdSave, Me.cmdCancel, Me.cmdExcel})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1300, 25)
        Me.ToolStrip.TabIndex = 265
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 22)
        Me.cmdAdd.Text = "Thêm"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(54, 22)
        Me.cmdEdit.Text = "Sửa"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(52, 22)
        Me.cmdDelete.Text = "Xoá"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 22)
        Me.cmdCancel.Text = "Hủy"
        Me.cmdCancel.Visible = False
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.Excel
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(92, 22)
        Me.cmdExcel.Text = "Xuất excel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.Location = New System.Drawing.Point(35, 28)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(104, 24)
        Me.chkAll.TabIndex = 0
        Me.chkAll.Text = "Chọn tất cả"
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(158, 28)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(542, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 271
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DanhGiaCanBoControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdViewDanhGiaCanBo)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "DanhGiaCanBoControl"
        Me.Size = New System.Drawing.Size(1300, 700)
        CType(Me.grdViewDanhGiaCanBo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdViewDanhGiaCanBo As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGhi_chu_danh_gia As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTong_diem_danh_gia As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents cmbNamDanhGia As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbKet_qua_danh_gia As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Nam_danh_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quy_danh_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem_danh_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ket_qua_danh_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_danh_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_ket_qua_danh_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_can_bo As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
