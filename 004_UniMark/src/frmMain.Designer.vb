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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEvreNia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChuongTrinhDaoTao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToChucThi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTongHop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXetDuyet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNganh2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHeThong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDanhMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTroGiup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDocHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.staInfo = New System.Windows.Forms.StatusStrip()
        Me.staInfo1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblPhienban = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiUniMark = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiChuongTrinhDaoTao = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiChuongTrinhDaoTaoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvChuongTrinhDaoTao = New System.Windows.Forms.TreeView()
        Me.uiToChucThi = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiToChucThiContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvToChucThi = New System.Windows.Forms.TreeView()
        Me.uiDiem = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiDiemContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvDiem = New System.Windows.Forms.TreeView()
        Me.uiTongHop = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiTongHopContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvTongHop = New System.Windows.Forms.TreeView()
        Me.uiXetDuyet = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiXetDuyetContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvXetDuyet = New System.Windows.Forms.TreeView()
        Me.uiNganh2 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvNganh2 = New System.Windows.Forms.TreeView()
        Me.uiHeThong = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiHeThongContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvHeThong = New System.Windows.Forms.TreeView()
        Me.uiDanhMuc = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiDanhMucContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.tvDanhMuc = New System.Windows.Forms.TreeView()
        Me.tvTimKiem = New System.Windows.Forms.TreeView()
        Me.imgMark = New System.Windows.Forms.ImageList(Me.components)
        Me.imgProgram = New System.Windows.Forms.ImageList(Me.components)
        Me.imgExam = New System.Windows.Forms.ImageList(Me.components)
        Me.imgSearch = New System.Windows.Forms.ImageList(Me.components)
        Me.imgCategory = New System.Windows.Forms.ImageList(Me.components)
        Me.imgSystem = New System.Windows.Forms.ImageList(Me.components)
        Me.imgReview = New System.Windows.Forms.ImageList(Me.components)
        Me.imgStudy2 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.staInfo.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiUniMark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiUniMark.SuspendLayout()
        CType(Me.uiChuongTrinhDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiChuongTrinhDaoTao.SuspendLayout()
        Me.uiChuongTrinhDaoTaoContainer.SuspendLayout()
        CType(Me.uiToChucThi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiToChucThi.SuspendLayout()
        Me.uiToChucThiContainer.SuspendLayout()
        CType(Me.uiDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiDiem.SuspendLayout()
        Me.uiDiemContainer.SuspendLayout()
        CType(Me.uiTongHop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTongHop.SuspendLayout()
        Me.uiTongHopContainer.SuspendLayout()
        CType(Me.uiXetDuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiXetDuyet.SuspendLayout()
        Me.uiXetDuyetContainer.SuspendLayout()
        CType(Me.uiNganh2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiNganh2.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.uiHeThong, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiHeThong.SuspendLayout()
        Me.uiHeThongContainer.SuspendLayout()
        CType(Me.uiDanhMuc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiDanhMuc.SuspendLayout()
        Me.uiDanhMucContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEvreNia, Me.ToolStripMenuItem3, Me.mnuChuongTrinhDaoTao, Me.mnuToChucThi, Me.mnuDiem, Me.mnuTongHop, Me.mnuXetDuyet, Me.mnuNganh2, Me.mnuHeThong, Me.mnuDanhMuc, Me.mnuTroGiup})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'mnuEvreNia
        '
        resources.ApplyResources(Me.mnuEvreNia, "mnuEvreNia")
        Me.mnuEvreNia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuEvreNia.Name = "mnuEvreNia"
        Me.mnuEvreNia.Padding = New System.Windows.Forms.Padding(0)
        '
        'ToolStripMenuItem3
        '
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.LogoEvrenia
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Padding = New System.Windows.Forms.Padding(0)
        '
        'mnuChuongTrinhDaoTao
        '
        resources.ApplyResources(Me.mnuChuongTrinhDaoTao, "mnuChuongTrinhDaoTao")
        Me.mnuChuongTrinhDaoTao.Name = "mnuChuongTrinhDaoTao"
        '
        'mnuToChucThi
        '
        resources.ApplyResources(Me.mnuToChucThi, "mnuToChucThi")
        Me.mnuToChucThi.Name = "mnuToChucThi"
        '
        'mnuDiem
        '
        resources.ApplyResources(Me.mnuDiem, "mnuDiem")
        Me.mnuDiem.Name = "mnuDiem"
        '
        'mnuTongHop
        '
        resources.ApplyResources(Me.mnuTongHop, "mnuTongHop")
        Me.mnuTongHop.Name = "mnuTongHop"
        '
        'mnuXetDuyet
        '
        resources.ApplyResources(Me.mnuXetDuyet, "mnuXetDuyet")
        Me.mnuXetDuyet.Name = "mnuXetDuyet"
        '
        'mnuNganh2
        '
        resources.ApplyResources(Me.mnuNganh2, "mnuNganh2")
        Me.mnuNganh2.Name = "mnuNganh2"
        '
        'mnuHeThong
        '
        resources.ApplyResources(Me.mnuHeThong, "mnuHeThong")
        Me.mnuHeThong.Name = "mnuHeThong"
        '
        'mnuDanhMuc
        '
        resources.ApplyResources(Me.mnuDanhMuc, "mnuDanhMuc")
        Me.mnuDanhMuc.Name = "mnuDanhMuc"
        '
        'mnuTroGiup
        '
        Me.mnuTroGiup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFeedback, Me.mnuDocHelp, Me.mnuInfo})
        resources.ApplyResources(Me.mnuTroGiup, "mnuTroGiup")
        Me.mnuTroGiup.Name = "mnuTroGiup"
        '
        'mnuFeedback
        '
        resources.ApplyResources(Me.mnuFeedback, "mnuFeedback")
        Me.mnuFeedback.Name = "mnuFeedback"
        '
        'mnuDocHelp
        '
        resources.ApplyResources(Me.mnuDocHelp, "mnuDocHelp")
        Me.mnuDocHelp.Name = "mnuDocHelp"
        '
        'mnuInfo
        '
        resources.ApplyResources(Me.mnuInfo, "mnuInfo")
        Me.mnuInfo.Name = "mnuInfo"
        '
        'staInfo
        '
        Me.staInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.staInfo1, Me.lblPhienban})
        resources.ApplyResources(Me.staInfo, "staInfo")
        Me.staInfo.Name = "staInfo"
        Me.staInfo.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'staInfo1
        '
        Me.staInfo1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.staInfo1.Name = "staInfo1"
        resources.ApplyResources(Me.staInfo1, "staInfo1")
        '
        'lblPhienban
        '
        resources.ApplyResources(Me.lblPhienban, "lblPhienban")
        Me.lblPhienban.Name = "lblPhienban"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.PanelPadding.Bottom = CType(resources.GetObject("UiPanelManager1.PanelPadding.Bottom"), Integer)
        Me.UiPanelManager1.PanelPadding.Left = CType(resources.GetObject("UiPanelManager1.PanelPadding.Left"), Integer)
        Me.UiPanelManager1.PanelPadding.Right = CType(resources.GetObject("UiPanelManager1.PanelPadding.Right"), Integer)
        Me.UiPanelManager1.PanelPadding.Top = CType(resources.GetObject("UiPanelManager1.PanelPadding.Top"), Integer)
        resources.ApplyResources(Me.UiPanelManager1, "UiPanelManager1")
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.uiUniMark.Id = New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c")
        Me.uiUniMark.StaticGroup = True
        Me.uiChuongTrinhDaoTao.Id = New System.Guid("f150dc4f-6082-4b1a-95b8-0feb319fdc11")
        Me.uiUniMark.Panels.Add(Me.uiChuongTrinhDaoTao)
        Me.uiToChucThi.Id = New System.Guid("f94f65c3-c58e-485e-a1e8-f787e1cad04a")
        Me.uiUniMark.Panels.Add(Me.uiToChucThi)
        Me.uiDiem.Id = New System.Guid("3e919902-d39e-4d77-986e-0d357d4393f6")
        Me.uiUniMark.Panels.Add(Me.uiDiem)
        Me.uiTongHop.Id = New System.Guid("872860fd-0e82-4725-bbe5-0b33b3716202")
        Me.uiUniMark.Panels.Add(Me.uiTongHop)
        Me.uiXetDuyet.Id = New System.Guid("5f366f67-9bb4-414e-993a-98539fdce1a9")
        Me.uiUniMark.Panels.Add(Me.uiXetDuyet)
        Me.uiNganh2.Id = New System.Guid("4e02a392-f2f9-4967-8423-c10dd076b9c6")
        Me.uiUniMark.Panels.Add(Me.uiNganh2)
        Me.uiHeThong.Id = New System.Guid("4cfd05ed-b658-4a1d-9cdf-8d7231cb8b87")
        Me.uiUniMark.Panels.Add(Me.uiHeThong)
        Me.uiDanhMuc.Id = New System.Guid("02e58f60-5ec7-4fe0-b31a-ad18100ed22d")
        Me.uiUniMark.Panels.Add(Me.uiDanhMuc)
        Me.UiPanelManager1.Panels.Add(Me.uiUniMark)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, Janus.Windows.UI.Dock.PanelDockStyle.Left, True, New System.Drawing.Size(220, 438), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f150dc4f-6082-4b1a-95b8-0feb319fdc11"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f94f65c3-c58e-485e-a1e8-f787e1cad04a"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3e919902-d39e-4d77-986e-0d357d4393f6"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("872860fd-0e82-4725-bbe5-0b33b3716202"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("5f366f67-9bb4-414e-993a-98539fdce1a9"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4e02a392-f2f9-4967-8423-c10dd076b9c6"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4cfd05ed-b658-4a1d-9cdf-8d7231cb8b87"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("02e58f60-5ec7-4fe0-b31a-ad18100ed22d"), New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), -1, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("7d48be28-e7f7-4521-baa0-2930bfb7ae7c"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f150dc4f-6082-4b1a-95b8-0feb319fdc11"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f94f65c3-c58e-485e-a1e8-f787e1cad04a"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3e919902-d39e-4d77-986e-0d357d4393f6"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("872860fd-0e82-4725-bbe5-0b33b3716202"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5f366f67-9bb4-414e-993a-98539fdce1a9"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("9de5198c-6535-4a6a-90b2-a9181bf032e1"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("4cfd05ed-b658-4a1d-9cdf-8d7231cb8b87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("02e58f60-5ec7-4fe0-b31a-ad18100ed22d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("4e02a392-f2f9-4967-8423-c10dd076b9c6"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiUniMark
        '
        resources.ApplyResources(Me.uiUniMark, "uiUniMark")
        Me.uiUniMark.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.Tab
        Me.uiUniMark.Name = "uiUniMark"
        Me.uiUniMark.SelectedPanel = Me.uiDiem
        '
        'uiChuongTrinhDaoTao
        '
        resources.ApplyResources(Me.uiChuongTrinhDaoTao, "uiChuongTrinhDaoTao")
        Me.uiChuongTrinhDaoTao.InnerContainer = Me.uiChuongTrinhDaoTaoContainer
        Me.uiChuongTrinhDaoTao.Name = "uiChuongTrinhDaoTao"
        '
        'uiChuongTrinhDaoTaoContainer
        '
        Me.uiChuongTrinhDaoTaoContainer.Controls.Add(Me.tvChuongTrinhDaoTao)
        resources.ApplyResources(Me.uiChuongTrinhDaoTaoContainer, "uiChuongTrinhDaoTaoContainer")
        Me.uiChuongTrinhDaoTaoContainer.Name = "uiChuongTrinhDaoTaoContainer"
        '
        'tvChuongTrinhDaoTao
        '
        Me.tvChuongTrinhDaoTao.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvChuongTrinhDaoTao, "tvChuongTrinhDaoTao")
        Me.tvChuongTrinhDaoTao.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvChuongTrinhDaoTao.FullRowSelect = True
        Me.tvChuongTrinhDaoTao.HideSelection = False
        Me.tvChuongTrinhDaoTao.ItemHeight = 40
        Me.tvChuongTrinhDaoTao.Name = "tvChuongTrinhDaoTao"
        Me.tvChuongTrinhDaoTao.ShowLines = False
        Me.tvChuongTrinhDaoTao.ShowPlusMinus = False
        Me.tvChuongTrinhDaoTao.ShowRootLines = False
        '
        'uiToChucThi
        '
        resources.ApplyResources(Me.uiToChucThi, "uiToChucThi")
        Me.uiToChucThi.InnerContainer = Me.uiToChucThiContainer
        Me.uiToChucThi.Name = "uiToChucThi"
        '
        'uiToChucThiContainer
        '
        Me.uiToChucThiContainer.Controls.Add(Me.tvToChucThi)
        resources.ApplyResources(Me.uiToChucThiContainer, "uiToChucThiContainer")
        Me.uiToChucThiContainer.Name = "uiToChucThiContainer"
        '
        'tvToChucThi
        '
        Me.tvToChucThi.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvToChucThi, "tvToChucThi")
        Me.tvToChucThi.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvToChucThi.FullRowSelect = True
        Me.tvToChucThi.HideSelection = False
        Me.tvToChucThi.ItemHeight = 40
        Me.tvToChucThi.Name = "tvToChucThi"
        Me.tvToChucThi.ShowLines = False
        Me.tvToChucThi.ShowPlusMinus = False
        Me.tvToChucThi.ShowRootLines = False
        '
        'uiDiem
        '
        resources.ApplyResources(Me.uiDiem, "uiDiem")
        Me.uiDiem.InnerContainer = Me.uiDiemContainer
        Me.uiDiem.Name = "uiDiem"
        '
        'uiDiemContainer
        '
        Me.uiDiemContainer.Controls.Add(Me.tvDiem)
        resources.ApplyResources(Me.uiDiemContainer, "uiDiemContainer")
        Me.uiDiemContainer.Name = "uiDiemContainer"
        '
        'tvDiem
        '
        Me.tvDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvDiem, "tvDiem")
        Me.tvDiem.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvDiem.FullRowSelect = True
        Me.tvDiem.HideSelection = False
        Me.tvDiem.ItemHeight = 40
        Me.tvDiem.Name = "tvDiem"
        Me.tvDiem.ShowLines = False
        Me.tvDiem.ShowPlusMinus = False
        Me.tvDiem.ShowRootLines = False
        '
        'uiTongHop
        '
        resources.ApplyResources(Me.uiTongHop, "uiTongHop")
        Me.uiTongHop.InnerContainer = Me.uiTongHopContainer
        Me.uiTongHop.Name = "uiTongHop"
        '
        'uiTongHopContainer
        '
        Me.uiTongHopContainer.Controls.Add(Me.tvTongHop)
        resources.ApplyResources(Me.uiTongHopContainer, "uiTongHopContainer")
        Me.uiTongHopContainer.Name = "uiTongHopContainer"
        '
        'tvTongHop
        '
        Me.tvTongHop.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvTongHop, "tvTongHop")
        Me.tvTongHop.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvTongHop.FullRowSelect = True
        Me.tvTongHop.HideSelection = False
        Me.tvTongHop.ItemHeight = 40
        Me.tvTongHop.Name = "tvTongHop"
        Me.tvTongHop.ShowLines = False
        Me.tvTongHop.ShowPlusMinus = False
        Me.tvTongHop.ShowRootLines = False
        '
        'uiXetDuyet
        '
        resources.ApplyResources(Me.uiXetDuyet, "uiXetDuyet")
        Me.uiXetDuyet.InnerContainer = Me.uiXetDuyetContainer
        Me.uiXetDuyet.Name = "uiXetDuyet"
        '
        'uiXetDuyetContainer
        '
        Me.uiXetDuyetContainer.Controls.Add(Me.tvXetDuyet)
        resources.ApplyResources(Me.uiXetDuyetContainer, "uiXetDuyetContainer")
        Me.uiXetDuyetContainer.Name = "uiXetDuyetContainer"
        '
        'tvXetDuyet
        '
        Me.tvXetDuyet.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvXetDuyet, "tvXetDuyet")
        Me.tvXetDuyet.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvXetDuyet.FullRowSelect = True
        Me.tvXetDuyet.HideSelection = False
        Me.tvXetDuyet.ItemHeight = 40
        Me.tvXetDuyet.Name = "tvXetDuyet"
        Me.tvXetDuyet.ShowLines = False
        Me.tvXetDuyet.ShowPlusMinus = False
        Me.tvXetDuyet.ShowRootLines = False
        '
        'uiNganh2
        '
        resources.ApplyResources(Me.uiNganh2, "uiNganh2")
        Me.uiNganh2.InnerContainer = Me.uiPanel0Container
        Me.uiNganh2.Name = "uiNganh2"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.tvNganh2)
        resources.ApplyResources(Me.uiPanel0Container, "uiPanel0Container")
        Me.uiPanel0Container.Name = "uiPanel0Container"
        '
        'tvNganh2
        '
        Me.tvNganh2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvNganh2, "tvNganh2")
        Me.tvNganh2.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvNganh2.FullRowSelect = True
        Me.tvNganh2.HideSelection = False
        Me.tvNganh2.ItemHeight = 40
        Me.tvNganh2.Name = "tvNganh2"
        Me.tvNganh2.ShowLines = False
        Me.tvNganh2.ShowPlusMinus = False
        Me.tvNganh2.ShowRootLines = False
        '
        'uiHeThong
        '
        resources.ApplyResources(Me.uiHeThong, "uiHeThong")
        Me.uiHeThong.InnerContainer = Me.uiHeThongContainer
        Me.uiHeThong.Name = "uiHeThong"
        '
        'uiHeThongContainer
        '
        Me.uiHeThongContainer.Controls.Add(Me.tvHeThong)
        resources.ApplyResources(Me.uiHeThongContainer, "uiHeThongContainer")
        Me.uiHeThongContainer.Name = "uiHeThongContainer"
        '
        'tvHeThong
        '
        Me.tvHeThong.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvHeThong, "tvHeThong")
        Me.tvHeThong.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvHeThong.FullRowSelect = True
        Me.tvHeThong.HideSelection = False
        Me.tvHeThong.ItemHeight = 40
        Me.tvHeThong.Name = "tvHeThong"
        Me.tvHeThong.ShowLines = False
        Me.tvHeThong.ShowPlusMinus = False
        Me.tvHeThong.ShowRootLines = False
        '
        'uiDanhMuc
        '
        resources.ApplyResources(Me.uiDanhMuc, "uiDanhMuc")
        Me.uiDanhMuc.InnerContainer = Me.uiDanhMucContainer
        Me.uiDanhMuc.Name = "uiDanhMuc"
        '
        'uiDanhMucContainer
        '
        Me.uiDanhMucContainer.Controls.Add(Me.tvDanhMuc)
        resources.ApplyResources(Me.uiDanhMucContainer, "uiDanhMucContainer")
        Me.uiDanhMucContainer.Name = "uiDanhMucContainer"
        '
        'tvDanhMuc
        '
        Me.tvDanhMuc.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvDanhMuc, "tvDanhMuc")
        Me.tvDanhMuc.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvDanhMuc.FullRowSelect = True
        Me.tvDanhMuc.HideSelection = False
        Me.tvDanhMuc.ItemHeight = 40
        Me.tvDanhMuc.Name = "tvDanhMuc"
        Me.tvDanhMuc.ShowLines = False
        Me.tvDanhMuc.ShowPlusMinus = False
        Me.tvDanhMuc.ShowRootLines = False
        '
        'tvTimKiem
        '
        Me.tvTimKiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.tvTimKiem, "tvTimKiem")
        Me.tvTimKiem.ForeColor = System.Drawing.Color.DarkGreen
        Me.tvTimKiem.FullRowSelect = True
        Me.tvTimKiem.HideSelection = False
        Me.tvTimKiem.ItemHeight = 40
        Me.tvTimKiem.LineColor = System.Drawing.Color.Empty
        Me.tvTimKiem.Name = "tvTimKiem"
        Me.tvTimKiem.ShowLines = False
        Me.tvTimKiem.ShowPlusMinus = False
        Me.tvTimKiem.ShowRootLines = False
        '
        'imgMark
        '
        Me.imgMark.ImageStream = CType(resources.GetObject("imgMark.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMark.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMark.Images.SetKeyName(0, "calculator.png")
        Me.imgMark.Images.SetKeyName(1, "drive.png")
        Me.imgMark.Images.SetKeyName(2, "tasks.png")
        Me.imgMark.Images.SetKeyName(3, "tasks (1).png")
        Me.imgMark.Images.SetKeyName(4, "pictures.png")
        Me.imgMark.Images.SetKeyName(5, "desktop.png")
        Me.imgMark.Images.SetKeyName(6, "winamp.png")
        Me.imgMark.Images.SetKeyName(7, "rss.png")
        Me.imgMark.Images.SetKeyName(8, "excel.png")
        Me.imgMark.Images.SetKeyName(9, "antivirus.png")
        Me.imgMark.Images.SetKeyName(10, "folder_yellow.png")
        Me.imgMark.Images.SetKeyName(11, "forms.png")
        Me.imgMark.Images.SetKeyName(12, "mail.png")
        Me.imgMark.Images.SetKeyName(13, "report_check.png")
        Me.imgMark.Images.SetKeyName(14, "acrobat.png")
        Me.imgMark.Images.SetKeyName(15, "notepad.png")
        Me.imgMark.Images.SetKeyName(16, "orange_folder.png")
        Me.imgMark.Images.SetKeyName(17, "paint.png")
        '
        'imgProgram
        '
        Me.imgProgram.ImageStream = CType(resources.GetObject("imgProgram.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProgram.TransparentColor = System.Drawing.Color.Transparent
        Me.imgProgram.Images.SetKeyName(0, "switch_course_alternative.png")
        Me.imgProgram.Images.SetKeyName(1, "category (2).png")
        Me.imgProgram.Images.SetKeyName(2, "checkmark.png")
        '
        'imgExam
        '
        Me.imgExam.ImageStream = CType(resources.GetObject("imgExam.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExam.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExam.Images.SetKeyName(0, "photoshop.png")
        Me.imgExam.Images.SetKeyName(1, "canary.png")
        Me.imgExam.Images.SetKeyName(2, "calendar.png")
        Me.imgExam.Images.SetKeyName(3, "documents.png")
        Me.imgExam.Images.SetKeyName(4, "msn.png")
        Me.imgExam.Images.SetKeyName(5, "excel.png")
        Me.imgExam.Images.SetKeyName(6, "checkmark.png")
        '
        'imgSearch
        '
        Me.imgSearch.ImageStream = CType(resources.GetObject("imgSearch.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSearch.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSearch.Images.SetKeyName(0, "search (1).png")
        Me.imgSearch.Images.SetKeyName(1, "customsearch.png")
        Me.imgSearch.Images.SetKeyName(2, "music.png")
        Me.imgSearch.Images.SetKeyName(3, "calculator (1).png")
        Me.imgSearch.Images.SetKeyName(4, "flipchart.png")
        Me.imgSearch.Images.SetKeyName(5, "tunein.png")
        Me.imgSearch.Images.SetKeyName(6, "paint (1).png")
        Me.imgSearch.Images.SetKeyName(7, "tasks (2).png")
        Me.imgSearch.Images.SetKeyName(8, "antivirus.png")
        Me.imgSearch.Images.SetKeyName(9, "drive.png")
        Me.imgSearch.Images.SetKeyName(10, "forms.png")
        Me.imgSearch.Images.SetKeyName(11, "notepad.png")
        Me.imgSearch.Images.SetKeyName(12, "stats.png")
        Me.imgSearch.Images.SetKeyName(13, "ThongKe.png")
        Me.imgSearch.Images.SetKeyName(14, "pictures.png")
        Me.imgSearch.Images.SetKeyName(15, "report_check.png")
        Me.imgSearch.Images.SetKeyName(16, "rss.png")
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
        '
        'imgSystem
        '
        Me.imgSystem.ImageStream = CType(resources.GetObject("imgSystem.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSystem.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSystem.Images.SetKeyName(0, "applications_system (1).png")
        Me.imgSystem.Images.SetKeyName(1, "MoKhoaDuLieu.png")
        Me.imgSystem.Images.SetKeyName(2, "unlock_green.png")
        Me.imgSystem.Images.SetKeyName(3, "unlock_red.png")
        Me.imgSystem.Images.SetKeyName(4, "unlock_yellow.png")
        Me.imgSystem.Images.SetKeyName(5, "billing.png")
        Me.imgSystem.Images.SetKeyName(6, "MoKhoaDuLieu.png")
        Me.imgSystem.Images.SetKeyName(7, "MoKhoaDuLieu.png")
        Me.imgSystem.Images.SetKeyName(8, "MoKhoaDuLieu.png")
        Me.imgSystem.Images.SetKeyName(9, "applications_system (1).png")
        Me.imgSystem.Images.SetKeyName(10, "docs.png")
        Me.imgSystem.Images.SetKeyName(11, "fastflip.png")
        Me.imgSystem.Images.SetKeyName(12, "checkmark (1).png")
        '
        'imgReview
        '
        Me.imgReview.ImageStream = CType(resources.GetObject("imgReview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgReview.TransparentColor = System.Drawing.Color.Transparent
        Me.imgReview.Images.SetKeyName(0, "calendar.png")
        Me.imgReview.Images.SetKeyName(1, "canary.png")
        Me.imgReview.Images.SetKeyName(2, "drive.png")
        Me.imgReview.Images.SetKeyName(3, "onenote.png")
        Me.imgReview.Images.SetKeyName(4, "antivirus.png")
        Me.imgReview.Images.SetKeyName(5, "notepad.png")
        Me.imgReview.Images.SetKeyName(6, "google_calendar.png")
        Me.imgReview.Images.SetKeyName(7, "vlc.png")
        Me.imgReview.Images.SetKeyName(8, "paint.png")
        Me.imgReview.Images.SetKeyName(9, "inkscape.png")
        '
        'imgStudy2
        '
        Me.imgStudy2.ImageStream = CType(resources.GetObject("imgStudy2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgStudy2.TransparentColor = System.Drawing.Color.Transparent
        Me.imgStudy2.Images.SetKeyName(0, "drive.png")
        Me.imgStudy2.Images.SetKeyName(1, "chrome.png")
        Me.imgStudy2.Images.SetKeyName(2, "onenote.png")
        Me.imgStudy2.Images.SetKeyName(3, "thunderbird.png")
        Me.imgStudy2.Images.SetKeyName(4, "favorites.png")
        Me.imgStudy2.Images.SetKeyName(5, "steam.png")
        Me.imgStudy2.Images.SetKeyName(6, "antivirus.png")
        Me.imgStudy2.Images.SetKeyName(7, "notepad.png")
        Me.imgStudy2.Images.SetKeyName(8, "vlc.png")
        Me.imgStudy2.Images.SetKeyName(9, "rss.png")
        Me.imgStudy2.Images.SetKeyName(10, "wmm.png")
        Me.imgStudy2.Images.SetKeyName(11, "music.png")
        Me.imgStudy2.Images.SetKeyName(12, "winamp.png")
        Me.imgStudy2.Images.SetKeyName(13, "paint.png")
        Me.imgStudy2.Images.SetKeyName(14, "desktop.png")
        Me.imgStudy2.Images.SetKeyName(15, "excel.png")
        Me.imgStudy2.Images.SetKeyName(16, "inkscape.png")
        Me.imgStudy2.Images.SetKeyName(17, "skype.png")
        Me.imgStudy2.Images.SetKeyName(18, "canary.png")
        Me.imgStudy2.Images.SetKeyName(19, "google_calendar.png")
        Me.imgStudy2.Images.SetKeyName(20, "foobar.png")
        Me.imgStudy2.Images.SetKeyName(21, "recycling_bin_full.png")
        Me.imgStudy2.Images.SetKeyName(22, "tasks.png")
        Me.imgStudy2.Images.SetKeyName(23, "outlook.png")
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.uiUniMark)
        Me.Controls.Add(Me.staInfo)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.staInfo.ResumeLayout(False)
        Me.staInfo.PerformLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiUniMark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiUniMark.ResumeLayout(False)
        CType(Me.uiChuongTrinhDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiChuongTrinhDaoTao.ResumeLayout(False)
        Me.uiChuongTrinhDaoTaoContainer.ResumeLayout(False)
        CType(Me.uiToChucThi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiToChucThi.ResumeLayout(False)
        Me.uiToChucThiContainer.ResumeLayout(False)
        CType(Me.uiDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiDiem.ResumeLayout(False)
        Me.uiDiemContainer.ResumeLayout(False)
        CType(Me.uiTongHop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTongHop.ResumeLayout(False)
        Me.uiTongHopContainer.ResumeLayout(False)
        CType(Me.uiXetDuyet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiXetDuyet.ResumeLayout(False)
        Me.uiXetDuyetContainer.ResumeLayout(False)
        CType(Me.uiNganh2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiNganh2.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.uiHeThong, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiHeThong.ResumeLayout(False)
        Me.uiHeThongContainer.ResumeLayout(False)
        CType(Me.uiDanhMuc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiDanhMuc.ResumeLayout(False)
        Me.uiDanhMucContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuChuongTrinhDaoTao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToChucThi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXetDuyet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHeThong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents staInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiUniMark As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiChuongTrinhDaoTao As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiChuongTrinhDaoTaoContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiToChucThi As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiToChucThiContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiDiem As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiDiemContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiTongHop As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiTongHopContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiXetDuyet As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiXetDuyetContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiHeThong As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiHeThongContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiDanhMuc As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiDanhMucContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents mnuDanhMuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgMark As System.Windows.Forms.ImageList
    Friend WithEvents tvChuongTrinhDaoTao As System.Windows.Forms.TreeView
    Friend WithEvents tvToChucThi As System.Windows.Forms.TreeView
    Friend WithEvents tvDiem As System.Windows.Forms.TreeView
    Friend WithEvents tvTongHop As System.Windows.Forms.TreeView
    Friend WithEvents tvXetDuyet As System.Windows.Forms.TreeView
    Friend WithEvents tvHeThong As System.Windows.Forms.TreeView
    Friend WithEvents tvDanhMuc As System.Windows.Forms.TreeView
    Friend WithEvents tvTimKiem As System.Windows.Forms.TreeView
    Friend WithEvents staInfo1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuEvreNia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgProgram As System.Windows.Forms.ImageList
    Friend WithEvents imgExam As System.Windows.Forms.ImageList
    Friend WithEvents imgSearch As System.Windows.Forms.ImageList
    Friend WithEvents imgCategory As System.Windows.Forms.ImageList
    Friend WithEvents imgSystem As System.Windows.Forms.ImageList
    Friend WithEvents imgReview As System.Windows.Forms.ImageList
    Friend WithEvents mnuTroGiup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedback As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDocHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNganh2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uiNganh2 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents tvNganh2 As System.Windows.Forms.TreeView
    Friend WithEvents imgStudy2 As System.Windows.Forms.ImageList
    Friend WithEvents lblPhienban As System.Windows.Forms.ToolStripStatusLabel
End Class
