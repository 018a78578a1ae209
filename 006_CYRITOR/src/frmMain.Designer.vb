<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.staInfo = New System.Windows.Forms.StatusStrip()
        Me.staInfo1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staInfo2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuCYRITOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTuyenDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHoSoNhanSu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLuongPhuCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChamCong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoHiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimKiemThongKeBaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHeThong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDanhMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTroGiup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDocHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiUniFees = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiTuyenDung = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel6Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvTuyenDung = New System.Windows.Forms.TreeView()
        Me.uiHoSoCanBo = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiHoSoCanBoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvHoSoNhanSu = New System.Windows.Forms.TreeView()
        Me.imgHosoNhanSu = New System.Windows.Forms.ImageList(Me.components)
        Me.uiLuongPhuCap = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiNhapTruongContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvLuongPhuCap = New System.Windows.Forms.TreeView()
        Me.uiChamCong = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvDeThi = New System.Windows.Forms.TreeView()
        Me.uiBaoHiem = New Janus.Windows.UI.Dock.UIPanel()
        Me.ToChucThi = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvToChucThi = New System.Windows.Forms.TreeView()
        Me.uiTimKiemBaoCao = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiTimKiemBaoCaoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvTimKiemBaoCao = New System.Windows.Forms.TreeView()
        Me.uiHeThong = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiBaoCaoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvHeThong = New System.Windows.Forms.TreeView()
        Me.uiDanhMuc = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiDanhMucContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.trvDanhMuc = New System.Windows.Forms.TreeView()
        Me.tvDiem = New System.Windows.Forms.TreeView()
        Me.tvXetDuyet = New System.Windows.Forms.TreeView()
        Me.tvTimKiemThongKe = New System.Windows.Forms.TreeView()
        Me.tvDanhGiaGiangVien = New System.Windows.Forms.TreeView()
        Me.imgSystem = New System.Windows.Forms.ImageList(Me.components)
        Me.imgChamCong = New System.Windows.Forms.ImageList(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.imgTienLuong = New System.Windows.Forms.ImageList(Me.components)
        Me.imgTimKiemThongKe = New System.Windows.Forms.ImageList(Me.components)
        Me.imgCategory = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblPhienban = New System.Windows.Forms.ToolStripStatusLabel()
        Me.staInfo.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiUniFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiUniFees.SuspendLayout()
        CType(Me.uiTuyenDung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTuyenDung.SuspendLayout()
        Me.uiPanel6Container.SuspendLayout()
        CType(Me.uiHoSoCanBo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiHoSoCanBo.SuspendLayout()
        Me.uiHoSoCanBoContainer.SuspendLayout()
        CType(Me.uiLuongPhuCap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiLuongPhuCap.SuspendLayout()
        Me.uiNhapTruongContainer.SuspendLayout()
        CType(Me.uiChamCong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiChamCong.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.uiBaoHiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiBaoHiem.SuspendLayout()
        Me.ToChucThi.SuspendLayout()
        CType(Me.uiTimKiemBaoCao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTimKiemBaoCao.SuspendLayout()
        Me.uiTimKiemBaoCaoContainer.SuspendLayout()
        CType(Me.uiHeThong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiHeThong.SuspendLayout()
        Me.uiBaoCaoContainer.SuspendLayout()
        CType(Me.uiDanhMuc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiDanhMuc.SuspendLayout()
        Me.uiDanhMucContainer.SuspendLayout()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'staInfo
        '
        Me.staInfo.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.staInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.staInfo1, Me.staInfo2, Me.ToolStripStatusLabel1, Me.lblPhienban})
        Me.staInfo.Location = New System.Drawing.Point(0, 544)
        Me.staInfo.Name = "staInfo"
        Me.staInfo.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.staInfo.Size = New System.Drawing.Size(1152, 22)
        Me.staInfo.TabIndex = 105
        Me.staInfo.Text = "StatusStrip1"
        '
        'staInfo1
        '
        Me.staInfo1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.staInfo1.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.staInfo1.Name = "staInfo1"
        Me.staInfo1.Size = New System.Drawing.Size(0, 17)
        '
        'staInfo2
        '
        Me.staInfo2.Name = "staInfo2"
        Me.staInfo2.Size = New System.Drawing.Size(0, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCYRITOR, Me.mnuTuyenDung, Me.mnuHoSoNhanSu, Me.mnuLuongPhuCap, Me.mnuChamCong, Me.mnuBaoHiem, Me.mnuTimKiemThongKeBaoCao, Me.mnuHeThong, Me.mnuDanhMuc, Me.mnuTroGiup})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1152, 35)
        Me.MenuStrip1.TabIndex = 106
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuCYRITOR
        '
        Me.mnuCYRITOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuCYRITOR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuCYRITOR.Image = My.Resources.Resources.LogoCYRITOR
        Me.mnuCYRITOR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuCYRITOR.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuCYRITOR.Name = "mnuCYRITOR"
        Me.mnuCYRITOR.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuCYRITOR.Size = New System.Drawing.Size(184, 31)
        Me.mnuCYRITOR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuCYRITOR.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'mnuTuyenDung
        '
        Me.mnuTuyenDung.Image = CType(resources.GetObject("mnuTuyenDung.Image"), System.Drawing.Image)
        Me.mnuTuyenDung.Name = "mnuTuyenDung"
        Me.mnuTuyenDung.Size = New System.Drawing.Size(115, 31)
        Me.mnuTuyenDung.Text = "Tuyển dụng"
        Me.mnuTuyenDung.Visible = False
        '
        'mnuHoSoNhanSu
        '
        Me.mnuHoSoNhanSu.Image = CType(resources.GetObject("mnuHoSoNhanSu.Image"), System.Drawing.Image)
        Me.mnuHoSoNhanSu.Name = "mnuHoSoNhanSu"
        Me.mnuHoSoNhanSu.Size = New System.Drawing.Size(124, 31)
        Me.mnuHoSoNhanSu.Text = "Hồ sơ cán bộ"
        '
        'mnuLuongPhuCap
        '
        Me.mnuLuongPhuCap.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.mnuLuongPhuCap.Image = My.Resources.Resources.currency_dollar_red24
        Me.mnuLuongPhuCap.Name = "mnuLuongPhuCap"
        Me.mnuLuongPhuCap.Size = New System.Drawing.Size(108, 31)
        Me.mnuLuongPhuCap.Text = "Tiền lương"
        '
        'mnuChamCong
        '
        Me.mnuChamCong.Image = CType(resources.GetObject("mnuChamCong.Image"), System.Drawing.Image)
        Me.mnuChamCong.Name = "mnuChamCong"
        Me.mnuChamCong.Size = New System.Drawing.Size(112, 31)
        Me.mnuChamCong.Text = "Chấm công"
        Me.mnuChamCong.Visible = False
        '
        'mnuBaoHiem
        '
        Me.mnuBaoHiem.Image = CType(resources.GetObject("mnuBaoHiem.Image"), System.Drawing.Image)
        Me.mnuBaoHiem.Name = "mnuBaoHiem"
        Me.mnuBaoHiem.Size = New System.Drawing.Size(99, 31)
        Me.mnuBaoHiem.Text = "Bảo hiểm"
        Me.mnuBaoHiem.Visible = False
        '
        'mnuTimKiemThongKeBaoCao
        '
        Me.mnuTimKiemThongKeBaoCao.Image = My.Resources.Resources.search_pointer
        Me.mnuTimKiemThongKeBaoCao.Name = "mnuTimKiemThongKeBaoCao"
        Me.mnuTimKiemThongKeBaoCao.Size = New System.Drawing.Size(161, 31)
        Me.mnuTimKiemThongKeBaoCao.Text = "Tìm kiếm - báo cáo"
        '
        'mnuHeThong
        '
        Me.mnuHeThong.Image = CType(resources.GetObject("mnuHeThong.Image"), System.Drawing.Image)
        Me.mnuHeThong.Name = "mnuHeThong"
        Me.mnuHeThong.Size = New System.Drawing.Size(97, 31)
        Me.mnuHeThong.Text = "Hệ thống"
        '
        'mnuDanhMuc
        '
        Me.mnuDanhMuc.Image = CType(resources.GetObject("mnuDanhMuc.Image"), System.Drawing.Image)
        Me.mnuDanhMuc.Name = "mnuDanhMuc"
        Me.mnuDanhMuc.Size = New System.Drawing.Size(104, 31)
        Me.mnuDanhMuc.Text = "Danh mục"
        '
        'mnuTroGiup
        '
        Me.mnuTroGiup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFeedback, Me.mnuDocHelp, Me.mnuInfo})
        Me.mnuTroGiup.Image = CType(resources.GetObject("mnuTroGiup.Image"), System.Drawing.Image)
        Me.mnuTroGiup.Name = "mnuTroGiup"
        Me.mnuTroGiup.Size = New System.Drawing.Size(93, 31)
        Me.mnuTroGiup.Text = "Trợ giúp"
        '
        'mnuFeedback
        '
        Me.mnuFeedback.Image = CType(resources.GetObject("mnuFeedback.Image"), System.Drawing.Image)
        Me.mnuFeedback.Name = "mnuFeedback"
        Me.mnuFeedback.Size = New System.Drawing.Size(226, 26)
        Me.mnuFeedback.Text = "Phản hồi nhà cung cấp"
        '
        'mnuDocHelp
        '
        Me.mnuDocHelp.Image = CType(resources.GetObject("mnuDocHelp.Image"), System.Drawing.Image)
        Me.mnuDocHelp.Name = "mnuDocHelp"
        Me.mnuDocHelp.Size = New System.Drawing.Size(226, 26)
        Me.mnuDocHelp.Text = "Hướng dẫn sử dụng"
        '
        'mnuInfo
        '
        Me.mnuInfo.Image = CType(resources.GetObject("mnuInfo.Image"), System.Drawing.Image)
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Size = New System.Drawing.Size(226, 26)
        Me.mnuInfo.Text = "Thông tin sản phẩm"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.PanelPadding.Bottom = 0
        Me.UiPanelManager1.PanelPadding.Left = 0
        Me.UiPanelManager1.PanelPadding.Right = 0
        Me.UiPanelManager1.PanelPadding.Top = 0
        Me.UiPanelManager1.TabbedMdi = True
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'uiUniFees
        '
        Me.uiUniFees.Id = New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b")
        Me.uiUniFees.StaticGroup = True
        Me.uiTuyenDung.Id = New System.Guid("cf4f8949-fcf4-4e84-b085-bce96eef2c3d")
        Me.uiUniFees.Panels.Add(Me.uiTuyenDung)
        Me.uiHoSoCanBo.Id = New System.Guid("8c1ae61a-55c0-41a8-8b2a-ed986a77b35f")
        Me.uiUniFees.Panels.Add(Me.uiHoSoCanBo)
        Me.uiLuongPhuCap.Id = New System.Guid("ff74cab3-27f2-4b18-854a-29a03dc03a3e")
        Me.uiUniFees.Panels.Add(Me.uiLuongPhuCap)
        Me.uiChamCong.Id = New System.Guid("ff578138-7edd-4bd1-a0e6-480d38bca4b5")
        Me.uiUniFees.Panels.Add(Me.uiChamCong)
        Me.uiBaoHiem.Id = New System.Guid("fd436cd8-1ff5-4f58-af93-515724e3a739")
        Me.uiUniFees.Panels.Add(Me.uiBaoHiem)
        Me.uiTimKiemBaoCao.Id = New System.Guid("6efc861d-2a3e-4731-a3d0-09f1d5d69493")
        Me.uiUniFees.Panels.Add(Me.uiTimKiemBaoCao)
        Me.uiHeThong.Id = New System.Guid("8a1fd126-a11b-47ac-9086-b43b6c756090")
        Me.uiUniFees.Panels.Add(Me.uiHeThong)
        Me.uiDanhMuc.Id = New System.Guid("d7246853-190f-40ef-8bd0-6737b23410f7")
        Me.uiUniFees.Panels.Add(Me.uiDanhMuc)
        Me.UiPanelManager1.Panels.Add(Me.uiUniFees)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), Janus.Windows.UI.Dock.PanelGroupStyle.OutlookNavigator, Janus.Windows.UI.Dock.PanelDockStyle.Left, True, New System.Drawing.Size(220, 509), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("cf4f8949-fcf4-4e84-b085-bce96eef2c3d"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8c1ae61a-55c0-41a8-8b2a-ed986a77b35f"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("ff74cab3-27f2-4b18-854a-29a03dc03a3e"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("ff578138-7edd-4bd1-a0e6-480d38bca4b5"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("fd436cd8-1ff5-4f58-af93-515724e3a739"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("6efc861d-2a3e-4731-a3d0-09f1d5d69493"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a1fd126-a11b-47ac-9086-b43b6c756090"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("d7246853-190f-40ef-8bd0-6737b23410f7"), New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("7540e398-9d20-4f6b-9c0f-fa0b63fc89df"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(592, 200), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a10cc575-6ad6-4c91-a191-4fe7f2165d6b"), Janus.Windows.UI.Dock.PanelGroupStyle.OutlookNavigator, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("ff74cab3-27f2-4b18-854a-29a03dc03a3e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5a58ab10-3a81-4051-b98a-85590b982d72"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("de2964f9-0a6f-4f34-a819-116f727d28b3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("29759ca1-2253-43c6-acb2-6cdd775af895"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a1fd126-a11b-47ac-9086-b43b6c756090"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("d7246853-190f-40ef-8bd0-6737b23410f7"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("90e44702-82ec-484a-882f-c80261df9cae"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("ff578138-7edd-4bd1-a0e6-480d38bca4b5"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("fd436cd8-1ff5-4f58-af93-515724e3a739"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("cf4f8949-fcf4-4e84-b085-bce96eef2c3d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8c1ae61a-55c0-41a8-8b2a-ed986a77b35f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("6efc861d-2a3e-4731-a3d0-09f1d5d69493"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        Me.uiUniFees.AllowOutlookButtonsResize = False
        Me.uiUniFees.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.OutlookNavigator
        Me.uiUniFees.Location = New System.Drawing.Point(0, 35)
        Me.uiUniFees.Name = "uiUniFees"
        Me.uiUniFees.SelectedPanel = Me.uiHoSoCanBo
        Me.uiUniFees.ShowOutlookNavigatorConfigureMenu = False
        Me.uiUniFees.Size = New System.Drawing.Size(220, 509)
        Me.uiUniFees.TabIndex = 4
        Me.uiUniFees.Text = "Panel 0"
        '
        'uiTuyenDung
        '
        Me.uiTuyenDung.Closed = True
        Me.uiTuyenDung.Image = CType(resources.GetObject("uiTuyenDung.Image"), System.Drawing.Image)
        Me.uiTuyenDung.InnerContainer = Me.uiPanel6Container
        Me.uiTuyenDung.Location = New System.Drawing.Point(0, 0)
        Me.uiTuyenDung.Name = "uiTuyenDung"
        Me.uiTuyenDung.Size = New System.Drawing.Size(216, 349)
        Me.uiTuyenDung.TabIndex = 4
        Me.uiTuyenDung.Text = "Tuyển dụng"
        Me.uiTuyenDung.Visible = False
        '
        'uiPanel6Container
        '
        Me.uiPanel6Container.Controls.Add(Me.tvTuyenDung)
        Me.uiPanel6Container.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel6Container.Name = "uiPanel6Container"
        Me.uiPanel6Container.Size = New System.Drawing.Size(216, 349)
        Me.uiPanel6Container.TabIndex = 0
        '
        'tvTuyenDung
        '
        Me.tvTuyenDung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvTuyenDung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTuyenDung.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvTuyenDung.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvTuyenDung.FullRowSelect = True
        Me.tvTuyenDung.HideSelection = False
        Me.tvTuyenDung.ItemHeight = 40
        Me.tvTuyenDung.Location = New System.Drawing.Point(0, 0)
        Me.tvTuyenDung.Name = "tvTuyenDung"
        Me.tvTuyenDung.ShowLines = False
        Me.tvTuyenDung.ShowPlusMinus = False
        Me.tvTuyenDung.ShowRootLines = False
        Me.tvTuyenDung.Size = New System.Drawing.Size(216, 349)
        Me.tvTuyenDung.TabIndex = 2
        '
        'uiHoSoCanBo
        '
        Me.uiHoSoCanBo.Image = CType(resources.GetObject("uiHoSoCanBo.Image"), System.Drawing.Image)
        Me.uiHoSoCanBo.InnerContainer = Me.uiHoSoCanBoContainer
        Me.uiHoSoCanBo.Location = New System.Drawing.Point(0, 0)
        Me.uiHoSoCanBo.Name = "uiHoSoCanBo"
        Me.uiHoSoCanBo.Size = New System.Drawing.Size(216, 349)
        Me.uiHoSoCanBo.TabIndex = 4
        Me.uiHoSoCanBo.Text = "Hồ sơ cán bộ"
        '
        'uiHoSoCanBoContainer
        '
        Me.uiHoSoCanBoContainer.Controls.Add(Me.tvHoSoNhanSu)
        Me.uiHoSoCanBoContainer.Location = New System.Drawing.Point(1, 27)
        Me.uiHoSoCanBoContainer.Name = "uiHoSoCanBoContainer"
        Me.uiHoSoCanBoContainer.Size = New System.Drawing.Size(214, 322)
        Me.uiHoSoCanBoContainer.TabIndex = 0
        '
        'tvHoSoNhanSu
        '
        Me.tvHoSoNhanSu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvHoSoNhanSu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvHoSoNhanSu.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvHoSoNhanSu.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvHoSoNhanSu.FullRowSelect = True
        Me.tvHoSoNhanSu.HideSelection = False
        Me.tvHoSoNhanSu.ImageIndex = 0
        Me.tvHoSoNhanSu.ImageList = Me.imgHosoNhanSu
        Me.tvHoSoNhanSu.ItemHeight = 40
        Me.tvHoSoNhanSu.Location = New System.Drawing.Point(0, 0)
        Me.tvHoSoNhanSu.Name = "tvHoSoNhanSu"
        Me.tvHoSoNhanSu.SelectedImageIndex = 0
        Me.tvHoSoNhanSu.ShowLines = False
        Me.tvHoSoNhanSu.ShowPlusMinus = False
        Me.tvHoSoNhanSu.ShowRootLines = False
        Me.tvHoSoNhanSu.Size = New System.Drawing.Size(214, 322)
        Me.tvHoSoNhanSu.TabIndex = 2
        '
        'imgHosoNhanSu
        '
        Me.imgHosoNhanSu.ImageStream = CType(resources.GetObject("imgHosoNhanSu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHosoNhanSu.TransparentColor = System.Drawing.Color.Transparent
        Me.imgHosoNhanSu.Images.SetKeyName(0, "notepad.png")
        Me.imgHosoNhanSu.Images.SetKeyName(1, "msn.png")
        Me.imgHosoNhanSu.Images.SetKeyName(2, "acrobat.png")
        Me.imgHosoNhanSu.Images.SetKeyName(3, "vlc.png")
        Me.imgHosoNhanSu.Images.SetKeyName(4, "antivirus.png")
        Me.imgHosoNhanSu.Images.SetKeyName(5, "recycling_bin_empty.png")
        Me.imgHosoNhanSu.Images.SetKeyName(6, "rss.png")
        Me.imgHosoNhanSu.Images.SetKeyName(7, "calc.png")
        Me.imgHosoNhanSu.Images.SetKeyName(8, "canary.png")
        Me.imgHosoNhanSu.Images.SetKeyName(9, "paint.png")
        Me.imgHosoNhanSu.Images.SetKeyName(10, "forms.png")
        Me.imgHosoNhanSu.Images.SetKeyName(11, "billing.png")
        Me.imgHosoNhanSu.Images.SetKeyName(12, "report_check.png")
        Me.imgHosoNhanSu.Images.SetKeyName(13, "checklist.png")
        Me.imgHosoNhanSu.Images.SetKeyName(14, "folder.png")
        Me.imgHosoNhanSu.Images.SetKeyName(15, "folder_yellow.png")
        Me.imgHosoNhanSu.Images.SetKeyName(16, "house_yellow.png")
        Me.imgHosoNhanSu.Images.SetKeyName(17, "my_projects_folder.png")
        Me.imgHosoNhanSu.Images.SetKeyName(18, "orange_folder.png")
        Me.imgHosoNhanSu.Images.SetKeyName(19, "sign_up.png")
        Me.imgHosoNhanSu.Images.SetKeyName(20, "user_blue.ico")
        Me.imgHosoNhanSu.Images.SetKeyName(21, "recycling_bin_full.png")
        Me.imgHosoNhanSu.Images.SetKeyName(22, "Remove.png")
        Me.imgHosoNhanSu.Images.SetKeyName(23, "report.png")
        Me.imgHosoNhanSu.Images.SetKeyName(24, "report_check.png")
        Me.imgHosoNhanSu.Images.SetKeyName(25, "rss.png")
        Me.imgHosoNhanSu.Images.SetKeyName(26, "Save.png")
        Me.imgHosoNhanSu.Images.SetKeyName(27, "Search.png")
        Me.imgHosoNhanSu.Images.SetKeyName(28, "search_pointer.png")
        Me.imgHosoNhanSu.Images.SetKeyName(29, "security.png")
        Me.imgHosoNhanSu.Images.SetKeyName(30, "select.png")
        Me.imgHosoNhanSu.Images.SetKeyName(31, "server_slick_drives_remake_icon.png")
        Me.imgHosoNhanSu.Images.SetKeyName(32, "server_zoom.png")
        Me.imgHosoNhanSu.Images.SetKeyName(33, "sms (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(34, "sms.png")
        Me.imgHosoNhanSu.Images.SetKeyName(35, "student_id.png")
        Me.imgHosoNhanSu.Images.SetKeyName(36, "student_id24.png")
        Me.imgHosoNhanSu.Images.SetKeyName(37, "symbol_help.png")
        Me.imgHosoNhanSu.Images.SetKeyName(38, "system_config_boot.png")
        Me.imgHosoNhanSu.Images.SetKeyName(39, "tasks.png")
        Me.imgHosoNhanSu.Images.SetKeyName(40, "ThongKe.png")
        Me.imgHosoNhanSu.Images.SetKeyName(41, "UniFees.jpg")
        Me.imgHosoNhanSu.Images.SetKeyName(42, "unlock_red.png")
        Me.imgHosoNhanSu.Images.SetKeyName(43, "user_blue_big.png")
        Me.imgHosoNhanSu.Images.SetKeyName(44, "user_male_add.png")
        Me.imgHosoNhanSu.Images.SetKeyName(45, "View.png")
        Me.imgHosoNhanSu.Images.SetKeyName(46, "vlc.png")
        Me.imgHosoNhanSu.Images.SetKeyName(47, "word.png")
        Me.imgHosoNhanSu.Images.SetKeyName(48, "acrobat.png")
        Me.imgHosoNhanSu.Images.SetKeyName(49, "Add.png")
        Me.imgHosoNhanSu.Images.SetKeyName(50, "antivirus.png")
        Me.imgHosoNhanSu.Images.SetKeyName(51, "applications_system (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(52, "applications_system.png")
        Me.imgHosoNhanSu.Images.SetKeyName(53, "applications_system24.png")
        Me.imgHosoNhanSu.Images.SetKeyName(54, "billing.png")
        Me.imgHosoNhanSu.Images.SetKeyName(55, "Cancel.png")
        Me.imgHosoNhanSu.Images.SetKeyName(56, "category.png")
        Me.imgHosoNhanSu.Images.SetKeyName(57, "category_small.png")
        Me.imgHosoNhanSu.Images.SetKeyName(58, "CauHinh.png")
        Me.imgHosoNhanSu.Images.SetKeyName(59, "checkmark (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(60, "checkmark.png")
        Me.imgHosoNhanSu.Images.SetKeyName(61, "ChuyenLop.png")
        Me.imgHosoNhanSu.Images.SetKeyName(62, "Close.png")
        Me.imgHosoNhanSu.Images.SetKeyName(63, "currency_dollar_red.ico")
        Me.imgHosoNhanSu.Images.SetKeyName(64, "currency_dollar_red.png")
        Me.imgHosoNhanSu.Images.SetKeyName(65, "currency_dollar_red24.png")
        Me.imgHosoNhanSu.Images.SetKeyName(66, "DangNhap.png")
        Me.imgHosoNhanSu.Images.SetKeyName(67, "DangNhap1.png")
        Me.imgHosoNhanSu.Images.SetKeyName(68, "DanhMuc.png")
        Me.imgHosoNhanSu.Images.SetKeyName(69, "database_active.png")
        Me.imgHosoNhanSu.Images.SetKeyName(70, "database_firebird (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(71, "database_firebird.png")
        Me.imgHosoNhanSu.Images.SetKeyName(72, "Delete.png")
        Me.imgHosoNhanSu.Images.SetKeyName(73, "design.png")
        Me.imgHosoNhanSu.Images.SetKeyName(74, "dialog_question (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(75, "dialog_question.png")
        Me.imgHosoNhanSu.Images.SetKeyName(76, "directory_object_class.ico")
        Me.imgHosoNhanSu.Images.SetKeyName(77, "directory_object_class.png")
        Me.imgHosoNhanSu.Images.SetKeyName(78, "documents.png")
        Me.imgHosoNhanSu.Images.SetKeyName(79, "Edit.png")
        Me.imgHosoNhanSu.Images.SetKeyName(80, "Excel.gif")
        Me.imgHosoNhanSu.Images.SetKeyName(81, "feedback.png")
        Me.imgHosoNhanSu.Images.SetKeyName(82, "file_help.png")
        Me.imgHosoNhanSu.Images.SetKeyName(83, "finance.ico")
        Me.imgHosoNhanSu.Images.SetKeyName(84, "folder.png")
        Me.imgHosoNhanSu.Images.SetKeyName(85, "forms (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(86, "forms.png")
        Me.imgHosoNhanSu.Images.SetKeyName(87, "free_for_job.png")
        Me.imgHosoNhanSu.Images.SetKeyName(88, "graphic_design (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(89, "graphic_design.png")
        Me.imgHosoNhanSu.Images.SetKeyName(90, "HeThong.png")
        Me.imgHosoNhanSu.Images.SetKeyName(91, "HosoSV.png")
        Me.imgHosoNhanSu.Images.SetKeyName(92, "house_yellow.png")
        Me.imgHosoNhanSu.Images.SetKeyName(93, "Import.png")
        Me.imgHosoNhanSu.Images.SetKeyName(94, "information.png")
        Me.imgHosoNhanSu.Images.SetKeyName(95, "key_yellow.png")
        Me.imgHosoNhanSu.Images.SetKeyName(96, "KiemTraKetNoi.png")
        Me.imgHosoNhanSu.Images.SetKeyName(97, "lock_yellow.png")
        Me.imgHosoNhanSu.Images.SetKeyName(98, "logoTELVETOR.png")
        Me.imgHosoNhanSu.Images.SetKeyName(99, "logo-e-TELVETOR.png")
        Me.imgHosoNhanSu.Images.SetKeyName(100, "LogoCYRITOR.png")
        Me.imgHosoNhanSu.Images.SetKeyName(101, "mail.png")
        Me.imgHosoNhanSu.Images.SetKeyName(102, "mi_scare_report.png")
        Me.imgHosoNhanSu.Images.SetKeyName(103, "microsoft_excel.png")
        Me.imgHosoNhanSu.Images.SetKeyName(104, "msn.png")
        Me.imgHosoNhanSu.Images.SetKeyName(105, "NhapTruong.png")
        Me.imgHosoNhanSu.Images.SetKeyName(106, "notepad.png")
        Me.imgHosoNhanSu.Images.SetKeyName(107, "numerical_sorting_12.png")
        Me.imgHosoNhanSu.Images.SetKeyName(108, "paint.png")
        Me.imgHosoNhanSu.Images.SetKeyName(109, "Print.png")
        Me.imgHosoNhanSu.Images.SetKeyName(110, "question1.png")
        Me.imgHosoNhanSu.Images.SetKeyName(111, "quicktime (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(112, "quicktime.ico")
        Me.imgHosoNhanSu.Images.SetKeyName(113, "quicktime.png")
        Me.imgHosoNhanSu.Images.SetKeyName(114, "RaTruong.png")
        Me.imgHosoNhanSu.Images.SetKeyName(115, "recycling_bin_empty.png")
        Me.imgHosoNhanSu.Images.SetKeyName(116, "recycling_bin_full.png")
        Me.imgHosoNhanSu.Images.SetKeyName(117, "Remove.png")
        Me.imgHosoNhanSu.Images.SetKeyName(118, "report.png")
        Me.imgHosoNhanSu.Images.SetKeyName(119, "report_check.png")
        Me.imgHosoNhanSu.Images.SetKeyName(120, "rss.png")
        Me.imgHosoNhanSu.Images.SetKeyName(121, "Save.png")
        Me.imgHosoNhanSu.Images.SetKeyName(122, "Search.png")
        Me.imgHosoNhanSu.Images.SetKeyName(123, "search_pointer.png")
        Me.imgHosoNhanSu.Images.SetKeyName(124, "security.png")
        Me.imgHosoNhanSu.Images.SetKeyName(125, "select.png")
        Me.imgHosoNhanSu.Images.SetKeyName(126, "server_slick_drives_remake_icon.png")
        Me.imgHosoNhanSu.Images.SetKeyName(127, "server_zoom.png")
        Me.imgHosoNhanSu.Images.SetKeyName(128, "sms (1).png")
        Me.imgHosoNhanSu.Images.SetKeyName(129, "sms.png")
        Me.imgHosoNhanSu.Images.SetKeyName(130, "student_id.png")
        Me.imgHosoNhanSu.Images.SetKeyName(131, "student_id24.png")
        Me.imgHosoNhanSu.Images.SetKeyName(132, "symbol_help.png")
        Me.imgHosoNhanSu.Images.SetKeyName(133, "system_config_boot.png")
        Me.imgHosoNhanSu.Images.SetKeyName(134, "tasks.png")
        Me.imgHosoNhanSu.Images.SetKeyName(135, "ThongKe.png")
        Me.imgHosoNhanSu.Images.SetKeyName(136, "UniFees.jpg")
        Me.imgHosoNhanSu.Images.SetKeyName(137, "unlock_red.png")
        Me.imgHosoNhanSu.Images.SetKeyName(138, "user_blue_big.png")
        Me.imgHosoNhanSu.Images.SetKeyName(139, "user_male_add.png")
        Me.imgHosoNhanSu.Images.SetKeyName(140, "View.png")
        Me.imgHosoNhanSu.Images.SetKeyName(141, "vlc.png")
        Me.imgHosoNhanSu.Images.SetKeyName(142, "word.png")
        '
        'uiLuongPhuCap
        '
        Me.uiLuongPhuCap.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.uiLuongPhuCap.Image = CType(resources.GetObject("uiLuongPhuCap.Image"), System.Drawing.Image)
        Me.uiLuongPhuCap.InnerContainer = Me.uiNhapTruongContainer
        Me.uiLuongPhuCap.Location = New System.Drawing.Point(0, 0)
        Me.uiLuongPhuCap.Name = "uiLuongPhuCap"
        Me.uiLuongPhuCap.Size = New System.Drawing.Size(216, 349)
        Me.uiLuongPhuCap.TabIndex = 4
        Me.uiLuongPhuCap.Tag = "1"
        Me.uiLuongPhuCap.Text = "Tiền lương"
        '
        'uiNhapTruongContainer
        '
        Me.uiNhapTruongContainer.Controls.Add(Me.tvLuongPhuCap)
        Me.uiNhapTruongContainer.Location = New System.Drawing.Point(1, 27)
        Me.uiNhapTruongContainer.Name = "uiNhapTruongContainer"
        Me.uiNhapTruongContainer.Size = New System.Drawing.Size(214, 322)
        Me.uiNhapTruongContainer.TabIndex = 0
        '
        'tvLuongPhuCap
        '
        Me.tvLuongPhuCap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvLuongPhuCap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvLuongPhuCap.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvLuongPhuCap.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvLuongPhuCap.FullRowSelect = True
        Me.tvLuongPhuCap.HideSelection = False
        Me.tvLuongPhuCap.ItemHeight = 40
        Me.tvLuongPhuCap.Location = New System.Drawing.Point(0, 0)
        Me.tvLuongPhuCap.Name = "tvLuongPhuCap"
        Me.tvLuongPhuCap.ShowLines = False
        Me.tvLuongPhuCap.ShowPlusMinus = False
        Me.tvLuongPhuCap.ShowRootLines = False
        Me.tvLuongPhuCap.Size = New System.Drawing.Size(214, 322)
        Me.tvLuongPhuCap.TabIndex = 1
        '
        'uiChamCong
        '
        Me.uiChamCong.Closed = True
        Me.uiChamCong.Image = CType(resources.GetObject("uiChamCong.Image"), System.Drawing.Image)
        Me.uiChamCong.InnerContainer = Me.uiPanel0Container
        Me.uiChamCong.Location = New System.Drawing.Point(0, 0)
        Me.uiChamCong.Name = "uiChamCong"
        Me.uiChamCong.Size = New System.Drawing.Size(216, 349)
        Me.uiChamCong.TabIndex = 4
        Me.uiChamCong.Tag = "3"
        Me.uiChamCong.Text = "Chấm công"
        Me.uiChamCong.Visible = False
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.tvDeThi)
        Me.uiPanel0Container.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(216, 349)
        Me.uiPanel0Container.TabIndex = 0
        '
        'tvDeThi
        '
        Me.tvDeThi.BackColor = System.Drawing.SystemColors.Window
        Me.tvDeThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvDeThi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDeThi.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvDeThi.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvDeThi.FullRowSelect = True
        Me.tvDeThi.HideSelection = False
        Me.tvDeThi.ImageIndex = 8
        Me.tvDeThi.ImageList = Me.imgHosoNhanSu
        Me.tvDeThi.ItemHeight = 40
        Me.tvDeThi.Location = New System.Drawing.Point(0, 0)
        Me.tvDeThi.Name = "tvDeThi"
        Me.tvDeThi.SelectedImageIndex = 8
        Me.tvDeThi.ShowLines = False
        Me.tvDeThi.ShowPlusMinus = False
        Me.tvDeThi.ShowRootLines = False
        Me.tvDeThi.Size = New System.Drawing.Size(216, 349)
        Me.tvDeThi.TabIndex = 2
        '
        'uiBaoHiem
        '
        Me.uiBaoHiem.Closed = True
        Me.uiBaoHiem.Image = CType(resources.GetObject("uiBaoHiem.Image"), System.Drawing.Image)
        Me.uiBaoHiem.InnerContainer = Me.ToChucThi
        Me.uiBaoHiem.Location = New System.Drawing.Point(0, 0)
        Me.uiBaoHiem.Name = "uiBaoHiem"
        Me.uiBaoHiem.Size = New System.Drawing.Size(216, 349)
        Me.uiBaoHiem.TabIndex = 4
        Me.uiBaoHiem.Text = "Bảo hiểm"
        Me.uiBaoHiem.Visible = False
        '
        'ToChucThi
        '
        Me.ToChucThi.Controls.Add(Me.tvToChucThi)
        Me.ToChucThi.Location = New System.Drawing.Point(0, 0)
        Me.ToChucThi.Name = "ToChucThi"
        Me.ToChucThi.Size = New System.Drawing.Size(216, 349)
        Me.ToChucThi.TabIndex = 0
        '
        'tvToChucThi
        '
        Me.tvToChucThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvToChucThi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvToChucThi.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvToChucThi.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvToChucThi.FullRowSelect = True
        Me.tvToChucThi.HideSelection = False
        Me.tvToChucThi.ItemHeight = 40
        Me.tvToChucThi.Location = New System.Drawing.Point(0, 0)
        Me.tvToChucThi.Name = "tvToChucThi"
        Me.tvToChucThi.ShowLines = False
        Me.tvToChucThi.ShowPlusMinus = False
        Me.tvToChucThi.ShowRootLines = False
        Me.tvToChucThi.Size = New System.Drawing.Size(216, 349)
        Me.tvToChucThi.TabIndex = 2
        '
        'uiTimKiemBaoCao
        '
        Me.uiTimKiemBaoCao.Image = CType(resources.GetObject("uiTimKiemBaoCao.Image"), System.Drawing.Image)
        Me.uiTimKiemBaoCao.InnerContainer = Me.uiTimKiemBaoCaoContainer
        Me.uiTimKiemBaoCao.Location = New System.Drawing.Point(0, 0)
        Me.uiTimKiemBaoCao.Name = "uiTimKiemBaoCao"
        Me.uiTimKiemBaoCao.Size = New System.Drawing.Size(216, 349)
        Me.uiTimKiemBaoCao.TabIndex = 4
        Me.uiTimKiemBaoCao.Text = "Tìm kiếm - báo cáo"
        '
        'uiTimKiemBaoCaoContainer
        '
        Me.uiTimKiemBaoCaoContainer.Controls.Add(Me.tvTimKiemBaoCao)
        Me.uiTimKiemBaoCaoContainer.Location = New System.Drawing.Point(1, 22)
        Me.uiTimKiemBaoCaoContainer.Name = "uiTimKiemBaoCaoContainer"
        Me.uiTimKiemBaoCaoContainer.Size = New System.Drawing.Size(214, 327)
        Me.uiTimKiemBaoCaoContainer.TabIndex = 0
        '
        'tvTimKiemBaoCao
        '
        Me.tvTimKiemBaoCao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvTimKiemBaoCao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTimKiemBaoCao.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvTimKiemBaoCao.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvTimKiemBaoCao.FullRowSelect = True
        Me.tvTimKiemBaoCao.HideSelection = False
        Me.tvTimKiemBaoCao.ItemHeight = 40
        Me.tvTimKiemBaoCao.Location = New System.Drawing.Point(0, 0)
        Me.tvTimKiemBaoCao.Name = "tvTimKiemBaoCao"
        Me.tvTimKiemBaoCao.ShowLines = False
        Me.tvTimKiemBaoCao.ShowPlusMinus = False
        Me.tvTimKiemBaoCao.ShowRootLines = False
        Me.tvTimKiemBaoCao.Size = New System.Drawing.Size(214, 327)
        Me.tvTimKiemBaoCao.TabIndex = 2
        '
        'uiHeThong
        '
        Me.uiHeThong.Image = CType(resources.GetObject("uiHeThong.Image"), System.Drawing.Image)
        Me.uiHeThong.InnerContainer = Me.uiBaoCaoContainer
        Me.uiHeThong.Location = New System.Drawing.Point(0, 0)
        Me.uiHeThong.Name = "uiHeThong"
        Me.uiHeThong.Size = New System.Drawing.Size(216, 349)
        Me.uiHeThong.TabIndex = 4
        Me.uiHeThong.Tag = "6"
        Me.uiHeThong.Text = "Hệ thống"
        '
        'uiBaoCaoContainer
        '
        Me.uiBaoCaoContainer.Controls.Add(Me.tvHeThong)
        Me.uiBaoCaoContainer.Location = New System.Drawing.Point(1, 35)
        Me.uiBaoCaoContainer.Name = "uiBaoCaoContainer"
        Me.uiBaoCaoContainer.Size = New System.Drawing.Size(214, 314)
        Me.uiBaoCaoContainer.TabIndex = 0
        '
        'tvHeThong
        '
        Me.tvHeThong.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvHeThong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvHeThong.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvHeThong.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvHeThong.FullRowSelect = True
        Me.tvHeThong.HideSelection = False
        Me.tvHeThong.ItemHeight = 40
        Me.tvHeThong.Location = New System.Drawing.Point(0, 0)
        Me.tvHeThong.Name = "tvHeThong"
        Me.tvHeThong.ShowLines = False
        Me.tvHeThong.ShowPlusMinus = False
        Me.tvHeThong.ShowRootLines = False
        Me.tvHeThong.Size = New System.Drawing.Size(214, 314)
        Me.tvHeThong.TabIndex = 1
        '
        'uiDanhMuc
        '
        Me.uiDanhMuc.Image = CType(resources.GetObject("uiDanhMuc.Image"), System.Drawing.Image)
        Me.uiDanhMuc.InnerContainer = Me.uiDanhMucContainer
        Me.uiDanhMuc.Location = New System.Drawing.Point(0, 0)
        Me.uiDanhMuc.Name = "uiDanhMuc"
        Me.uiDanhMuc.Size = New System.Drawing.Size(216, 349)
        Me.uiDanhMuc.TabIndex = 4
        Me.uiDanhMuc.Tag = "7"
        Me.uiDanhMuc.Text = "Danh mục"
        '
        'uiDanhMucContainer
        '
        Me.uiDanhMucContainer.Controls.Add(Me.trvDanhMuc)
        Me.uiDanhMucContainer.Location = New System.Drawing.Point(1, 35)
        Me.uiDanhMucContainer.Name = "uiDanhMucContainer"
        Me.uiDanhMucContainer.Size = New System.Drawing.Size(214, 314)
        Me.uiDanhMucContainer.TabIndex = 0
        '
        'trvDanhMuc
        '
        Me.trvDanhMuc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvDanhMuc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvDanhMuc.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvDanhMuc.ForeColor = System.Drawing.Color.DarkGreen
        Me.trvDanhMuc.FullRowSelect = True
        Me.trvDanhMuc.HideSelection = False
        Me.trvDanhMuc.ItemHeight = 40
        Me.trvDanhMuc.Location = New System.Drawing.Point(0, 0)
        Me.trvDanhMuc.Name = "trvDanhMuc"
        Me.trvDanhMuc.ShowLines = False
        Me.trvDanhMuc.ShowPlusMinus = False
        Me.trvDanhMuc.ShowRootLines = False
        Me.trvDanhMuc.Size = New System.Drawing.Size(214, 314)
        Me.trvDanhMuc.TabIndex = 2
        '
        'tvDiem
        '
        Me.tvDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvDiem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDiem.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvDiem.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvDiem.FullRowSelect = True
        Me.tvDiem.HideSelection = False
        Me.tvDiem.ItemHeight = 40
        Me.tvDiem.LineColor = System.Drawing.Color.Empty
        Me.tvDiem.Location = New System.Drawing.Point(0, 0)
        Me.tvDiem.Name = "tvDiem"
        Me.tvDiem.ShowLines = False
        Me.tvDiem.ShowPlusMinus = False
        Me.tvDiem.ShowRootLines = False
        Me.tvDiem.Size = New System.Drawing.Size(196, 349)
        Me.tvDiem.TabIndex = 1
        '
        'tvXetDuyet
        '
        Me.tvXetDuyet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvXetDuyet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvXetDuyet.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvXetDuyet.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvXetDuyet.FullRowSelect = True
        Me.tvXetDuyet.HideSelection = False
        Me.tvXetDuyet.ItemHeight = 40
        Me.tvXetDuyet.LineColor = System.Drawing.Color.Empty
        Me.tvXetDuyet.Location = New System.Drawing.Point(0, 0)
        Me.tvXetDuyet.Name = "tvXetDuyet"
        Me.tvXetDuyet.ShowLines = False
        Me.tvXetDuyet.ShowPlusMinus = False
        Me.tvXetDuyet.ShowRootLines = False
        Me.tvXetDuyet.Size = New System.Drawing.Size(196, 285)
        Me.tvXetDuyet.TabIndex = 1
        '
        'tvTimKiemThongKe
        '
        Me.tvTimKiemThongKe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvTimKiemThongKe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTimKiemThongKe.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvTimKiemThongKe.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvTimKiemThongKe.FullRowSelect = True
        Me.tvTimKiemThongKe.HideSelection = False
        Me.tvTimKiemThongKe.ItemHeight = 40
        Me.tvTimKiemThongKe.LineColor = System.Drawing.Color.Empty
        Me.tvTimKiemThongKe.Location = New System.Drawing.Point(0, 0)
        Me.tvTimKiemThongKe.Name = "tvTimKiemThongKe"
        Me.tvTimKiemThongKe.ShowLines = False
        Me.tvTimKiemThongKe.ShowPlusMinus = False
        Me.tvTimKiemThongKe.ShowRootLines = False
        Me.tvTimKiemThongKe.Size = New System.Drawing.Size(196, 317)
        Me.tvTimKiemThongKe.TabIndex = 1
        '
        'tvDanhGiaGiangVien
        '
        Me.tvDanhGiaGiangVien.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvDanhGiaGiangVien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDanhGiaGiangVien.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvDanhGiaGiangVien.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvDanhGiaGiangVien.FullRowSelect = True
        Me.tvDanhGiaGiangVien.HideSelection = False
        Me.tvDanhGiaGiangVien.ItemHeight = 40
        Me.tvDanhGiaGiangVien.LineColor = System.Drawing.Color.Empty
        Me.tvDanhGiaGiangVien.Location = New System.Drawing.Point(0, 0)
        Me.tvDanhGiaGiangVien.Name = "tvDanhGiaGiangVien"
        Me.tvDanhGiaGiangVien.ShowLines = False
        Me.tvDanhGiaGiangVien.ShowPlusMinus = False
        Me.tvDanhGiaGiangVien.ShowRootLines = False
        Me.tvDanhGiaGiangVien.Size = New System.Drawing.Size(196, 285)
        Me.tvDanhGiaGiangVien.TabIndex = 2
        '
        'imgSystem
        '
        Me.imgSystem.ImageStream = CType(resources.GetObject("imgSystem.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSystem.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSystem.Images.SetKeyName(0, "word.png")
        Me.imgSystem.Images.SetKeyName(1, "folder.png")
        Me.imgSystem.Images.SetKeyName(2, "forms.png")
        Me.imgSystem.Images.SetKeyName(3, "user_blue_big.png")
        Me.imgSystem.Images.SetKeyName(4, "search_pointer.png")
        Me.imgSystem.Images.SetKeyName(5, "applications_system (1).png")
        Me.imgSystem.Images.SetKeyName(6, "key_yellow.png")
        Me.imgSystem.Images.SetKeyName(7, "forms.png")
        Me.imgSystem.Images.SetKeyName(8, "msn.png")
        Me.imgSystem.Images.SetKeyName(9, "paint.png")
        Me.imgSystem.Images.SetKeyName(10, "report_check.png")
        Me.imgSystem.Images.SetKeyName(11, "rss.png")
        '
        'imgChamCong
        '
        Me.imgChamCong.ImageStream = CType(resources.GetObject("imgChamCong.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgChamCong.TransparentColor = System.Drawing.Color.Transparent
        Me.imgChamCong.Images.SetKeyName(0, "student_id24.png")
        Me.imgChamCong.Images.SetKeyName(1, "directory_object_class.ico")
        Me.imgChamCong.Images.SetKeyName(2, "checkmark (1).png")
        '
        'uiPanel0
        '
        Me.uiPanel0.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(200, 262)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'imgTienLuong
        '
        Me.imgTienLuong.ImageStream = CType(resources.GetObject("imgTienLuong.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTienLuong.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTienLuong.Images.SetKeyName(0, "student_id24.png")
        Me.imgTienLuong.Images.SetKeyName(1, "directory_object_class.ico")
        Me.imgTienLuong.Images.SetKeyName(2, "checkmark (1).png")
        '
        'imgTimKiemThongKe
        '
        Me.imgTimKiemThongKe.ImageStream = CType(resources.GetObject("imgTimKiemThongKe.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTimKiemThongKe.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTimKiemThongKe.Images.SetKeyName(0, "search (1).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(1, "binoculars.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(2, "music.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(3, "calculator (1).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(4, "flipchart.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(5, "tunein.png")
        Me.imgTimKiemThongKe.Images.SetKeyName(6, "paint (1).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(7, "tasks (2).png")
        Me.imgTimKiemThongKe.Images.SetKeyName(8, "checkmark.png")
        '
        'imgCategory
        '
        Me.imgCategory.ImageStream = CType(resources.GetObject("imgCategory.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgCategory.TransparentColor = System.Drawing.Color.Transparent
        Me.imgCategory.Images.SetKeyName(0, "drive.png")
        Me.imgCategory.Images.SetKeyName(1, "chrome.png")
        Me.imgCategory.Images.SetKeyName(2, "onenote.png")
        Me.imgCategory.Images.SetKeyName(3, "thunderbird.png")
        Me.imgCategory.Images.SetKeyName(4, "favorites.png")
        Me.imgCategory.Images.SetKeyName(5, "steam.png")
        Me.imgCategory.Images.SetKeyName(6, "antivirus.png")
        Me.imgCategory.Images.SetKeyName(7, "notepad.png")
        Me.imgCategory.Images.SetKeyName(8, "vlc.png")
        Me.imgCategory.Images.SetKeyName(9, "rss.png")
        Me.imgCategory.Images.SetKeyName(10, "wmm.png")
        Me.imgCategory.Images.SetKeyName(11, "music.png")
        Me.imgCategory.Images.SetKeyName(12, "winamp.png")
        Me.imgCategory.Images.SetKeyName(13, "paint.png")
        Me.imgCategory.Images.SetKeyName(14, "desktop.png")
        Me.imgCategory.Images.SetKeyName(15, "excel.png")
        Me.imgCategory.Images.SetKeyName(16, "inkscape.png")
        Me.imgCategory.Images.SetKeyName(17, "skype.png")
        Me.imgCategory.Images.SetKeyName(18, "canary.png")
        Me.imgCategory.Images.SetKeyName(19, "google_calendar.png")
        Me.imgCategory.Images.SetKeyName(20, "foobar.png")
        Me.imgCategory.Images.SetKeyName(21, "recycling_bin_full.png")
        Me.imgCategory.Images.SetKeyName(22, "tasks.png")
        Me.imgCategory.Images.SetKeyName(23, "outlook.png")
        Me.imgCategory.Images.SetKeyName(24, "category_small.png")
        Me.imgCategory.Images.SetKeyName(25, "directory_object_class.ico")
        Me.imgCategory.Images.SetKeyName(26, "documents.png")
        Me.imgCategory.Images.SetKeyName(27, "msn.png")
        Me.imgCategory.Images.SetKeyName(28, "report_check.png")
        Me.imgCategory.Images.SetKeyName(29, "rss.png")
        Me.imgCategory.Images.SetKeyName(30, "sms.png")
        Me.imgCategory.Images.SetKeyName(31, "tasks.png")
        Me.imgCategory.Images.SetKeyName(32, "vlc.png")
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(678, 17)
        Me.ToolStripStatusLabel1.Text = "Phần mềm quản lý đào tạo EvreNia 6.0 - Điện thoại hỗ trợ: 000 00000000 (máy lẻ 10" & _
            "1,102,103,104,105) - Email: hotro@vendor.example"
        '
        'lblPhienban
        '
        Me.lblPhienban.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPhienban.Name = "lblPhienban"
        Me.lblPhienban.Size = New System.Drawing.Size(61, 17)
        Me.lblPhienban.Text = "Phiên bản"
        Me.lblPhienban.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1152, 566)
        Me.Controls.Add(Me.uiUniFees)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.staInfo)
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "Profession HRM Solution"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.staInfo.ResumeLayout(False)
        Me.staInfo.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiUniFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiUniFees.ResumeLayout(False)
        CType(Me.uiTuyenDung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTuyenDung.ResumeLayout(False)
        Me.uiPanel6Container.ResumeLayout(False)
        CType(Me.uiHoSoCanBo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiHoSoCanBo.ResumeLayout(False)
        Me.uiHoSoCanBoContainer.ResumeLayout(False)
        CType(Me.uiLuongPhuCap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiLuongPhuCap.ResumeLayout(False)
        Me.uiNhapTruongContainer.ResumeLayout(False)
        CType(Me.uiChamCong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiChamCong.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.uiBaoHiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiBaoHiem.ResumeLayout(False)
        Me.ToChucThi.ResumeLayout(False)
        CType(Me.uiTimKiemBaoCao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTimKiemBaoCao.ResumeLayout(False)
        Me.uiTimKiemBaoCaoContainer.ResumeLayout(False)
        CType(Me.uiHeThong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiHeThong.ResumeLayout(False)
        Me.uiBaoCaoContainer.ResumeLayout(False)
        CType(Me.uiDanhMuc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiDanhMuc.ResumeLayout(False)
        Me.uiDanhMucContainer.ResumeLayout(False)
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents staInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents mnuLuongPhuCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHeThong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiUniFees As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiNhapTruongContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel2 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel3 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel4 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel5 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiBaoCaoContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents tvLuongPhuCap As System.Windows.Forms.TreeView
    Friend WithEvents tvDiem As System.Windows.Forms.TreeView
    Friend WithEvents tvXetDuyet As System.Windows.Forms.TreeView
    Friend WithEvents tvTimKiemThongKe As System.Windows.Forms.TreeView
    Friend WithEvents tvHeThong As System.Windows.Forms.TreeView
    Friend WithEvents imgHosoNhanSu As System.Windows.Forms.ImageList
    Friend WithEvents imgSystem As System.Windows.Forms.ImageList
    Friend WithEvents imgChamCong As System.Windows.Forms.ImageList
    Friend WithEvents uiLuongPhuCap As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiHeThong As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents staInfo1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staInfo2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uiDanhMuc As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiDanhMucContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents trvDanhMuc As System.Windows.Forms.TreeView
    Friend WithEvents mnuDanhMuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCYRITOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tvDanhGiaGiangVien As System.Windows.Forms.TreeView
    Friend WithEvents uiChamCong As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents mnuChamCong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tvDeThi As System.Windows.Forms.TreeView
    Friend WithEvents mnuTroGiup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDocHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedback As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoHiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHoSoNhanSu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiBaoHiem As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents ToChucThi As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents mnuTuyenDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgTienLuong As System.Windows.Forms.ImageList
    Friend WithEvents tvToChucThi As System.Windows.Forms.TreeView
    Friend WithEvents mnuTimKiemThongKeBaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uiTuyenDung As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel6Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiHoSoCanBo As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiHoSoCanBoContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiTimKiemBaoCao As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiTimKiemBaoCaoContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents tvTuyenDung As System.Windows.Forms.TreeView
    Friend WithEvents tvHoSoNhanSu As System.Windows.Forms.TreeView
    Friend WithEvents tvTimKiemBaoCao As System.Windows.Forms.TreeView
    Friend WithEvents imgTimKiemThongKe As System.Windows.Forms.ImageList
    Friend WithEvents imgCategory As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblPhienban As System.Windows.Forms.ToolStripStatusLabel

End Class
