<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNhapKhauDuLieu
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdOpen = New System.Windows.Forms.ToolStripButton("Mở file Excel", My.Resources.Resources.Excel)
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton("Nhập dữ liệu", My.Resources.Resources.Import)
        Me.cmdClose = New System.Windows.Forms.ToolStripButton("Đóng", My.Resources.Resources.Close)
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Dim pnlDieuKien As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Top, .Height = 36}
        Me.cmbLoaiDuLieu = New System.Windows.Forms.ComboBox()
        Me.lblBang_tinh = New System.Windows.Forms.Label()
        Me.cmbChonSheet = New System.Windows.Forms.ComboBox()
        Me.cmbFont = New System.Windows.Forms.ComboBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.grdView = New System.Windows.Forms.DataGridView()
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdOpen, Me.cmdUpdate, Me.cmdClose})
        Me.ToolStrip.Name = "ToolStrip"
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdClose.Name = "cmdClose"
        Me.dlgOpenFile.Filter = "Excel (*.xlsx)|*.xlsx|Excel 97-2003 (*.xls)|*.xls"
        Me.cmbLoaiDuLieu.Name = "cmbLoaiDuLieu"
        Me.cmbLoaiDuLieu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLoaiDuLieu.Width = 260
        Me.cmbLoaiDuLieu.Items.AddRange(New Object() {"Hồ sơ chính", "Hồ sơ chính trị", "Quan hệ gia đình", "Tuyển dụng", "Hợp đồng", _
            "Lương hiện tại", "Quá trình lương", "Quá trình phụ cấp", "Phụ cấp thâm niên nghề", "Quá trình bảo hiểm", "Công tác trong nước", _
            "Công tác nước ngoài", "Đại biểu Quốc hội - HĐND", "Bổ nhiệm chức vụ", "Chức vụ Đảng - đoàn thể", "Miễn nhiệm chức vụ", _
            "Đào tạo chuyên môn", "Đào tạo bồi dưỡng", "Khen thưởng", "Kỷ luật", "Đề tài nghiên cứu", "Sách đã xuất bản", "Phụ cấp hiện tại"})
        Me.lblBang_tinh.Name = "lblBang_tinh"
        Me.lblBang_tinh.Text = "Bảng tính:"
        Me.lblBang_tinh.AutoSize = True
        Me.cmbChonSheet.Name = "cmbChonSheet"
        Me.cmbChonSheet.Width = 180
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Text = "Loại dữ liệu:"
        Me.LinkLabel1.AutoSize = True
        Me.grdView.Name = "grdView"
        Me.grdView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdView.AllowUserToAddRows = False
        pnlDieuKien.Controls.AddRange(New System.Windows.Forms.Control() {Me.LinkLabel1, Me.cmbLoaiDuLieu, Me.lblBang_tinh, Me.cmbChonSheet, Me.cmbFont})
        Me.Controls.Add(Me.grdView)
        Me.Controls.Add(pnlDieuKien)
        Me.Controls.Add(Me.ToolStrip)
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Name = "frmNhapKhauDuLieu"
        Me.Text = "Nhập khẩu dữ liệu từ Excel"
    End Sub
End Class
