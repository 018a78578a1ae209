<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDanhSachDangKyHocLai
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDanhSachDangKyHocLai))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdDanhSachMon = New System.Windows.Forms.DataGridView()
        Me.grdDanhSachSinhVienHocLai = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_hoc_lai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_cap_nhat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_cap_nhat_tc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tien_nop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd_TCT = New System.Windows.Forms.ToolStripButton()
        Me.cmdRemove = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintChiTiet = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintTongHop = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.chkAllSV = New System.Windows.Forms.CheckBox()
        Me.txtSo_sv = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLan_cap = New System.Windows.Forms.Label()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hoc_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop_hoc_lai2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Don_gia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tong_tien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdDanhSachMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDanhSachSinhVienHocLai, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdDanhSachMon
        '
        Me.grdDanhSachMon.AllowUserToAddRows = False
        Me.grdDanhSachMon.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachMon, "grdDanhSachMon")
        Me.grdDanhSachMon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachMon.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachMon.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDanhSachMon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ky_hieu, Me.Ten_mon, Me.So_hoc_trinh, Me.Ten_lop_hoc_lai2, Me.So_sv, Me.Don_gia, Me.Tong_tien})
        Me.grdDanhSachMon.Name = "grdDanhSachMon"
        Me.grdDanhSachMon.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachMon.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        '
        'grdDanhSachSinhVienHocLai
        '
        Me.grdDanhSachSinhVienHocLai.AllowUserToAddRows = False
        Me.grdDanhSachSinhVienHocLai.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdDanhSachSinhVienHocLai, "grdDanhSachSinhVienHocLai")
        Me.grdDanhSachSinhVienHocLai.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdDanhSachSinhVienHocLai.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVienHocLai.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdDanhSachSinhVienHocLai.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Ten_lop_hoc_lai, Me.DataGridViewTextBoxColumn6, Me.Ngay_cap_nhat, Me.Ngay_cap_nhat_tc, Me.So_tien_nop})
        Me.grdDanhSachSinhVienHocLai.Name = "grdDanhSachSinhVienHocLai"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDanhSachSinhVienHocLai.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.FalseValue = "0"
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.TrueValue = "1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Gioi_tinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'Ten_lop_hoc_lai
        '
        Me.Ten_lop_hoc_lai.DataPropertyName = "Ten_lop_hoc_lai"
        resources.ApplyResources(Me.Ten_lop_hoc_lai, "Ten_lop_hoc_lai")
        Me.Ten_lop_hoc_lai.Name = "Ten_lop_hoc_lai"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Don_gia"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'Ngay_cap_nhat
        '
        Me.Ngay_cap_nhat.DataPropertyName = "Ngay_cap_nhat"
        resources.ApplyResources(Me.Ngay_cap_nhat, "Ngay_cap_nhat")
        Me.Ngay_cap_nhat.Name = "Ngay_cap_nhat"
        Me.Ngay_cap_nhat.ReadOnly = True
        '
        'Ngay_cap_nhat_tc
        '
        Me.Ngay_cap_nhat_tc.DataPropertyName = "Ngay_cap_nhat_tc"
        resources.ApplyResources(Me.Ngay_cap_nhat_tc, "Ngay_cap_nhat_tc")
        Me.Ngay_cap_nhat_tc.Name = "Ngay_cap_nhat_tc"
        '
        'So_tien_nop
        '
        Me.So_tien_nop.DataPropertyName = "So_tien_nop"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        Me.So_tien_nop.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.So_tien_nop, "So_tien_nop")
        Me.So_tien_nop.Name = "So_tien_nop"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd_TCT, Me.cmdRemove, Me.cmdPrint, Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd_TCT
        '
        Me.cmdAdd_TCT.Image = Global.UniMark.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd_TCT, "cmdAdd_TCT")
        Me.cmdAdd_TCT.Name = "cmdAdd_TCT"
        '
        'cmdRemove
        '
        Me.cmdRemove.Image = Global.UniMark.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdRemove, "cmdRemove")
        Me.cmdRemove.Name = "cmdRemove"
        '
        'cmdPrint
        '
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintChiTiet, Me.cmdPrintTongHop})
        Me.cmdPrint.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrint, "cmdPrint")
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintChiTiet
        '
        Me.cmdPrintChiTiet.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintChiTiet.Name = "cmdPrintChiTiet"
        resources.ApplyResources(Me.cmdPrintChiTiet, "cmdPrintChiTiet")
        '
        'cmdPrintTongHop
        '
        Me.cmdPrintTongHop.Name = "cmdPrintTongHop"
        resources.ApplyResources(Me.cmdPrintTongHop, "cmdPrintTongHop")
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
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblLan_cap
        '
        Me.lblLan_cap.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLan_cap, "lblLan_cap")
        Me.lblLan_cap.Name = "lblLan_cap"
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle10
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
        'So_hoc_trinh
        '
        Me.So_hoc_trinh.DataPropertyName = "So_hoc_trinh"
        resources.ApplyResources(Me.So_hoc_trinh, "So_hoc_trinh")
        Me.So_hoc_trinh.Name = "So_hoc_trinh"
        '
        'Ten_lop_hoc_lai2
        '
        Me.Ten_lop_hoc_lai2.DataPropertyName = "Ten_lop_hoc_lai"
        resources.ApplyResources(Me.Ten_lop_hoc_lai2, "Ten_lop_hoc_lai2")
        Me.Ten_lop_hoc_lai2.Name = "Ten_lop_hoc_lai2"
        Me.Ten_lop_hoc_lai2.ReadOnly = True
        '
        'So_sv
        '
        Me.So_sv.DataPropertyName = "So_sv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N0"
        Me.So_sv.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.So_sv, "So_sv")
        Me.So_sv.Name = "So_sv"
        Me.So_sv.ReadOnly = True
        '
        'Don_gia
        '
        Me.Don_gia.DataPropertyName = "Don_gia"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        Me.Don_gia.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Don_gia, "Don_gia")
        Me.Don_gia.Name = "Don_gia"
        Me.Don_gia.ReadOnly = True
        '
        'Tong_tien
        '
        Me.Tong_tien.DataPropertyName = "Tong_tien"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N0"
        Me.Tong_tien.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Tong_tien, "Tong_tien")
        Me.Tong_tien.Name = "Tong_tien"
        Me.Tong_tien.ReadOnly = True
        '
        'frmDanhSachDangKyHocLai
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLan_cap)
        Me.Controls.Add(Me.txtSo_sv)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkAllSV)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grdDanhSachSinhVienHocLai)
        Me.Controls.Add(Me.grdDanhSachMon)
        Me.Name = "frmDanhSachDangKyHocLai"
        CType(Me.grdDanhSachMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDanhSachSinhVienHocLai, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdDanhSachMon As System.Windows.Forms.DataGridView
    Friend WithEvents grdDanhSachSinhVienHocLai As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAllSV As System.Windows.Forms.CheckBox
    Friend WithEvents txtSo_sv As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmdAdd_TCT As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_hoc_lai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_cap_nhat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_cap_nhat_tc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien_nop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hoc_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop_hoc_lai2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Don_gia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_tien As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
