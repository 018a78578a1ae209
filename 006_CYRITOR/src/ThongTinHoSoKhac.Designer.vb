<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongTinHoSoKhac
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
        Me.lblDia_chi = New System.Windows.Forms.Label()
        Me.txtCongViecDaLamLauNhat = New System.Windows.Forms.TextBox()
        Me.lblNoi_sinh = New System.Windows.Forms.Label()
        Me.lblKhoa_hoc_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblID_Khoa_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblhe_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblID_he_nhap_hoc = New System.Windows.Forms.Label()
        Me.lblQue_quan = New System.Windows.Forms.Label()
        Me.GroupThongTinCaNhan = New System.Windows.Forms.GroupBox()
        Me.txtCapUyKiem = New System.Windows.Forms.TextBox()
        Me.txtCapUyHienTai = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLuongGiaDinh = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDatSanXuatKinhDoanh = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDienTichDatMua = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDienTichDatDuocCap = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDienTichNhaMua = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNhaMua = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDienTichNhaDuocCap = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNhaDuocCap = New System.Windows.Forms.TextBox()
        Me.txtCacNguonThuKhac = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblThong_tin_nhan_su = New System.Windows.Forms.Label()
        Me.GroupThongTinCaNhan.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDia_chi
        '
        Me.lblDia_chi.BackColor = System.Drawing.Color.Transparent
        Me.lblDia_chi.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDia_chi.ForeColor = System.Drawing.Color.Black
        Me.lblDia_chi.Location = New System.Drawing.Point(16, 84)
        Me.lblDia_chi.Name = "lblDia_chi"
        Me.lblDia_chi.Size = New System.Drawing.Size(184, 19)
        Me.lblDia_chi.TabIndex = 307
        Me.lblDia_chi.Text = "Công việc đã làm lâu nhất: "
        Me.lblDia_chi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCongViecDaLamLauNhat
        '
        Me.txtCongViecDaLamLauNhat.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCongViecDaLamLauNhat.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtCongViecDaLamLauNhat.ForeColor = System.Drawing.Color.Navy
        Me.txtCongViecDaLamLauNhat.Location = New System.Drawing.Point(226, 82)
        Me.txtCongViecDaLamLauNhat.MaxLength = 1000
        Me.txtCongViecDaLamLauNhat.Name = "txtCongViecDaLamLauNhat"
        Me.txtCongViecDaLamLauNhat.Size = New System.Drawing.Size(201, 23)
        Me.txtCongViecDaLamLauNhat.TabIndex = 2
        '
        'lblNoi_sinh
        '
        Me.lblNoi_sinh.BackColor = System.Drawing.Color.Transparent
        Me.lblNoi_sinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblNoi_sinh.ForeColor = System.Drawing.Color.Black
        Me.lblNoi_sinh.Location = New System.Drawing.Point(66, 23)
        Me.lblNoi_sinh.Name = "lblNoi_sinh"
        Me.lblNoi_sinh.Size = New System.Drawing.Size(134, 23)
        Me.lblNoi_sinh.TabIndex = 291
        Me.lblNoi_sinh.Text = "Cấp uỷ hiện tại:"
        Me.lblNoi_sinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKhoa_hoc_nhap_hoc
        '
        Me.lblKhoa_hoc_nhap_hoc.AutoSize = True
        Me.lblKhoa_hoc_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblKhoa_hoc_nhap_hoc.Name = "lblKhoa_hoc_nhap_hoc"
        Me.lblKhoa_hoc_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblKhoa_hoc_nhap_hoc.TabIndex = 323
        Me.lblKhoa_hoc_nhap_hoc.Visible = False
        '
        'lblID_Khoa_nhap_hoc
        '
        Me.lblID_Khoa_nhap_hoc.AutoSize = True
        Me.lblID_Khoa_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblID_Khoa_nhap_hoc.Name = "lblID_Khoa_nhap_hoc"
        Me.lblID_Khoa_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblID_Khoa_nhap_hoc.TabIndex = 322
        Me.lblID_Khoa_nhap_hoc.Visible = False
        '
        'lblhe_nhap_hoc
        '
        Me.lblhe_nhap_hoc.AutoSize = True
        Me.lblhe_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblhe_nhap_hoc.Name = "lblhe_nhap_hoc"
        Me.lblhe_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblhe_nhap_hoc.TabIndex = 318
        Me.lblhe_nhap_hoc.Visible = False
        '
        'lblID_he_nhap_hoc
        '
        Me.lblID_he_nhap_hoc.AutoSize = True
        Me.lblID_he_nhap_hoc.Location = New System.Drawing.Point(1055, 321)
        Me.lblID_he_nhap_hoc.Name = "lblID_he_nhap_hoc"
        Me.lblID_he_nhap_hoc.Size = New System.Drawing.Size(0, 16)
        Me.lblID_he_nhap_hoc.TabIndex = 317
        Me.lblID_he_nhap_hoc.Visible = False
        '
        'lblQue_quan
        '
        Me.lblQue_quan.BackColor = System.Drawing.Color.Transparent
        Me.lblQue_quan.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblQue_quan.ForeColor = System.Drawing.Color.Black
        Me.lblQue_quan.Location = New System.Drawing.Point(55, 51)
        Me.lblQue_quan.Name = "lblQue_quan"
        Me.lblQue_quan.Size = New System.Drawing.Size(145, 23)
        Me.lblQue_quan.TabIndex = 301
        Me.lblQue_quan.Text = "Cấp uỷ kiêm nhiệm:"
        Me.lblQue_quan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupThongTinCaNhan
        '
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtCongViecDaLamLauNhat)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblDia_chi)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtCapUyKiem)
        Me.GroupThongTinCaNhan.Controls.Add(Me.txtCapUyHienTai)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblNoi_sinh)
        Me.GroupThongTinCaNhan.Controls.Add(Me.lblQue_quan)
        Me.GroupThongTinCaNhan.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupThongTinCaNhan.Location = New System.Drawing.Point(2, 27)
        Me.GroupThongTinCaNhan.Name = "GroupThongTinCaNhan"
        Me.GroupThongTinCaNhan.Size = New System.Drawing.Size(1271, 113)
        Me.GroupThongTinCaNhan.TabIndex = 0
        Me.GroupThongTinCaNhan.TabStop = False
        Me.GroupThongTinCaNhan.Text = "Thông tin khác"
        '
        'txtCapUyKiem
        '
        Me.txtCapUyKiem.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCapUyKiem.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtCapUyKiem.ForeColor = System.Drawing.Color.Navy
        Me.txtCapUyKiem.Location = New System.Drawing.Point(226, 52)
        Me.txtCapUyKiem.MaxLength = 1000
        Me.txtCapUyKiem.Name = "txtCapUyKiem"
        Me.txtCapUyKiem.Size = New System.Drawing.Size(202, 23)
        Me.txtCapUyKiem.TabIndex = 1
        '
        'txtCapUyHienTai
        '
        Me.txtCapUyHienTai.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCapUyHienTai.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtCapUyHienTai.ForeColor = System.Drawing.Color.Navy
        Me.txtCapUyHienTai.Location = New System.Drawing.Point(226, 23)
        Me.txtCapUyHienTai.MaxLength = 1000
        Me.txtCapUyHienTai.Name = "txtCapUyHienTai"
        Me.txtCapUyHienTai.Size = New System.Drawing.Size(201, 23)
        Me.txtCapUyHienTai.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(1276, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 850)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmdSave.Image = Global.CYRITOR.My.Resources.Resources.Save
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(21, 53)
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSave.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.cmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLuongGiaDinh)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtDatSanXuatKinhDoanh)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtDienTichDatMua)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtDienTichDatDuocCap)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDienTichNhaMua)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNhaMua)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDienTichNhaDuocCap)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNhaDuocCap)
        Me.GroupBox1.Controls.Add(Me.txtCacNguonThuKhac)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DarkRed
        Me.GroupBox1.Location = New System.Drawing.Point(3, 154)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1270, 175)
        Me.GroupBox1.TabIndex = 365
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thu nhập khác hiện tại"
        '
        'txtLuongGiaDinh
        '
        Me.txtLuongGiaDinh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLuongGiaDinh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtLuongGiaDinh.ForeColor = System.Drawing.Color.Navy
        Me.txtLuongGiaDinh.Location = New System.Drawing.Point(857, 139)
        Me.txtLuongGiaDinh.MaxLength = 1000
        Me.txtLuongGiaDinh.Name = "txtLuongGiaDinh"
        Me.txtLuongGiaDinh.Size = New System.Drawing.Size(389, 23)
        Me.txtLuongGiaDinh.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(647, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 19)
        Me.Label9.TabIndex = 319
        Me.Label9.Text = "Lương gia đình: "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDatSanXuatKinhDoanh
        '
        Me.txtDatSanXuatKinhDoanh.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDatSanXuatKinhDoanh.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDatSanXuatKinhDoanh.ForeColor = System.Drawing.Color.Navy
        Me.txtDatSanXuatKinhDoanh.Location = New System.Drawing.Point(227, 140)
        Me.txtDatSanXuatKinhDoanh.MaxLength = 1000
        Me.txtDatSanXuatKinhDoanh.Name = "txtDatSanXuatKinhDoanh"
        Me.txtDatSanXuatKinhDoanh.Size = New System.Drawing.Size(383, 23)
        Me.txtDatSanXuatKinhDoanh.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(17, 142)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(184, 19)
        Me.Label8.TabIndex = 317
        Me.Label8.Text = "Đất sản xuất kinh doanh: "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDienTichDatMua
        '
        Me.txtDienTichDatMua.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDienTichDatMua.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDienTichDatMua.ForeColor = System.Drawing.Color.Navy
        Me.txtDienTichDatMua.Location = New System.Drawing.Point(857, 112)
        Me.txtDienTichDatMua.MaxLength = 1000
        Me.txtDienTichDatMua.Name = "txtDienTichDatMua"
        Me.txtDienTichDatMua.Size = New System.Drawing.Size(389, 23)
        Me.txtDienTichDatMua.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(647, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(184, 19)
        Me.Label7.TabIndex = 315
        Me.Label7.Text = "Diện tích đất mua: "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDienTichDatDuocCap
        '
        Me.txtDienTichDatDuocCap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDienTichDatDuocCap.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDienTichDatDuocCap.ForeColor = System.Drawing.Color.Navy
        Me.txtDienTichDatDuocCap.Location = New System.Drawing.Point(227, 111)
        Me.txtDienTichDatDuocCap.MaxLength = 1000
        Me.txtDienTichDatDuocCap.Name = "txtDienTichDatDuocCap"
        Me.txtDienTichDatDuocCap.Size = New System.Drawing.Size(383, 23)
        Me.txtDienTichDatDuocCap.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(17, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 19)
        Me.Label6.TabIndex = 313
        Me.Label6.Text = "Diện tích đất được cấp: "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDienTichNhaMua
        '
        Me.txtDienTichNhaMua.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDienTichNhaMua.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDienTichNhaMua.ForeColor = System.Drawing.Color.Navy
        Me.txtDienTichNhaMua.Location = New System.Drawing.Point(857, 83)
        Me.txtDienTichNhaMua.MaxLength = 1000
        Me.txtDienTichNhaMua.Name = "txtDienTichNhaMua"
        Me.txtDienTichNhaMua.Size = New System.Drawing.Size(389, 23)
        Me.txtDienTichNhaMua.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(647, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 19)
        Me.Label5.TabIndex = 311
        Me.Label5.Text = "Diện tích nhà mua: "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNhaMua
        '
        Me.txtNhaMua.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNhaMua.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNhaMua.ForeColor = System.Drawing.Color.Navy
        Me.txtNhaMua.Location = New System.Drawing.Point(857, 51)
        Me.txtNhaMua.MaxLength = 1000
        Me.txtNhaMua.Name = "txtNhaMua"
        Me.txtNhaMua.Size = New System.Drawing.Size(389, 23)
        Me.txtNhaMua.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(647, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 19)
        Me.Label4.TabIndex = 309
        Me.Label4.Text = "Nhà mua: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDienTichNhaDuocCap
        '
        Me.txtDienTichNhaDuocCap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDienTichNhaDuocCap.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtDienTichNhaDuocCap.ForeColor = System.Drawing.Color.Navy
        Me.txtDienTichNhaDuocCap.Location = New System.Drawing.Point(226, 82)
        Me.txtDienTichNhaDuocCap.MaxLength = 1000
        Me.txtDienTichNhaDuocCap.Name = "txtDienTichNhaDuocCap"
        Me.txtDienTichNhaDuocCap.Size = New System.Drawing.Size(383, 23)
        Me.txtDienTichNhaDuocCap.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 19)
        Me.Label1.TabIndex = 307
        Me.Label1.Text = "Diện tích nhà được cấp: "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNhaDuocCap
        '
        Me.txtNhaDuocCap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNhaDuocCap.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtNhaDuocCap.ForeColor = System.Drawing.Color.Navy
        Me.txtNhaDuocCap.Location = New System.Drawing.Point(226, 52)
        Me.txtNhaDuocCap.MaxLength = 1000
        Me.txtNhaDuocCap.Name = "txtNhaDuocCap"
        Me.txtNhaDuocCap.Size = New System.Drawing.Size(384, 23)
        Me.txtNhaDuocCap.TabIndex = 1
        '
        'txtCacNguonThuKhac
        '
        Me.txtCacNguonThuKhac.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCacNguonThuKhac.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtCacNguonThuKhac.ForeColor = System.Drawing.Color.Navy
        Me.txtCacNguonThuKhac.Location = New System.Drawing.Point(226, 23)
        Me.txtCacNguonThuKhac.MaxLength = 1000
        Me.txtCacNguonThuKhac.Name = "txtCacNguonThuKhac"
        Me.txtCacNguonThuKhac.Size = New System.Drawing.Size(383, 23)
        Me.txtCacNguonThuKhac.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 23)
        Me.Label2.TabIndex = 291
        Me.Label2.Text = "Các nguồn thu khác: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(55, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 23)
        Me.Label3.TabIndex = 301
        Me.Label3.Text = "Nhà được cấp: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblThong_tin_nhan_su
        '
        Me.lblThong_tin_nhan_su.BackColor = System.Drawing.Color.Transparent
        Me.lblThong_tin_nhan_su.Location = New System.Drawing.Point(225, 0)
        Me.lblThong_tin_nhan_su.Name = "lblThong_tin_nhan_su"
        Me.lblThong_tin_nhan_su.Size = New System.Drawing.Size(615, 24)
        Me.lblThong_tin_nhan_su.TabIndex = 366
        Me.lblThong_tin_nhan_su.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ThongTinHoSoKhac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblThong_tin_nhan_su)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupThongTinCaNhan)
        Me.Controls.Add(Me.lblKhoa_hoc_nhap_hoc)
        Me.Controls.Add(Me.lblID_Khoa_nhap_hoc)
        Me.Controls.Add(Me.lblhe_nhap_hoc)
        Me.Controls.Add(Me.lblID_he_nhap_hoc)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "ThongTinHoSoKhac"
        Me.Size = New System.Drawing.Size(1300, 850)
        Me.GroupThongTinCaNhan.ResumeLayout(False)
        Me.GroupThongTinCaNhan.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDia_chi As System.Windows.Forms.Label
    Friend WithEvents txtCongViecDaLamLauNhat As System.Windows.Forms.TextBox
    Friend WithEvents lblNoi_sinh As System.Windows.Forms.Label
    Friend WithEvents lblKhoa_hoc_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents lblID_Khoa_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents lblhe_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents lblID_he_nhap_hoc As System.Windows.Forms.Label
    Friend WithEvents lblQue_quan As System.Windows.Forms.Label
    Friend WithEvents GroupThongTinCaNhan As System.Windows.Forms.GroupBox
    Friend WithEvents txtCapUyKiem As System.Windows.Forms.TextBox
    Friend WithEvents txtCapUyHienTai As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLuongGiaDinh As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDatSanXuatKinhDoanh As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDienTichDatMua As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDienTichDatDuocCap As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDienTichNhaMua As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNhaMua As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDienTichNhaDuocCap As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNhaDuocCap As System.Windows.Forms.TextBox
    Friend WithEvents txtCacNguonThuKhac As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label

End Class
