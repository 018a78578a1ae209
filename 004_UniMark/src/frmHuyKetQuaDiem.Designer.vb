<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHuyKetQuaDiem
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdTimSV = New System.Windows.Forms.Button()
        Me.txtMa_sv = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdViewDiem = New System.Windows.Forms.DataGridView()
        Me.Chon1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ten_mon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_chu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_tin_chi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdViewDiemTP = New System.Windows.Forms.DataGridView()
        Me.grdViewDiemThi = New System.Windows.Forms.DataGridView()
        Me.grdViewDiemThiXoa = New System.Windows.Forms.DataGridView()
        Me.Hoc_ky_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_thi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lan_thi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_thi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdViewDiemTPXoa = New System.Windows.Forms.DataGridView()
        Me.Hoc_ky_tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nam_hoc_tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_thanh_phan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdViewDiemXoa = New System.Windows.Forms.DataGridView()
        Me.Chon2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnHuyDiem = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty_le = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiemTP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiemThi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiemThiXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiemTPXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDiemXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdTimSV
        '
        Me.cmdTimSV.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTimSV.Location = New System.Drawing.Point(228, 2)
        Me.cmdTimSV.Name = "cmdTimSV"
        Me.cmdTimSV.Size = New System.Drawing.Size(33, 24)
        Me.cmdTimSV.TabIndex = 122
        Me.cmdTimSV.Text = "..."
        Me.cmdTimSV.UseVisualStyleBackColor = True
        '
        'txtMa_sv
        '
        Me.txtMa_sv.Location = New System.Drawing.Point(106, 3)
        Me.txtMa_sv.MaxLength = 30
        Me.txtMa_sv.Name = "txtMa_sv"
        Me.txtMa_sv.Size = New System.Drawing.Size(121, 23)
        Me.txtMa_sv.TabIndex = 121
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(5, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 23)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "Mã sinh viên:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        Me.grdViewDiem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDiem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon1, Me.Ky_hieu, Me.Ten_mon, Me.Diem_chu, Me.So_tin_chi})
        Me.grdViewDiem.Location = New System.Drawing.Point(-1, 32)
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.RowHeadersVisible = False
        Me.grdViewDiem.Size = New System.Drawing.Size(503, 260)
        Me.grdViewDiem.TabIndex = 123
        '
        'Chon1
        '
        Me.Chon1.DataPropertyName = "Chon"
        Me.Chon1.FillWeight = 146.333!
        Me.Chon1.HeaderText = "Chọn"
        Me.Chon1.Name = "Chon1"
        Me.Chon1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon1.Width = 67
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle1
        Me.Ky_hieu.FillWeight = 60.7807!
        Me.Ky_hieu.HeaderText = "Ký hiệu"
        Me.Ky_hieu.Name = "Ky_hieu"
        Me.Ky_hieu.ReadOnly = True
        Me.Ky_hieu.Width = 80
        '
        'Ten_mon
        '
        Me.Ten_mon.DataPropertyName = "Ten_mon"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_mon.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ten_mon.FillWeight = 245.3011!
        Me.Ten_mon.HeaderText = "Tên học phần"
        Me.Ten_mon.Name = "Ten_mon"
        Me.Ten_mon.ReadOnly = True
        Me.Ten_mon.Width = 121
        '
        'Diem_chu
        '
        Me.Diem_chu.DataPropertyName = "Diem_chu"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_chu.DefaultCellStyle = DataGridViewCellStyle3
        Me.Diem_chu.FillWeight = 53.25354!
        Me.Diem_chu.HeaderText = "Điểm chữ"
        Me.Diem_chu.Name = "Diem_chu"
        Me.Diem_chu.ReadOnly = True
        Me.Diem_chu.Width = 93
        '
        'So_tin_chi
        '
        Me.So_tin_chi.DataPropertyName = "So_tin_chi"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_tin_chi.DefaultCellStyle = DataGridViewCellStyle4
        Me.So_tin_chi.FillWeight = 70.88367!
        Me.So_tin_chi.HeaderText = "Số tín chỉ"
        Me.So_tin_chi.Name = "So_tin_chi"
        Me.So_tin_chi.ReadOnly = True
        Me.So_tin_chi.Width = 92
        '
        'grdViewDiemTP
        '
        Me.grdViewDiemTP.AllowUserToAddRows = False
        Me.grdViewDiemTP.AllowUserToDeleteRows = False
        Me.grdViewDiemTP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDiemTP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewDiemTP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiemTP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Ty_le, Me.DataGridViewTextBoxColumn4})
        Me.grdViewDiemTP.Location = New System.Drawing.Point(508, 32)
        Me.grdViewDiemTP.Name = "grdViewDiemTP"
        Me.grdViewDiemTP.RowHeadersVisible = False
        Me.grdViewDiemTP.Size = New System.Drawing.Size(406, 164)
        Me.grdViewDiemTP.TabIndex = 124
        '
        'grdViewDiemThi
        '
        Me.grdViewDiemThi.AllowUserToAddRows = False
        Me.grdViewDiemThi.AllowUserToDeleteRows = False
        Me.grdViewDiemThi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDiemThi.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewDiemThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiemThi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn9})
        Me.grdViewDiemThi.Location = New System.Drawing.Point(508, 202)
        Me.grdViewDiemThi.Name = "grdViewDiemThi"
        Me.grdViewDiemThi.RowHeadersVisible = False
        Me.grdViewDiemThi.Size = New System.Drawing.Size(406, 90)
        Me.grdViewDiemThi.TabIndex = 125
        '
        'grdViewDiemThiXoa
        '
        Me.grdViewDiemThiXoa.AllowUserToAddRows = False
        Me.grdViewDiemThiXoa.AllowUserToDeleteRows = False
        Me.grdViewDiemThiXoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDiemThiXoa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewDiemThiXoa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiemThiXoa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Hoc_ky_thi, Me.Nam_hoc_thi, Me.Lan_thi1, Me.Diem_thi1})
        Me.grdViewDiemThiXoa.Location = New System.Drawing.Point(508, 460)
        Me.grdViewDiemThiXoa.Name = "grdViewDiemThiXoa"
        Me.grdViewDiemThiXoa.RowHeadersVisible = False
        Me.grdViewDiemThiXoa.Size = New System.Drawing.Size(406, 89)
        Me.grdViewDiemThiXoa.TabIndex = 128
        '
        'Hoc_ky_thi
        '
        Me.Hoc_ky_thi.DataPropertyName = "Hoc_ky_thi"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Hoc_ky_thi.DefaultCellStyle = DataGridViewCellStyle5
        Me.Hoc_ky_thi.FillWeight = 67.32655!
        Me.Hoc_ky_thi.HeaderText = "Học kỳ"
        Me.Hoc_ky_thi.Name = "Hoc_ky_thi"
        Me.Hoc_ky_thi.Width = 75
        '
        'Nam_hoc_thi
        '
        Me.Nam_hoc_thi.DataPropertyName = "Nam_hoc_thi"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Nam_hoc_thi.DefaultCellStyle = DataGridViewCellStyle6
        Me.Nam_hoc_thi.FillWeight = 271.7191!
        Me.Nam_hoc_thi.HeaderText = "Năm học"
        Me.Nam_hoc_thi.Name = "Nam_hoc_thi"
        Me.Nam_hoc_thi.Width = 88
        '
        'Lan_thi1
        '
        Me.Lan_thi1.DataPropertyName = "Lan_thi"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lan_thi1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Lan_thi1.FillWeight = 78.51758!
        Me.Lan_thi1.HeaderText = "Lần thi"
        Me.Lan_thi1.Name = "Lan_thi1"
        Me.Lan_thi1.Width = 76
        '
        'Diem_thi1
        '
        Me.Diem_thi1.DataPropertyName = "Diem_thi"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem_thi1.DefaultCellStyle = DataGridViewCellStyle8
        Me.Diem_thi1.FillWeight = 58.98875!
        Me.Diem_thi1.HeaderText = "Điểm"
        Me.Diem_thi1.Name = "Diem_thi1"
        Me.Diem_thi1.Width = 65
        '
        'grdViewDiemTPXoa
        '
        Me.grdViewDiemTPXoa.AllowUserToAddRows = False
        Me.grdViewDiemTPXoa.AllowUserToDeleteRows = False
        Me.grdViewDiemTPXoa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDiemTPXoa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewDiemTPXoa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiemTPXoa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Hoc_ky_tp, Me.Nam_hoc_tp, Me.ID_thanh_phan1, Me.Ty_le1, Me.Diem1})
        Me.grdViewDiemTPXoa.Location = New System.Drawing.Point(508, 329)
        Me.grdViewDiemTPXoa.Name = "grdViewDiemTPXoa"
        Me.grdViewDiemTPXoa.RowHeadersVisible = False
        Me.grdViewDiemTPXoa.Size = New System.Drawing.Size(406, 125)
        Me.grdViewDiemTPXoa.TabIndex = 127
        '
        'Hoc_ky_tp
        '
        Me.Hoc_ky_tp.DataPropertyName = "Hoc_ky_tp"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Hoc_ky_tp.DefaultCellStyle = DataGridViewCellStyle9
        Me.Hoc_ky_tp.FillWeight = 67.32655!
        Me.Hoc_ky_tp.HeaderText = "Học kỳ"
        Me.Hoc_ky_tp.Name = "Hoc_ky_tp"
        Me.Hoc_ky_tp.Width = 75
        '
        'Nam_hoc_tp
        '
        Me.Nam_hoc_tp.DataPropertyName = "Nam_hoc_tp"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Nam_hoc_tp.DefaultCellStyle = DataGridViewCellStyle10
        Me.Nam_hoc_tp.FillWeight = 271.7191!
        Me.Nam_hoc_tp.HeaderText = "Năm học"
        Me.Nam_hoc_tp.Name = "Nam_hoc_tp"
        Me.Nam_hoc_tp.Width = 88
        '
        'ID_thanh_phan1
        '
        Me.ID_thanh_phan1.DataPropertyName = "ID_thanh_phan"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID_thanh_phan1.DefaultCellStyle = DataGridViewCellStyle11
        Me.ID_thanh_phan1.FillWeight = 78.51758!
        Me.ID_thanh_phan1.HeaderText = "Thành phần"
        Me.ID_thanh_phan1.Name = "ID_thanh_phan1"
        Me.ID_thanh_phan1.Width = 110
        '
        'Ty_le1
        '
        Me.Ty_le1.DataPropertyName = "Ty_le"
        Me.Ty_le1.HeaderText = "Tỷ lệ"
        Me.Ty_le1.Name = "Ty_le1"
        Me.Ty_le1.Width = 64
        '
        'Diem1
        '
        Me.Diem1.DataPropertyName = "Diem"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Diem1.DefaultCellStyle = DataGridViewCellStyle12
        Me.Diem1.FillWeight = 58.98875!
        Me.Diem1.HeaderText = "Điểm"
        Me.Diem1.Name = "Diem1"
        Me.Diem1.Width = 65
        '
        'grdViewDiemXoa
        '
        Me.grdViewDiemXoa.AllowUserToAddRows = False
        Me.grdViewDiemXoa.AllowUserToDeleteRows = False
        Me.grdViewDiemXoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdViewDiemXoa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdViewDiemXoa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiemXoa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Chon2, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn21})
        Me.grdViewDiemXoa.Location = New System.Drawing.Point(-1, 329)
        Me.grdViewDiemXoa.Name = "grdViewDiemXoa"
        Me.grdViewDiemXoa.RowHeadersVisible = False
        Me.grdViewDiemXoa.Size = New System.Drawing.Size(503, 220)
        Me.grdViewDiemXoa.TabIndex = 126
        '
        'Chon2
        '
        Me.Chon2.DataPropertyName = "Chon"
        Me.Chon2.FillWeight = 146.333!
        Me.Chon2.HeaderText = "Chọn"
        Me.Chon2.Name = "Chon2"
        Me.Chon2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Chon2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Chon2.Width = 67
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn19.FillWeight = 60.7807!
        Me.DataGridViewTextBoxColumn19.HeaderText = "Ký hiệu"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 80
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "Ten_mon"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn20.FillWeight = 245.3011!
        Me.DataGridViewTextBoxColumn20.HeaderText = "Tên học phần"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 121
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "Diem_chu"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn22.FillWeight = 53.25354!
        Me.DataGridViewTextBoxColumn22.HeaderText = "Điểm chữ"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 93
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "So_tin_chi"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn21.FillWeight = 70.88367!
        Me.DataGridViewTextBoxColumn21.HeaderText = "Số tín chỉ"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 92
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Brown
        Me.btnAdd.Image = My.Resources.Resources.Add
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(365, 298)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(137, 30)
        Me.btnAdd.TabIndex = 129
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "&Khôi phục điểm"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnHuyDiem
        '
        Me.btnHuyDiem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHuyDiem.BackColor = System.Drawing.Color.Transparent
        Me.btnHuyDiem.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHuyDiem.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHuyDiem.ForeColor = System.Drawing.Color.Brown
        Me.btnHuyDiem.Image = My.Resources.Resources.Delete
        Me.btnHuyDiem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHuyDiem.Location = New System.Drawing.Point(266, 298)
        Me.btnHuyDiem.Name = "btnHuyDiem"
        Me.btnHuyDiem.Size = New System.Drawing.Size(93, 30)
        Me.btnHuyDiem.TabIndex = 130
        Me.btnHuyDiem.TabStop = False
        Me.btnHuyDiem.Text = "&Hủy điểm"
        Me.btnHuyDiem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHuyDiem.UseVisualStyleBackColor = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Hoc_ky_tp"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn1.FillWeight = 67.32655!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Học kỳ"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Nam_hoc_tp"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn2.FillWeight = 271.7191!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Năm học"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 88
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ten_thanh_phan"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn3.FillWeight = 78.51758!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Thành phần"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 110
        '
        'Ty_le
        '
        Me.Ty_le.DataPropertyName = "Ty_le"
        Me.Ty_le.HeaderText = "Tỷ lệ"
        Me.Ty_le.Name = "Ty_le"
        Me.Ty_le.Width = 64
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Diem"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn4.FillWeight = 58.98875!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Điểm"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 65
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Hoc_ky_thi"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn5.FillWeight = 67.32655!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Học kỳ"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 75
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Nam_hoc_thi"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn6.FillWeight = 271.7191!
        Me.DataGridViewTextBoxColumn6.HeaderText = "Năm học"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 88
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Lan_thi"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn7.FillWeight = 78.51758!
        Me.DataGridViewTextBoxColumn7.HeaderText = "Lần thi"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 76
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Diem_thi"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn9.FillWeight = 58.98875!
        Me.DataGridViewTextBoxColumn9.HeaderText = "Điểm"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 65
        '
        'frmHuyKetQuaDiem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(915, 550)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnHuyDiem)
        Me.Controls.Add(Me.grdViewDiemThiXoa)
        Me.Controls.Add(Me.grdViewDiemTPXoa)
        Me.Controls.Add(Me.grdViewDiemXoa)
        Me.Controls.Add(Me.grdViewDiemThi)
        Me.Controls.Add(Me.grdViewDiemTP)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.cmdTimSV)
        Me.Controls.Add(Me.txtMa_sv)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmHuyKetQuaDiem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hủy kết quả điểm để đăng ký học cải thiện điểm"
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiemTP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiemThi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiemThiXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiemTPXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDiemXoa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdTimSV As System.Windows.Forms.Button
    Friend WithEvents txtMa_sv As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDiemTP As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDiemThi As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDiemThiXoa As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDiemTPXoa As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDiemXoa As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnHuyDiem As System.Windows.Forms.Button
    Friend WithEvents Hoc_ky_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lan_thi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_thi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky_tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_thanh_phan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_mon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tin_chi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chon2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty_le As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
