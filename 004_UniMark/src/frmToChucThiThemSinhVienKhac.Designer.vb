<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToChucThiThemSinhVienKhac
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToChucThiThemSinhVienKhac))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdd_sinh_vien = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.optDanhsach_thi_totnghiep = New System.Windows.Forms.RadioButton()
        Me.optDanhsach_hoclai = New System.Windows.Forms.RadioButton()
        Me.optDanhsach_thilai = New System.Windows.Forms.RadioButton()
        Me.TreeViewLop1 = New UniMark.TreeViewLop()
        Me.grdViewDanhSachThi = New System.Windows.Forms.DataGridView()
        Me.Chon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_lop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.grdViewDanhSachThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.cmdAdd_sinh_vien, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'cmdAdd_sinh_vien
        '
        Me.cmdAdd_sinh_vien.Image = Global.UniMark.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd_sinh_vien, "cmdAdd_sinh_vien")
        Me.cmdAdd_sinh_vien.Name = "cmdAdd_sinh_vien"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'optDanhsach_thi_totnghiep
        '
        resources.ApplyResources(Me.optDanhsach_thi_totnghiep, "optDanhsach_thi_totnghiep")
        Me.optDanhsach_thi_totnghiep.Name = "optDanhsach_thi_totnghiep"
        '
        'optDanhsach_hoclai
        '
        Me.optDanhsach_hoclai.Checked = True
        resources.ApplyResources(Me.optDanhsach_hoclai, "optDanhsach_hoclai")
        Me.optDanhsach_hoclai.Name = "optDanhsach_hoclai"
        Me.optDanhsach_hoclai.TabStop = True
        '
        'optDanhsach_thilai
        '
        resources.ApplyResources(Me.optDanhsach_thilai, "optDanhsach_thilai")
        Me.optDanhsach_thilai.Name = "optDanhsach_thilai"
        '
        'TreeViewLop1
        '
        Me.TreeViewLop1.dtLop = Nothing
        resources.ApplyResources(Me.TreeViewLop1, "TreeViewLop1")
        Me.TreeViewLop1.Name = "TreeViewLop1"
        '
        'grdViewDanhSachThi
        '
        Me.grdViewDanhSachThi.AllowUserToAddRows = False
        Me.grdViewDanhSachThi.AllowUserToDeleteRows = False
        Me.grdViewDanhSachThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDanhSachThi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdViewDanhSachThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon, Me.Ma_sv, Me.Ho_ten, Me.Ngay_sinh, Me.Ten_lop, Me.Diem})
        resources.ApplyResources(Me.grdViewDanhSachThi, "grdViewDanhSachThi")
        Me.grdViewDanhSachThi.Name = "grdViewDanhSachThi"
        Me.grdViewDanhSachThi.RowHeadersVisible = False
        '
        'Chon
        '
        Me.Chon.DataPropertyName = "Chon"
        resources.ApplyResources(Me.Chon, "Chon")
        Me.Chon.Name = "Chon"
        '
        'Ma_sv
        '
        Me.Ma_sv.DataPropertyName = "Ma_sv"
        resources.ApplyResources(Me.Ma_sv, "Ma_sv")
        Me.Ma_sv.Name = "Ma_sv"
        '
        'Ho_ten
        '
        Me.Ho_ten.DataPropertyName = "Ho_ten"
        resources.ApplyResources(Me.Ho_ten, "Ho_ten")
        Me.Ho_ten.Name = "Ho_ten"
        '
        'Ngay_sinh
        '
        Me.Ngay_sinh.DataPropertyName = "Ngay_sinh"
        resources.ApplyResources(Me.Ngay_sinh, "Ngay_sinh")
        Me.Ngay_sinh.Name = "Ngay_sinh"
        '
        'Ten_lop
        '
        Me.Ten_lop.DataPropertyName = "Ten_lop"
        resources.ApplyResources(Me.Ten_lop, "Ten_lop")
        Me.Ten_lop.Name = "Ten_lop"
        '
        'Diem
        '
        resources.ApplyResources(Me.Diem, "Diem")
        Me.Diem.Name = "Diem"
        '
        'frmToChucThiThemSinhVienKhac
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdViewDanhSachThi)
        Me.Controls.Add(Me.TreeViewLop1)
        Me.Controls.Add(Me.optDanhsach_thi_totnghiep)
        Me.Controls.Add(Me.optDanhsach_hoclai)
        Me.Controls.Add(Me.optDanhsach_thilai)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "frmToChucThiThemSinhVienKhac"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.grdViewDanhSachThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAdd_sinh_vien As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents optDanhsach_thi_totnghiep As System.Windows.Forms.RadioButton
    Friend WithEvents optDanhsach_hoclai As System.Windows.Forms.RadioButton
    Friend WithEvents optDanhsach_thilai As System.Windows.Forms.RadioButton
    Friend WithEvents TreeViewLop1 As UniMark.TreeViewLop
    Friend WithEvents grdViewDanhSachThi As System.Windows.Forms.DataGridView
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
