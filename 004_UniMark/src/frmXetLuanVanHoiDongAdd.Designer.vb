<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetLuanVanHoiDongAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetLuanVanHoiDongAdd))
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtmNgay_bao_ve = New System.Windows.Forms.DateTimePicker()
        Me.txtTen_hoi_dong = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Ho_ten_thanh_vien1 = New System.Windows.Forms.TextBox()
        Me.Vai_tro_thanh_vien1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Vai_tro_thanh_vien2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ho_ten_thanh_vien2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Vai_tro_thanh_vien3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Ho_ten_thanh_vien3 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Vai_tro_thanh_vien4 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Ho_ten_thanh_vien4 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Vai_tro_thanh_vien5 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Ho_ten_thanh_vien5 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDia_diem_bao_ve = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Don_vi_cong_tac5 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Don_vi_cong_tac4 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Don_vi_cong_tac3 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Don_vi_cong_tac2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Don_vi_cong_tac1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtSoQD_hoi_dong = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dtmNgayQD_hoi_dong = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'dtmNgay_bao_ve
        '
        Me.dtmNgay_bao_ve.Checked = False
        resources.ApplyResources(Me.dtmNgay_bao_ve, "dtmNgay_bao_ve")
        Me.dtmNgay_bao_ve.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgay_bao_ve.Name = "dtmNgay_bao_ve"
        Me.dtmNgay_bao_ve.ShowCheckBox = True
        '
        'txtTen_hoi_dong
        '
        Me.txtTen_hoi_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen_hoi_dong, "txtTen_hoi_dong")
        Me.txtTen_hoi_dong.Name = "txtTen_hoi_dong"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Save
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Ho_ten_thanh_vien1
        '
        Me.Ho_ten_thanh_vien1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Ho_ten_thanh_vien1, "Ho_ten_thanh_vien1")
        Me.Ho_ten_thanh_vien1.Name = "Ho_ten_thanh_vien1"
        '
        'Vai_tro_thanh_vien1
        '
        Me.Vai_tro_thanh_vien1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Vai_tro_thanh_vien1, "Vai_tro_thanh_vien1")
        Me.Vai_tro_thanh_vien1.Name = "Vai_tro_thanh_vien1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Vai_tro_thanh_vien2
        '
        Me.Vai_tro_thanh_vien2.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Vai_tro_thanh_vien2, "Vai_tro_thanh_vien2")
        Me.Vai_tro_thanh_vien2.Name = "Vai_tro_thanh_vien2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Ho_ten_thanh_vien2
        '
        Me.Ho_ten_thanh_vien2.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Ho_ten_thanh_vien2, "Ho_ten_thanh_vien2")
        Me.Ho_ten_thanh_vien2.Name = "Ho_ten_thanh_vien2"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Vai_tro_thanh_vien3
        '
        Me.Vai_tro_thanh_vien3.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Vai_tro_thanh_vien3, "Vai_tro_thanh_vien3")
        Me.Vai_tro_thanh_vien3.Name = "Vai_tro_thanh_vien3"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Ho_ten_thanh_vien3
        '
        Me.Ho_ten_thanh_vien3.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Ho_ten_thanh_vien3, "Ho_ten_thanh_vien3")
        Me.Ho_ten_thanh_vien3.Name = "Ho_ten_thanh_vien3"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Vai_tro_thanh_vien4
        '
        Me.Vai_tro_thanh_vien4.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Vai_tro_thanh_vien4, "Vai_tro_thanh_vien4")
        Me.Vai_tro_thanh_vien4.Name = "Vai_tro_thanh_vien4"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Ho_ten_thanh_vien4
        '
        Me.Ho_ten_thanh_vien4.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Ho_ten_thanh_vien4, "Ho_ten_thanh_vien4")
        Me.Ho_ten_thanh_vien4.Name = "Ho_ten_thanh_vien4"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Vai_tro_thanh_vien5
        '
        Me.Vai_tro_thanh_vien5.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Vai_tro_thanh_vien5, "Vai_tro_thanh_vien5")
        Me.Vai_tro_thanh_vien5.Name = "Vai_tro_thanh_vien5"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Ho_ten_thanh_vien5
        '
        Me.Ho_ten_thanh_vien5.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Ho_ten_thanh_vien5, "Ho_ten_thanh_vien5")
        Me.Ho_ten_thanh_vien5.Name = "Ho_ten_thanh_vien5"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'txtDia_diem_bao_ve
        '
        Me.txtDia_diem_bao_ve.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtDia_diem_bao_ve, "txtDia_diem_bao_ve")
        Me.txtDia_diem_bao_ve.Name = "txtDia_diem_bao_ve"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Don_vi_cong_tac5
        '
        Me.Don_vi_cong_tac5.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Don_vi_cong_tac5, "Don_vi_cong_tac5")
        Me.Don_vi_cong_tac5.Name = "Don_vi_cong_tac5"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Don_vi_cong_tac4
        '
        Me.Don_vi_cong_tac4.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Don_vi_cong_tac4, "Don_vi_cong_tac4")
        Me.Don_vi_cong_tac4.Name = "Don_vi_cong_tac4"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Don_vi_cong_tac3
        '
        Me.Don_vi_cong_tac3.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Don_vi_cong_tac3, "Don_vi_cong_tac3")
        Me.Don_vi_cong_tac3.Name = "Don_vi_cong_tac3"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Don_vi_cong_tac2
        '
        Me.Don_vi_cong_tac2.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Don_vi_cong_tac2, "Don_vi_cong_tac2")
        Me.Don_vi_cong_tac2.Name = "Don_vi_cong_tac2"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Don_vi_cong_tac1
        '
        Me.Don_vi_cong_tac1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.Don_vi_cong_tac1, "Don_vi_cong_tac1")
        Me.Don_vi_cong_tac1.Name = "Don_vi_cong_tac1"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtSoQD_hoi_dong
        '
        Me.txtSoQD_hoi_dong.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtSoQD_hoi_dong, "txtSoQD_hoi_dong")
        Me.txtSoQD_hoi_dong.Name = "txtSoQD_hoi_dong"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'dtmNgayQD_hoi_dong
        '
        Me.dtmNgayQD_hoi_dong.Checked = False
        resources.ApplyResources(Me.dtmNgayQD_hoi_dong, "dtmNgayQD_hoi_dong")
        Me.dtmNgayQD_hoi_dong.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtmNgayQD_hoi_dong.Name = "dtmNgayQD_hoi_dong"
        Me.dtmNgayQD_hoi_dong.ShowCheckBox = True
        '
        'frmXetLuanVanHoiDongAdd
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Don_vi_cong_tac5)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Don_vi_cong_tac4)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Don_vi_cong_tac3)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Don_vi_cong_tac2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Don_vi_cong_tac1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtDia_diem_bao_ve)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Vai_tro_thanh_vien5)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Ho_ten_thanh_vien5)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Vai_tro_thanh_vien4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Ho_ten_thanh_vien4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Vai_tro_thanh_vien3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Ho_ten_thanh_vien3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Vai_tro_thanh_vien2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Ho_ten_thanh_vien2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Vai_tro_thanh_vien1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Ho_ten_thanh_vien1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dtmNgayQD_hoi_dong)
        Me.Controls.Add(Me.dtmNgay_bao_ve)
        Me.Controls.Add(Me.txtSoQD_hoi_dong)
        Me.Controls.Add(Me.txtTen_hoi_dong)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmXetLuanVanHoiDongAdd"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtmNgay_bao_ve As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTen_hoi_dong As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Vai_tro_thanh_vien1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ho_ten_thanh_vien1 As System.Windows.Forms.TextBox
    Friend WithEvents Vai_tro_thanh_vien5 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Ho_ten_thanh_vien5 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Vai_tro_thanh_vien4 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Ho_ten_thanh_vien4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Vai_tro_thanh_vien3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Ho_ten_thanh_vien3 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Vai_tro_thanh_vien2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Ho_ten_thanh_vien2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDia_diem_bao_ve As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Don_vi_cong_tac5 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Don_vi_cong_tac4 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Don_vi_cong_tac3 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Don_vi_cong_tac2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Don_vi_cong_tac1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dtmNgayQD_hoi_dong As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSoQD_hoi_dong As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
End Class
