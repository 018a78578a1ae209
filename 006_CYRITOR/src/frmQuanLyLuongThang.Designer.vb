Partial Class frmQuanLyLuongThang
    Inherits System.Windows.Forms.Form

    Friend WithEvents uiPanelDonViPhongBan As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents uiPanelTruongHienThi As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents txtHo_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DonViPhongBan As CYRITOR.DonViPhongBan
    Friend WithEvents TruongHienThi As CYRITOR.TruongHienThi
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ThongKeNamNu As CYRITOR.ThongKeNamNu
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbThang As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbNam As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabDaXet As System.Windows.Forms.TabPage
    Friend WithEvents grdDanhSachChuaXet As System.Windows.Forms.DataGridView
    Friend WithEvents grdDanhSachLuongDaXet As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint_ As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintDanhSachLuongMoi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintLuongDaXet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_bac_luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_ngay_cong_thuc_te As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_ngay_cong_thang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim pnlDieuKien As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True, .Name = "pnlDieuKien"}
        Me.uiPanelDonViPhongBan = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.uiPanelTruongHienThi = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.txtHo_ten = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DonViPhongBan = New CYRITOR.DonViPhongBan()
        Me.TruongHienThi = New CYRITOR.TruongHienThi()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.ThongKeNamNu = New CYRITOR.ThongKeNamNu()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider()
        Me.cmbThang = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbNam = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabDaXet = New System.Windows.Forms.TabPage()
        Me.grdDanhSachChuaXet = New System.Windows.Forms.DataGridView()
        Me.grdDanhSachLuongDaXet = New System.Windows.Forms.DataGridView()
        Me.cmdPrint_ = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdPrintDanhSachLuongMoi = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrintLuongDaXet = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_bac_luong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_ngay_cong_thuc_te = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_ngay_cong_thang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_ngay_cong_thuc_te1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.So_ngay_cong_thang1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uiPanelDonViPhongBan.Name = "uiPanelDonViPhongBan"
        Me.uiPanelDonViPhongBan.Text = "Đơn vị - phòng ban"
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Đóng"
        Me.uiPanelTruongHienThi.Name = "uiPanelTruongHienThi"
        Me.uiPanelTruongHienThi.Text = "Trường hiển thị"
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.txtHo_ten.Name = "txtHo_ten"
        Me.Label6.Name = "Label6"
        Me.DonViPhongBan.Name = "DonViPhongBan"
        Me.DonViPhongBan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TruongHienThi.Name = "TruongHienThi"
        Me.TruongHienThi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Tìm kiếm"
        Me.ThongKeNamNu.Name = "ThongKeNamNu"
        Me.cmbThang.Name = "cmbThang"
        Me.Label9.Name = "Label9"
        Me.cmbNam.Name = "cmbNam"
        Me.Label8.Name = "Label8"
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Text = "Ghi"
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Chưa tính lương"
        Me.TabPage1.Tag = 1
        Me.TabDaXet.Name = "TabDaXet"
        Me.TabDaXet.Text = "Đã tính lương"
        Me.TabDaXet.Tag = 2
        Me.grdDanhSachChuaXet.Name = "grdDanhSachChuaXet"
        Me.grdDanhSachChuaXet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdDanhSachLuongDaXet.Name = "grdDanhSachLuongDaXet"
        Me.grdDanhSachLuongDaXet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdPrint_.Name = "cmdPrint_"
        Me.cmdPrint_.Text = "In"
        Me.cmdPrintDanhSachLuongMoi.Name = "cmdPrintDanhSachLuongMoi"
        Me.cmdPrintDanhSachLuongMoi.Text = "Danh sách lương tháng"
        Me.cmdPrintLuongDaXet.Name = "cmdPrintLuongDaXet"
        Me.cmdPrintLuongDaXet.Text = "Danh sách lương đã tính"
        Me.ToolStrip1.Items.Add(Me.cmdClose)
        Me.ToolStrip1.Items.Add(Me.cmdExcel)
        Me.ToolStrip1.Items.Add(Me.cmdSearch)
        Me.ToolStrip1.Items.Add(Me.cmdSave)
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        Me.TabControl1.TabPages.Add(Me.TabDaXet)
        Me.ToolStrip1.Items.Add(Me.cmdPrint_)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrintDanhSachLuongMoi)
        Me.cmdPrint_.DropDownItems.Add(Me.cmdPrintLuongDaXet)
        Me.uiPanel0Container.Controls.Add(Me.DonViPhongBan)
        Me.uiPanel1Container.Controls.Add(Me.TruongHienThi)
        Me.Controls.Add(Me.TabControl1)
        Me.TabPage1.Controls.Add(Me.grdDanhSachChuaXet)
        Me.TabDaXet.Controls.Add(Me.grdDanhSachLuongDaXet)
        Me.Controls.Add(Me.ToolStrip1)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Họ tên", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.txtHo_ten)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tháng", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbThang)
        pnlDieuKien.Controls.Add(New System.Windows.Forms.Label With {.Text = "Năm", .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 6, 0, 0)})
        pnlDieuKien.Controls.Add(Me.cmbNam)
        Me.Controls.Add(pnlDieuKien)
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelDonViPhongBan.Id = System.Guid.NewGuid()
        Me.UiPanelManager1.Panels.Add(Me.uiPanelDonViPhongBan)
        Me.uiPanelDonViPhongBan.InnerContainer = Me.uiPanel0Container
        Me.uiPanelTruongHienThi.Id = System.Guid.NewGuid()
        Me.UiPanelManager1.Panels.Add(Me.uiPanelTruongHienThi)
        Me.uiPanelTruongHienThi.InnerContainer = Me.uiPanel1Container
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(Me.uiPanelDonViPhongBan.Id, Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(250, 300), True)
        Me.UiPanelManager1.AddDockPanelInfo(Me.uiPanelTruongHienThi.Id, Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(250, 300), True)
        Me.UiPanelManager1.EndPanelInfo()
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Name = "frmQuanLyLuongThang"
        Me.Text = "Lương tháng"
    End Sub
End Class
