<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChuongTrinhDaoTaoMonHocDongBoXemDiem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChuongTrinhDaoTaoMonHocDongBoXemDiem))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdViewDiem = New System.Windows.Forms.DataGridView()
        Me.Ma_sv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ho_ten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ky_hieu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky_tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hoc_ky_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ma_sv, Me.Ho_ten, Me.ID_mon, Me.Ky_hieu1, Me.Ten_mon, Me.Hoc_ky_tp, Me.Nam_hoc_tp, Me.Diem_tp, Me.Hoc_ky_thi, Me.Nam_hoc_thi, Me.Lan_thi, Me.Diem_thi})
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.ReadOnly = True
        Me.grdViewDiem.RowHeadersVisible = False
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
        'ID_mon
        '
        Me.ID_mon.DataPropertyName = "ID_mon"
        resources.ApplyResources(Me.ID_mon, "ID_mon")
        Me.ID_mon.Name = "ID_mon"
        Me.ID_mon.ReadOnly = True
        '
        'Ky_hieu1
        '
        Me.Ky_hieu1.DataPropertyName = "Ky_hieu"
        resources.ApplyResources(Me.Ky_hieu1, "Ky_hieu1")
        Me.Ky_hieu1.Name = "Ky_hieu1"
        Me.Ky_hieu1.ReadOnly = True
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_mon.DefaultCellStyle = DataGridViewCellStyle1
        Me.Ten_mon.FillWeight = 271.7191!
        resources.ApplyResources(Me.Ten_mon, "Ten_mon")
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        '
        'Hoc_ky_tp
        '
        Me.Hoc_ky_tp.DataPropertyName = "Hoc_ky_tp"
        resources.ApplyResources(Me.Hoc_ky_tp, "Hoc_ky_tp")
        Me.Hoc_ky_tp.Name = "Hoc_ky_tp"
        Me.Hoc_ky_tp.ReadOnly = True
        '
        'Nam_hoc_tp
        '
        Me.Nam_hoc_tp.DataPropertyName = "Nam_hoc_tp"
        resources.ApplyResources(Me.Nam_hoc_tp, "Nam_hoc_tp")
        Me.Nam_hoc_tp.Name = "Nam_hoc_tp"
        Me.Nam_hoc_tp.ReadOnly = True
        '
        'Diem_tp
        '
        Me.Diem_tp.DataPropertyName = "Diem_tp"
        resources.ApplyResources(Me.Diem_tp, "Diem_tp")
        Me.Diem_tp.Name = "Diem_tp"
        Me.Diem_tp.ReadOnly = True
        '
        'Hoc_ky_thi
        '
        Me.Hoc_ky_thi.DataPropertyName = "Hoc_ky_thi"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky_thi.DefaultCellStyle = DataGridViewCellStyle2
        Me.Hoc_ky_thi.FillWeight = 60.9137!
        resources.ApplyResources(Me.Hoc_ky_thi, "Hoc_ky_thi")
        Me.Hoc_ky_thi.Name = "Hoc_ky_thi"
        Me.Hoc_ky_thi.ReadOnly = True
        '
        'Nam_hoc_thi
        '
        Me.Nam_hoc_thi.DataPropertyName = "Nam_hoc_thi"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc_thi.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Nam_hoc_thi, "Nam_hoc_thi")
        Me.Nam_hoc_thi.Name = "Nam_hoc_thi"
        Me.Nam_hoc_thi.ReadOnly = True
        '
        'Lan_thi
        '
        Me.Lan_thi.DataPropertyName = "Lan_thi"
        resources.ApplyResources(Me.Lan_thi, "Lan_thi")
        Me.Lan_thi.Name = "Lan_thi"
        Me.Lan_thi.ReadOnly = True
        '
        'Diem_thi
        '
        Me.Diem_thi.DataPropertyName = "Diem_thi"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_thi.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Diem_thi, "Diem_thi")
        Me.Diem_thi.Name = "Diem_thi"
        Me.Diem_thi.ReadOnly = True
        '
        'frmChuongTrinhDaoTaoMonHocDongBoXemDiem
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grdViewDiem)
        Me.Name = "frmChuongTrinhDaoTaoMonHocDongBoXemDiem"
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents Ma_sv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky_tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thi As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
