<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhanSuThemMoi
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
        Dim HoSoChinh2 As ThienAn.Entity.Entity.HoSoChinh = New ThienAn.Entity.Entity.HoSoChinh()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbDon_vi = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPhong_ban = New System.Windows.Forms.ComboBox()
        Me.HoSoChinh = New CYRITOR.ThongTinChinh()
        Me.SuspendLayout()
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(15, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(174, 24)
        Me.Label25.TabIndex = 356
        Me.Label25.Text = "Đơn vị sử dụng CBCCVC:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDon_vi
        '
        Me.cmbDon_vi.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbDon_vi.DropDownWidth = 400
        Me.cmbDon_vi.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbDon_vi.ForeColor = System.Drawing.Color.Navy
        Me.cmbDon_vi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbDon_vi.Location = New System.Drawing.Point(195, 11)
        Me.cmbDon_vi.MaxDropDownItems = 9
        Me.cmbDon_vi.MaxLength = 30
        Me.cmbDon_vi.Name = "cmbDon_vi"
        Me.cmbDon_vi.Size = New System.Drawing.Size(357, 24)
        Me.cmbDon_vi.TabIndex = 355
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(552, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 24)
        Me.Label1.TabIndex = 358
        Me.Label1.Text = "Phòng ban công tác:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPhong_ban
        '
        Me.cmbPhong_ban.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbPhong_ban.DropDownWidth = 400
        Me.cmbPhong_ban.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.cmbPhong_ban.ForeColor = System.Drawing.Color.Navy
        Me.cmbPhong_ban.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPhong_ban.Location = New System.Drawing.Point(707, 12)
        Me.cmbPhong_ban.MaxDropDownItems = 9
        Me.cmbPhong_ban.MaxLength = 30
        Me.cmbPhong_ban.Name = "cmbPhong_ban"
        Me.cmbPhong_ban.Size = New System.Drawing.Size(357, 24)
        Me.cmbPhong_ban.TabIndex = 357
        '
        'HoSoChinh
        '
        Me.HoSoChinh.BackColor = System.Drawing.Color.Transparent
        Me.HoSoChinh.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        HoSoChinh2.Bi_danh = ""
        HoSoChinh2.Chi_nhanh_ngan_hang = ""
        HoSoChinh2.Co_so_BHXH_khong = False
        HoSoChinh2.CreateDate = New Date(CType(0, Long))
        HoSoChinh2.CreateUserName = ""
        HoSoChinh2.Dia_chi_noi_o = ""
        HoSoChinh2.Dia_chi_noi_sinh = ""
        HoSoChinh2.Dia_chi_que_quan = ""
        HoSoChinh2.Dia_chi_thuong_tru = ""
        HoSoChinh2.Dien_thoai_co_quan = ""
        HoSoChinh2.Dien_thoai_di_dong = ""
        HoSoChinh2.Dien_thoai_nha_rieng = ""
        HoSoChinh2.Don_vi_quan_ly_tcn = ""
        HoSoChinh2.Email = ""
        HoSoChinh2.Ghi_chu_BHXH = ""
        HoSoChinh2.Ho_ten = ""
        HoSoChinh2.ID_can_bo = 0
        HoSoChinh2.ID_dan_toc = 0
        HoSoChinh2.ID_gioi_tinh = 0
        HoSoChinh2.ID_huyen_noi_o = 0
        HoSoChinh2.ID_huyen_noi_sinh = 0
        HoSoChinh2.ID_huyen_que_quan = 0
        HoSoChinh2.ID_huyen_thuong_tru = 0
        HoSoChinh2.ID_phong_ban = 0
        HoSoChinh2.ID_quoc_tich = 0
        HoSoChinh2.ID_thanh_phan_ban_than = 0
        HoSoChinh2.ID_thanh_phan_gia_dinh = 0
        HoSoChinh2.ID_tinh_noi_o = 0
        HoSoChinh2.ID_tinh_noi_sinh = 0
        HoSoChinh2.ID_tinh_que_quan = 0
        HoSoChinh2.ID_tinh_thuong_tru = 0
        HoSoChinh2.ID_tinh_trang_hon_nhan = 0
        HoSoChinh2.ID_ton_giao = 0
        HoSoChinh2.ID_trang_thai_lam_viec = 0
        HoSoChinh2.Ma_can_bo = ""
        HoSoChinh2.Ma_so_tcn = ""
        HoSoChinh2.ModifyDate = New Date(CType(0, Long))
        HoSoChinh2.ModifyUserName = ""
        HoSoChinh2.Ngay_cap_CMND = New Date(CType(0, Long))
        HoSoChinh2.Ngay_cap_so_BHXH = New Date(CType(0, Long))
        HoSoChinh2.Ngay_cap_tcn = New Date(CType(0, Long))
        HoSoChinh2.Ngay_sinh = New Date(CType(0, Long))
        HoSoChinh2.Ngay_tham_gia_BHXH = New Date(CType(0, Long))
        HoSoChinh2.Noi_cap_CMND = ""
        HoSoChinh2.Noi_cap_so_BHXH = ""
        HoSoChinh2.So_CMND = ""
        HoSoChinh2.So_so_BHXH = ""
        HoSoChinh2.So_tai_khoan_ngan_hang = ""
        HoSoChinh2.Ten_goi_khac = ""
        HoSoChinh2.Ten_ngan_hang = ""
        HoSoChinh2.Tham_gia_BHXH = False
        HoSoChinh2.Trang_thai_lam_viec = ""
        HoSoChinh2.url_anh = ""
        Me.HoSoChinh.HoSoChinh = HoSoChinh2
        Me.HoSoChinh.ID_phong_ban = 0
        Me.HoSoChinh.Location = New System.Drawing.Point(2, 41)
        Me.HoSoChinh.Name = "HoSoChinh"
        Me.HoSoChinh.Size = New System.Drawing.Size(1300, 800)
        Me.HoSoChinh.TabIndex = 0
        '
        'frmNhanSuThemMoi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1304, 811)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbPhong_ban)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cmbDon_vi)
        Me.Controls.Add(Me.HoSoChinh)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNhanSuThemMoi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thêm nhân sự mới"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HoSoChinh As CYRITOR.ThongTinChinh
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbDon_vi As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPhong_ban As System.Windows.Forms.ComboBox
End Class
