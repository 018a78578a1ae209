<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonHocTuongDuong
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonHocTuongDuong))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.grdMonHoc = New System.Windows.Forms.DataGridView()
        Me.ID_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hoc_trinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTen_mon = New System.Windows.Forms.TextBox()
        Me.txtKy_hieu = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grdMonHoc1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_hoc_trinh1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTen_mon1 = New System.Windows.Forms.TextBox()
        Me.txtKy_hieu1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdMonHocTuongDuong = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnReMove1 = New System.Windows.Forms.Button()
        Me.btnAdd1 = New System.Windows.Forms.Button()
        Me.txtSo_tin_chi1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSo_tin_chi = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdMonHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMonHoc1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMonHocTuongDuong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSearch, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdMonHoc
        '
        Me.grdMonHoc.AllowUserToAddRows = False
        Me.grdMonHoc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdMonHoc, "grdMonHoc")
        Me.grdMonHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMonHoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMonHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_mon, Me.Ky_hieu, Me.Ten_mon, Me.So_hoc_trinh})
        Me.grdMonHoc.Name = "grdMonHoc"
        Me.grdMonHoc.ReadOnly = True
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
        Me.Ky_hieu.DataPropertyName = "ky_hieu"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "ten_mon"
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'So_hoc_trinh
        '
        Me.So_hoc_trinh.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_hoc_trinh.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.So_hoc_trinh, "So_hoc_trinh")
        Me.So_hoc_trinh.Name = "So_hoc_trinh"
        Me.So_hoc_trinh.ReadOnly = True
        '
        'txtTen_mon
        '
        resources.ApplyResources(Me.txtTen_mon, "txtTen_mon")
        Me.txtTen_mon.Name = "txtTen_mon"
        '
        'txtKy_hieu
        '
        resources.ApplyResources(Me.txtKy_hieu, "txtKy_hieu")
        Me.txtKy_hieu.Name = "txtKy_hieu"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'grdMonHoc1
        '
        Me.grdMonHoc1.AllowUserToAddRows = False
        Me.grdMonHoc1.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdMonHoc1, "grdMonHoc1")
        Me.grdMonHoc1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMonHoc1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMonHoc1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.So_hoc_trinh1})
        Me.grdMonHoc1.Name = "grdMonHoc1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "ky_hieu"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "ten_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'So_hoc_trinh1
        '
        Me.So_hoc_trinh1.DataPropertyName = "So_hoc_trinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_hoc_trinh1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.So_hoc_trinh1, "So_hoc_trinh1")
        Me.So_hoc_trinh1.Name = "So_hoc_trinh1"
        '
        'txtTen_mon1
        '
        resources.ApplyResources(Me.txtTen_mon1, "txtTen_mon1")
        Me.txtTen_mon1.Name = "txtTen_mon1"
        '
        'txtKy_hieu1
        '
        resources.ApplyResources(Me.txtKy_hieu1, "txtKy_hieu1")
        Me.txtKy_hieu1.Name = "txtKy_hieu1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'grdMonHocTuongDuong
        '
        Me.grdMonHocTuongDuong.AllowUserToAddRows = False
        Me.grdMonHocTuongDuong.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdMonHocTuongDuong, "grdMonHocTuongDuong")
        Me.grdMonHocTuongDuong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdMonHocTuongDuong.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMonHocTuongDuong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.So_tin_chi, Me.Ky_hieu1, Me.Ten_mon1, Me.So_tin_chi1})
        Me.grdMonHocTuongDuong.Name = "grdMonHocTuongDuong"
        Me.grdMonHocTuongDuong.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "ky_hieu"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ten_mon"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'So_tin_chi
        '
        Me.So_tin_chi.DataPropertyName = "So_tin_chi"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.So_tin_chi, "So_tin_chi")
        Me.So_tin_chi.Name = "So_tin_chi"
        Me.So_tin_chi.ReadOnly = True
        '
        'Ky_hieu1
        '
        Me.Ky_hieu1.DataPropertyName = "Ky_hieu1"
        resources.ApplyResources(Me.Ky_hieu1, "Ky_hieu1")
        Me.Ky_hieu1.Name = "Ky_hieu1"
        Me.Ky_hieu1.ReadOnly = True
        '
        'Ten_mon1
        '
        Me.Ten_mon1.DataPropertyName = "Ten_mon1"
        resources.ApplyResources(Me.Ten_mon1, "Ten_mon1")
        Me.Ten_mon1.Name = "Ten_mon1"
        Me.Ten_mon1.ReadOnly = True
        '
        'So_tin_chi1
        '
        Me.So_tin_chi1.DataPropertyName = "So_tin_chi1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.So_tin_chi1, "So_tin_chi1")
        Me.So_tin_chi1.Name = "So_tin_chi1"
        Me.So_tin_chi1.ReadOnly = True
        '
        'btnReMove1
        '
        resources.ApplyResources(Me.btnReMove1, "btnReMove1")
        Me.btnReMove1.BackColor = System.Drawing.Color.Transparent
        Me.btnReMove1.ForeColor = System.Drawing.Color.Brown
        Me.btnReMove1.Image = My.Resources.Resources.Delete
        Me.btnReMove1.Name = "btnReMove1"
        Me.btnReMove1.UseVisualStyleBackColor = False
        '
        'btnAdd1
        '
        resources.ApplyResources(Me.btnAdd1, "btnAdd1")
        Me.btnAdd1.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd1.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd1.Image = My.Resources.Resources.Add
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.UseVisualStyleBackColor = False
        '
        'txtSo_tin_chi1
        '
        resources.ApplyResources(Me.txtSo_tin_chi1, "txtSo_tin_chi1")
        Me.txtSo_tin_chi1.Name = "txtSo_tin_chi1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'txtSo_tin_chi
        '
        resources.ApplyResources(Me.txtSo_tin_chi, "txtSo_tin_chi")
        Me.txtSo_tin_chi.Name = "txtSo_tin_chi"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'frmMonHocTuongDuong
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtSo_tin_chi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSo_tin_chi1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnReMove1)
        Me.Controls.Add(Me.btnAdd1)
        Me.Controls.Add(Me.grdMonHocTuongDuong)
        Me.Controls.Add(Me.txtTen_mon1)
        Me.Controls.Add(Me.txtKy_hieu1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grdMonHoc1)
        Me.Controls.Add(Me.txtTen_mon)
        Me.Controls.Add(Me.txtKy_hieu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grdMonHoc)
        Me.Controls.Add(Me.ToolStrip)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonHocTuongDuong"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdMonHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMonHoc1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMonHocTuongDuong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdMonHoc As System.Windows.Forms.DataGridView
    Friend WithEvents txtTen_mon As System.Windows.Forms.TextBox
    Friend WithEvents txtKy_hieu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grdMonHoc1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtTen_mon1 As System.Windows.Forms.TextBox
    Friend WithEvents txtKy_hieu1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grdMonHocTuongDuong As System.Windows.Forms.DataGridView
    Friend WithEvents btnReMove1 As System.Windows.Forms.Button
    Friend WithEvents btnAdd1 As System.Windows.Forms.Button
    Friend WithEvents txtSo_tin_chi1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSo_tin_chi As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hoc_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hoc_trinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
