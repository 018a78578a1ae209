Imports GarviLin.BLL.Business
''' <summary>Prints the certificates granted to the students of the classes picked in the tree: the ticked ones, or all, as report ChungChiSinhVien.</summary>
Public Class frmInChungChiSinhVien
    Inherits Form
    Friend WithEvents trvLop As New TreeViewLop
    Friend WithEvents grdViewChungChi As New DataGridView
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdPrint As New ToolStripButton("In")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Text = "In chứng chỉ sinh viên"
        Me.ClientSize = New Size(900, 520)
        cmdPrint.Name = "cmdPrint" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdPrint, cmdClose})
        trvLop.Name = "trvLop" : trvLop.Dock = DockStyle.Left : trvLop.Width = 260
        grdViewChungChi.Name = "grdViewChungChi"
        grdViewChungChi.Dock = DockStyle.Fill
        grdViewChungChi.AutoGenerateColumns = False
        grdViewChungChi.AllowUserToAddRows = False
        ' The check box maps the data's Chon values 1 and 0 to ticked and unticked.
        grdViewChungChi.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Chon", .DataPropertyName = "Chon", .HeaderText = My.Resources.Chon, .Width = 50, .TrueValue = 1, .FalseValue = 0})
        ' Each pair is data column and caption; all of these columns are read-only.
        For Each c As String() In New String()() {New String() {"Ma_sv", My.Resources.Ma_sv}, New String() {"Ho_ten", My.Resources.Ho_ten}, New String() {"Ten_lop", My.Resources.Ten_lop},
                                                  New String() {"Loai_chung_chi", "Chứng chỉ"}, New String() {"Xep_hang", My.Resources.Xep_hang}, New String() {"Nam_hoc", My.Resources.Nam_hoc}}
            grdViewChungChi.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .HeaderText = c(1), .ReadOnly = True})
        Next
        Me.Controls.AddRange(New Control() {grdViewChungChi, trvLop, ToolStrip1})
    End Sub

    Private Sub frmInChungChiSinhVien_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        trvLop.Load_TreeView()
    End Sub

    Private Sub Reload() Handles trvLop.TreeNodeSelected_
        ' Nothing is loaded until the tree gives a class list.
        If trvLop.ID_lop_list Is Nothing Then Exit Sub
        grdViewChungChi.DataSource = New LoaiChungChiDanhSachMon_BLL().Load_Danhsach_Chungchi_List(trvLop.ID_lop_list).DefaultView
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        If grdViewChungChi.DataSource Is Nothing Then Exit Sub
        ' Commits a check box still being edited so its tick reaches the data before the
        ' selection.
        grdViewChungChi.EndEdit()
        ' ToTable copies the view's rows, so the original bound table is not changed by what
        ' follows.
        Dim dt As DataTable = CType(grdViewChungChi.DataSource, DataView).ToTable()
        ' If any rows are ticked only they are printed, otherwise the whole list is: e.g. 2 ticked
        ' of 30 prints 2, none ticked prints 30.
        Dim chon() As DataRow = dt.Select("Chon = 1")
        If chon.Length > 0 Then dt = chon.CopyToDataTable()
        Dim frm As New frmReportView
        ' The report is named ChungChiSinhVien, with the data, a title and the tree's Tieu_de as
        ' subtitle.
        frm.ShowDialog("ChungChiSinhVien", dt, "CHỨNG CHỈ", trvLop.Tieu_de)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
