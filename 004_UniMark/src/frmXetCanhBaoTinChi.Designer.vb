<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXetCanhBaoTinChi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXetCanhBaoTinChi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdTong_hop = New System.Windows.Forms.ToolStripButton
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton
        Me.cmdQD = New System.Windows.Forms.ToolStripButton
        Me.cmdPrintCanhBao = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintCanhBaoChiTietDoc = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintCanhBaoChiTietNgang = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintCanhBaoTongHop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintThoiHoc = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdPrintThoiHocLyDo = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintThoiHocChiTiet = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintThoiHocChiTietNgang = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdPrintThoiHocTongHop = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcel = New System.Windows.Forms.ToolStripDropDownButton
        Me.cmdExcelCanhBao = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExcelThoiHoc = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.labSoSV_Xet_thoi_hoc = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbNam_hoc = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbHoc_ky = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.optAllDeleteThoiHoc = New System.Windows.Forms.CheckBox
        Me.optAllAddThoiHoc = New System.Windows.Forms.CheckBox
        Me.lblSoSV_Da_thoi_hoc = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnAddThoiHoc = New System.Windows.Forms.Button
        Me.btnDelThoiHoc = New System.Windows.Forms.Button
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabCanhBao = New System.Windows.Forms.TabPage
        Me.grdViewDaCanhBao = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCTK1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBC_ky_xet1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hoc_ky = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Nam_hoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreateUserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.optAllDeleteCanhBao = New System.Windows.Forms.CheckBox
        Me.btnAddCanhBao = New System.Windows.Forms.Button
        Me.btnDelCanhBao = New System.Windows.Forms.Button
        Me.lblSoSV_Da_canh_bao = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.optAllAddCanhBao = New System.Windows.Forms.CheckBox
        Me.labSoSV_xet_canh_bao = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.grdViewXetCanhBao = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBCTK = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TBC_ky_xet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_so_tin_chi_no = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabXetThoiHoc = New System.Windows.Forms.TabPage
        Me.grdViewXetThoiHoc = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.optDSSVCanhBao = New System.Windows.Forms.RadioButton
        Me.optDSSVThoiHoc = New System.Windows.Forms.RadioButton
        Me.grdViewDaThoiHoc = New System.Windows.Forms.DataGridView
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdChiTiet_cb = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdNgang_cb = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.optXetTheoNam = New System.Windows.Forms.RadioButton
        Me.optXetTheoKy = New System.Windows.Forms.RadioButton
        Me.HeKhoaKhoaLop1 = New UniMark.HeKhoaKhoaLop
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabCanhBao.SuspendLayout()
        CType(Me.grdViewDaCanhBao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewXetCanhBao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabXetThoiHoc.SuspendLayout()
        CType(Me.grdViewXetThoiHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewDaThoiHoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdTong_hop, Me.cmdSearch, Me.cmdQD, Me.cmdPrintCanhBao, Me.cmdPrintThoiHoc, Me.cmdExcel, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdTong_hop
        '
        Me.cmdTong_hop.Image = Global.UniMark.My.Resources.Resources.Import
        resources.ApplyResources(Me.cmdTong_hop, "cmdTong_hop")
        Me.cmdTong_hop.Name = "cmdTong_hop"
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = Global.UniMark.My.Resources.Resources.search_pointer
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdQD
        '
        Me.cmdQD.Image = Global.UniMark.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdQD, "cmdQD")
        Me.cmdQD.Name = "cmdQD"
        '
        'cmdPrintCanhBao
        '
        Me.cmdPrintCanhBao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintCanhBaoChiTietDoc, Me.cmdPrintCanhBaoChiTietNgang, Me.cmdPrintCanhBaoTongHop})
        Me.cmdPrintCanhBao.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintCanhBao, "cmdPrintCanhBao")
        Me.cmdPrintCanhBao.Name = "cmdPrintCanhBao"
        '
        'cmdPrintCanhBaoChiTietDoc
        '
        Me.cmdPrintCanhBaoChiTietDoc.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintCanhBaoChiTietDoc.Name = "cmdPrintCanhBaoChiTietDoc"
        resources.ApplyResources(Me.cmdPrintCanhBaoChiTietDoc, "cmdPrintCanhBaoChiTietDoc")
        '
        'cmdPrintCanhBaoChiTietNgang
        '
        Me.cmdPrintCanhBaoChiTietNgang.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintCanhBaoChiTietNgang.Name = "cmdPrintCanhBaoChiTietNgang"
        resources.ApplyResources(Me.cmdPrintCanhBaoChiTietNgang, "cmdPrintCanhBaoChiTietNgang")
        '
        'cmdPrintCanhBaoTongHop
        '
        Me.cmdPrintCanhBaoTongHop.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintCanhBaoTongHop.Name = "cmdPrintCanhBaoTongHop"
        resources.ApplyResources(Me.cmdPrintCanhBaoTongHop, "cmdPrintCanhBaoTongHop")
        '
        'cmdPrintThoiHoc
        '
        Me.cmdPrintThoiHoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdPrintThoiHocLyDo, Me.cmdPrintThoiHocChiTiet, Me.cmdPrintThoiHocChiTietNgang, Me.cmdPrintThoiHocTongHop})
        Me.cmdPrintThoiHoc.Image = Global.UniMark.My.Resources.Resources.Print
        resources.ApplyResources(Me.cmdPrintThoiHoc, "cmdPrintThoiHoc")
        Me.cmdPrintThoiHoc.Name = "cmdPrintThoiHoc"
        '
        'cmdPrintThoiHocLyDo
        '
        Me.cmdPrintThoiHocLyDo.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThoiHocLyDo.Name = "cmdPrintThoiHocLyDo"
        resources.ApplyResources(Me.cmdPrintThoiHocLyDo, "cmdPrintThoiHocLyDo")
        '
        'cmdPrintThoiHocChiTiet
        '
        Me.cmdPrintThoiHocChiTiet.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThoiHocChiTiet.Name = "cmdPrintThoiHocChiTiet"
        resources.ApplyResources(Me.cmdPrintThoiHocChiTiet, "cmdPrintThoiHocChiTiet")
        '
        'cmdPrintThoiHocChiTietNgang
        '
        Me.cmdPrintThoiHocChiTietNgang.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThoiHocChiTietNgang.Name = "cmdPrintThoiHocChiTietNgang"
        resources.ApplyResources(Me.cmdPrintThoiHocChiTietNgang, "cmdPrintThoiHocChiTietNgang")
        '
        'cmdPrintThoiHocTongHop
        '
        Me.cmdPrintThoiHocTongHop.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdPrintThoiHocTongHop.Name = "cmdPrintThoiHocTongHop"
        resources.ApplyResources(Me.cmdPrintThoiHocTongHop, "cmdPrintThoiHocTongHop")
        '
        'cmdExcel
        '
        Me.cmdExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExcelCanhBao, Me.cmdExcelThoiHoc})
        Me.cmdExcel.Image = Global.UniMark.My.Resources.Resources.excel
        resources.ApplyResources(Me.cmdExcel, "cmdExcel")
        Me.cmdExcel.Name = "cmdExcel"
        '
        'cmdExcelCanhBao
        '
        Me.cmdExcelCanhBao.Image = Global.UniMark.My.Resources.Resources.excel
        Me.cmdExcelCanhBao.Name = "cmdExcelCanhBao"
        resources.ApplyResources(Me.cmdExcelCanhBao, "cmdExcelCanhBao")
        '
        'cmdExcelThoiHoc
        '
        Me.cmdExcelThoiHoc.Image = Global.UniMark.My.Resources.Resources.excel
        Me.cmdExcelThoiHoc.Name = "cmdExcelThoiHoc"
        resources.ApplyResources(Me.cmdExcelThoiHoc, "cmdExcelThoiHoc")
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'labSoSV_Xet_thoi_hoc
        '
        resources.ApplyResources(Me.labSoSV_Xet_thoi_hoc, "labSoSV_Xet_thoi_hoc")
        Me.labSoSV_Xet_thoi_hoc.BackColor = System.Drawing.Color.Transparent
        Me.labSoSV_Xet_thoi_hoc.Name = "labSoSV_Xet_thoi_hoc"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbNam_hoc
        '
        Me.cmbNam_hoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNam_hoc.Items.AddRange(New Object() {resources.GetString("cmbNam_hoc.Items"), resources.GetString("cmbNam_hoc.Items1"), resources.GetString("cmbNam_hoc.Items2")})
        resources.ApplyResources(Me.cmbNam_hoc, "cmbNam_hoc")
        Me.cmbNam_hoc.Name = "cmbNam_hoc"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbHoc_ky
        '
        Me.cmbHoc_ky.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHoc_ky.Items.AddRange(New Object() {resources.GetString("cmbHoc_ky.Items"), resources.GetString("cmbHoc_ky.Items1")})
        resources.ApplyResources(Me.cmbHoc_ky, "cmbHoc_ky")
        Me.cmbHoc_ky.Name = "cmbHoc_ky"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'optAllDeleteThoiHoc
        '
        Me.optAllDeleteThoiHoc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAllDeleteThoiHoc, "optAllDeleteThoiHoc")
        Me.optAllDeleteThoiHoc.Name = "optAllDeleteThoiHoc"
        Me.optAllDeleteThoiHoc.UseVisualStyleBackColor = False
        '
        'optAllAddThoiHoc
        '
        Me.optAllAddThoiHoc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAllAddThoiHoc, "optAllAddThoiHoc")
        Me.optAllAddThoiHoc.Name = "optAllAddThoiHoc"
        Me.optAllAddThoiHoc.UseVisualStyleBackColor = False
        '
        'lblSoSV_Da_thoi_hoc
        '
        resources.ApplyResources(Me.lblSoSV_Da_thoi_hoc, "lblSoSV_Da_thoi_hoc")
        Me.lblSoSV_Da_thoi_hoc.BackColor = System.Drawing.Color.Transparent
        Me.lblSoSV_Da_thoi_hoc.Name = "lblSoSV_Da_thoi_hoc"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'btnAddThoiHoc
        '
        resources.ApplyResources(Me.btnAddThoiHoc, "btnAddThoiHoc")
        Me.btnAddThoiHoc.BackColor = System.Drawing.Color.Transparent
        Me.btnAddThoiHoc.ForeColor = System.Drawing.Color.Brown
        Me.btnAddThoiHoc.Image = Global.UniMark.My.Resources.Resources.Add
        Me.btnAddThoiHoc.Name = "btnAddThoiHoc"
        Me.btnAddThoiHoc.UseVisualStyleBackColor = False
        '
        'btnDelThoiHoc
        '
        resources.ApplyResources(Me.btnDelThoiHoc, "btnDelThoiHoc")
        Me.btnDelThoiHoc.BackColor = System.Drawing.Color.Transparent
        Me.btnDelThoiHoc.ForeColor = System.Drawing.Color.Brown
        Me.btnDelThoiHoc.Image = Global.UniMark.My.Resources.Resources.Delete
        Me.btnDelThoiHoc.Name = "btnDelThoiHoc"
        Me.btnDelThoiHoc.UseVisualStyleBackColor = False
        '
        'TabControl
        '
        resources.ApplyResources(Me.TabControl, "TabControl")
        Me.TabControl.Controls.Add(Me.TabCanhBao)
        Me.TabControl.Controls.Add(Me.TabXetThoiHoc)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        '
        'TabCanhBao
        '
        Me.TabCanhBao.Controls.Add(Me.grdViewDaCanhBao)
        Me.TabCanhBao.Controls.Add(Me.optAllDeleteCanhBao)
        Me.TabCanhBao.Controls.Add(Me.btnAddCanhBao)
        Me.TabCanhBao.Controls.Add(Me.btnDelCanhBao)
        Me.TabCanhBao.Controls.Add(Me.lblSoSV_Da_canh_bao)
        Me.TabCanhBao.Controls.Add(Me.Label9)
        Me.TabCanhBao.Controls.Add(Me.optAllAddCanhBao)
        Me.TabCanhBao.Controls.Add(Me.labSoSV_xet_canh_bao)
        Me.TabCanhBao.Controls.Add(Me.Label8)
        Me.TabCanhBao.Controls.Add(Me.grdViewXetCanhBao)
        resources.ApplyResources(Me.TabCanhBao, "TabCanhBao")
        Me.TabCanhBao.Name = "TabCanhBao"
        Me.TabCanhBao.Tag = "1"
        Me.TabCanhBao.UseVisualStyleBackColor = True
        '
        'grdViewDaCanhBao
        '
        Me.grdViewDaCanhBao.AllowUserToAddRows = False
        Me.grdViewDaCanhBao.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDaCanhBao, "grdViewDaCanhBao")
        Me.grdViewDaCanhBao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDaCanhBao.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDaCanhBao.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdViewDaCanhBao.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn4, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.TBCTK1, Me.TBC_ky_xet1, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.Hoc_ky, Me.Nam_hoc, Me.CreateUserName, Me.CreateDate})
        Me.grdViewDaCanhBao.Name = "grdViewDaCanhBao"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDaCanhBao.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn4.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn4, "DataGridViewCheckBoxColumn4")
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn19.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn20.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn24.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn25.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "TBCTL"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N2"
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'TBCTK1
        '
        Me.TBCTK1.DataPropertyName = "TBCTK"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "N2"
        Me.TBCTK1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.TBCTK1, "TBCTK1")
        Me.TBCTK1.Name = "TBCTK1"
        '
        'TBC_ky_xet1
        '
        Me.TBC_ky_xet1.DataPropertyName = "TBC_ky_xet"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "N2"
        Me.TBC_ky_xet1.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.TBC_ky_xet1, "TBC_ky_xet1")
        Me.TBC_ky_xet1.Name = "TBC_ky_xet1"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "Tong_so_tin_chi_no"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "N1"
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "Nam_dao_tao"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DataGridViewTextBoxColumn29, "DataGridViewTextBoxColumn29")
        Me.DataGridViewTextBoxColumn29.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn30, "DataGridViewTextBoxColumn30")
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'Hoc_ky
        '
        Me.Hoc_ky.DataPropertyName = "Hoc_ky"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Hoc_ky.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Hoc_ky, "Hoc_ky")
        Me.Hoc_ky.Name = "Hoc_ky"
        '
        'Nam_hoc
        '
        Me.Nam_hoc.DataPropertyName = "Nam_hoc"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Nam_hoc.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Nam_hoc, "Nam_hoc")
        Me.Nam_hoc.Name = "Nam_hoc"
        '
        'CreateUserName
        '
        Me.CreateUserName.DataPropertyName = "CreateUserName"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreateUserName.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.CreateUserName, "CreateUserName")
        Me.CreateUserName.Name = "CreateUserName"
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreateDate.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        '
        'optAllDeleteCanhBao
        '
        Me.optAllDeleteCanhBao.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAllDeleteCanhBao, "optAllDeleteCanhBao")
        Me.optAllDeleteCanhBao.Name = "optAllDeleteCanhBao"
        Me.optAllDeleteCanhBao.UseVisualStyleBackColor = False
        '
        'btnAddCanhBao
        '
        resources.ApplyResources(Me.btnAddCanhBao, "btnAddCanhBao")
        Me.btnAddCanhBao.BackColor = System.Drawing.Color.Transparent
        Me.btnAddCanhBao.ForeColor = System.Drawing.Color.Brown
        Me.btnAddCanhBao.Image = Global.UniMark.My.Resources.Resources.Add
        Me.btnAddCanhBao.Name = "btnAddCanhBao"
        Me.btnAddCanhBao.UseVisualStyleBackColor = False
        '
        'btnDelCanhBao
        '
        resources.ApplyResources(Me.btnDelCanhBao, "btnDelCanhBao")
        Me.btnDelCanhBao.BackColor = System.Drawing.Color.Transparent
        Me.btnDelCanhBao.ForeColor = System.Drawing.Color.Brown
        Me.btnDelCanhBao.Image = Global.UniMark.My.Resources.Resources.Delete
        Me.btnDelCanhBao.Name = "btnDelCanhBao"
        Me.btnDelCanhBao.UseVisualStyleBackColor = False
        '
        'lblSoSV_Da_canh_bao
        '
        resources.ApplyResources(Me.lblSoSV_Da_canh_bao, "lblSoSV_Da_canh_bao")
        Me.lblSoSV_Da_canh_bao.BackColor = System.Drawing.Color.Transparent
        Me.lblSoSV_Da_canh_bao.Name = "lblSoSV_Da_canh_bao"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'optAllAddCanhBao
        '
        Me.optAllAddCanhBao.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optAllAddCanhBao, "optAllAddCanhBao")
        Me.optAllAddCanhBao.Name = "optAllAddCanhBao"
        Me.optAllAddCanhBao.UseVisualStyleBackColor = False
        '
        'labSoSV_xet_canh_bao
        '
        resources.ApplyResources(Me.labSoSV_xet_canh_bao, "labSoSV_xet_canh_bao")
        Me.labSoSV_xet_canh_bao.BackColor = System.Drawing.Color.Transparent
        Me.labSoSV_xet_canh_bao.Name = "labSoSV_xet_canh_bao"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'grdViewXetCanhBao
        '
        Me.grdViewXetCanhBao.AllowUserToAddRows = False
        Me.grdViewXetCanhBao.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewXetCanhBao, "grdViewXetCanhBao")
        Me.grdViewXetCanhBao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewXetCanhBao.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewXetCanhBao.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.grdViewXetCanhBao.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn21, Me.TBCTK, Me.TBC_ky_xet, Me.Tong_so_tin_chi_no, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23})
        Me.grdViewXetCanhBao.Name = "grdViewXetCanhBao"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewXetCanhBao.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn3, "DataGridViewCheckBoxColumn3")
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn15.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn16.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn17.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn18.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "TBCTL"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'TBCTK
        '
        Me.TBCTK.DataPropertyName = "TBCTK"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.TBCTK.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.TBCTK, "TBCTK")
        Me.TBCTK.Name = "TBCTK"
        '
        'TBC_ky_xet
        '
        Me.TBC_ky_xet.DataPropertyName = "TBC_ky_xet"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.TBC_ky_xet.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.TBC_ky_xet, "TBC_ky_xet")
        Me.TBC_ky_xet.Name = "TBC_ky_xet"
        '
        'Tong_so_tin_chi_no
        '
        Me.Tong_so_tin_chi_no.DataPropertyName = "Tong_so_tin_chi_no"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.Format = "N1"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.Tong_so_tin_chi_no.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Tong_so_tin_chi_no, "Tong_so_tin_chi_no")
        Me.Tong_so_tin_chi_no.Name = "Tong_so_tin_chi_no"
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "Nam_dao_tao"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        Me.DataGridViewTextBoxColumn22.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'TabXetThoiHoc
        '
        Me.TabXetThoiHoc.Controls.Add(Me.grdViewXetThoiHoc)
        Me.TabXetThoiHoc.Controls.Add(Me.optDSSVCanhBao)
        Me.TabXetThoiHoc.Controls.Add(Me.optDSSVThoiHoc)
        Me.TabXetThoiHoc.Controls.Add(Me.grdViewDaThoiHoc)
        Me.TabXetThoiHoc.Controls.Add(Me.Label4)
        Me.TabXetThoiHoc.Controls.Add(Me.labSoSV_Xet_thoi_hoc)
        Me.TabXetThoiHoc.Controls.Add(Me.optAllAddThoiHoc)
        Me.TabXetThoiHoc.Controls.Add(Me.optAllDeleteThoiHoc)
        Me.TabXetThoiHoc.Controls.Add(Me.btnAddThoiHoc)
        Me.TabXetThoiHoc.Controls.Add(Me.btnDelThoiHoc)
        Me.TabXetThoiHoc.Controls.Add(Me.Label6)
        Me.TabXetThoiHoc.Controls.Add(Me.lblSoSV_Da_thoi_hoc)
        resources.ApplyResources(Me.TabXetThoiHoc, "TabXetThoiHoc")
        Me.TabXetThoiHoc.Name = "TabXetThoiHoc"
        Me.TabXetThoiHoc.Tag = "2"
        Me.TabXetThoiHoc.UseVisualStyleBackColor = True
        '
        'grdViewXetThoiHoc
        '
        Me.grdViewXetThoiHoc.AllowUserToAddRows = False
        Me.grdViewXetThoiHoc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewXetThoiHoc, "grdViewXetThoiHoc")
        Me.grdViewXetThoiHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewXetThoiHoc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewXetThoiHoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.grdViewXetThoiHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        Me.grdViewXetThoiHoc.Name = "grdViewXetThoiHoc"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewXetThoiHoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn4.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Hoc_ky"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "Nam_hoc"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'optDSSVCanhBao
        '
        resources.ApplyResources(Me.optDSSVCanhBao, "optDSSVCanhBao")
        Me.optDSSVCanhBao.Name = "optDSSVCanhBao"
        Me.optDSSVCanhBao.UseVisualStyleBackColor = True
        '
        'optDSSVThoiHoc
        '
        resources.ApplyResources(Me.optDSSVThoiHoc, "optDSSVThoiHoc")
        Me.optDSSVThoiHoc.Checked = True
        Me.optDSSVThoiHoc.Name = "optDSSVThoiHoc"
        Me.optDSSVThoiHoc.TabStop = True
        Me.optDSSVThoiHoc.UseVisualStyleBackColor = True
        '
        'grdViewDaThoiHoc
        '
        Me.grdViewDaThoiHoc.AllowUserToAddRows = False
        Me.grdViewDaThoiHoc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDaThoiHoc, "grdViewDaThoiHoc")
        Me.grdViewDaThoiHoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDaThoiHoc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDaThoiHoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.grdViewDaThoiHoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34})
        Me.grdViewDaThoiHoc.Name = "grdViewDaThoiHoc"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Arial", 10.0!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdViewDaThoiHoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "Chon"
        Me.DataGridViewCheckBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Ma_sv"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn5.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Ho_ten"
        Me.DataGridViewTextBoxColumn6.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Ngay_sinh"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Format = "dd/MM/yyyy"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn7.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Ten_lop"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn8.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Ly_do"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "Hoc_ky"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn31, "DataGridViewTextBoxColumn31")
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "Nam_hoc"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn32, "DataGridViewTextBoxColumn32")
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "CreateUserName"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn33, "DataGridViewTextBoxColumn33")
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn34, "DataGridViewTextBoxColumn34")
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        '
        'cmdChiTiet_cb
        '
        Me.cmdChiTiet_cb.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdChiTiet_cb.Name = "cmdChiTiet_cb"
        resources.ApplyResources(Me.cmdChiTiet_cb, "cmdChiTiet_cb")
        '
        'cmdNgang_cb
        '
        Me.cmdNgang_cb.Image = Global.UniMark.My.Resources.Resources.Print
        Me.cmdNgang_cb.Name = "cmdNgang_cb"
        resources.ApplyResources(Me.cmdNgang_cb, "cmdNgang_cb")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = Global.UniMark.My.Resources.Resources.Print
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = Global.UniMark.My.Resources.Resources.Print
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'optXetTheoNam
        '
        Me.optXetTheoNam.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.optXetTheoNam, "optXetTheoNam")
        Me.optXetTheoNam.Name = "optXetTheoNam"
        Me.optXetTheoNam.UseVisualStyleBackColor = False
        '
        'optXetTheoKy
        '
        Me.optXetTheoKy.BackColor = System.Drawing.Color.Transparent
        Me.optXetTheoKy.Checked = True
        resources.ApplyResources(Me.optXetTheoKy, "optXetTheoKy")
        Me.optXetTheoKy.Name = "optXetTheoKy"
        Me.optXetTheoKy.TabStop = True
        Me.optXetTheoKy.UseVisualStyleBackColor = False
        '
        'HeKhoaKhoaLop1
        '
        resources.ApplyResources(Me.HeKhoaKhoaLop1, "HeKhoaKhoaLop1")
        Me.HeKhoaKhoaLop1.BackColor = System.Drawing.Color.Transparent
        Me.HeKhoaKhoaLop1.dtLop = Nothing
        Me.HeKhoaKhoaLop1.Name = "HeKhoaKhoaLop1"
        '
        'frmXetCanhBaoTinChi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.optXetTheoNam)
        Me.Controls.Add(Me.optXetTheoKy)
        Me.Controls.Add(Me.HeKhoaKhoaLop1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbNam_hoc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbHoc_ky)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TabControl)
        Me.KeyPreview = True
        Me.Name = "frmXetCanhBaoTinChi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabCanhBao.ResumeLayout(False)
        CType(Me.grdViewDaCanhBao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewXetCanhBao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabXetThoiHoc.ResumeLayout(False)
        Me.TabXetThoiHoc.PerformLayout()
        CType(Me.grdViewXetThoiHoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewDaThoiHoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents labSoSV_Xet_thoi_hoc As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbHoc_ky As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnAddThoiHoc As System.Windows.Forms.Button
    Friend WithEvents btnDelThoiHoc As System.Windows.Forms.Button
    Friend WithEvents optAllDeleteThoiHoc As System.Windows.Forms.CheckBox
    Friend WithEvents optAllAddThoiHoc As System.Windows.Forms.CheckBox
    Friend WithEvents lblSoSV_Da_thoi_hoc As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintThoiHoc As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintThoiHocLyDo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThoiHocChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThoiHocChiTietNgang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExcel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdExcelCanhBao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabCanhBao As System.Windows.Forms.TabPage
    Friend WithEvents TabXetThoiHoc As System.Windows.Forms.TabPage
    Friend WithEvents HeKhoaKhoaLop1 As UniMark.HeKhoaKhoaLop
    Friend WithEvents grdViewXetCanhBao As System.Windows.Forms.DataGridView
    Friend WithEvents optAllAddCanhBao As System.Windows.Forms.CheckBox
    Friend WithEvents labSoSV_xet_canh_bao As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents optAllDeleteCanhBao As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddCanhBao As System.Windows.Forms.Button
    Friend WithEvents btnDelCanhBao As System.Windows.Forms.Button
    Friend WithEvents lblSoSV_Da_canh_bao As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdTong_hop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdChiTiet_cb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdNgang_cb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintCanhBao As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintCanhBaoChiTietDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintCanhBaoChiTietNgang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdQD As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExcelThoiHoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdViewDaCanhBao As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewDaThoiHoc As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCTK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBC_ky_xet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_so_tin_chi_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCTK1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBC_ky_xet1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents optXetTheoNam As System.Windows.Forms.RadioButton
    Friend WithEvents optXetTheoKy As System.Windows.Forms.RadioButton
    Friend WithEvents optDSSVCanhBao As System.Windows.Forms.RadioButton
    Friend WithEvents optDSSVThoiHoc As System.Windows.Forms.RadioButton
    Friend WithEvents grdViewXetThoiHoc As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPrintCanhBaoTongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintThoiHocTongHop As System.Windows.Forms.ToolStripMenuItem
End Class
