Imports GarviLin.BLL.Business
''' <summary>
''' The suspension and dismissal decisions on the students of the classes picked in the tree: Thêm
''' makes a new one, Xoá removes the current one, In prints the list as report QuyetDinhThoiHoc.
''' </summary>
Public Class frmQuyetDinhThoiHocList
    Inherits Form
    ''' <summary>
    ''' Loading the list and deleting a decision both go through this instance.
    ''' </summary>
    Private mBLL As New DanhSachXetLenLop_BLL

    Friend WithEvents trvLop As New TreeViewLop
    Friend WithEvents grdViewQuyetDinh As New DataGridView
    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents cmdAdd As New ToolStripButton("Thêm")
    Friend WithEvents cmdDelete As New ToolStripButton("Xoá")
    Friend WithEvents cmdPrint As New ToolStripButton("In")
    Friend WithEvents cmdClose As New ToolStripButton("Đóng")

    Public Sub New()
        Me.Name = "frmQuyetDinhThoiHocList"
        Me.Text = "Quyết định thôi học"
        Me.ClientSize = New Size(900, 520)
        cmdAdd.Name = "cmdAdd" : cmdDelete.Name = "cmdDelete" : cmdPrint.Name = "cmdPrint" : cmdClose.Name = "cmdClose"
        ToolStrip1.Items.AddRange(New ToolStripItem() {cmdAdd, cmdDelete, cmdPrint, cmdClose})
        ' The tree takes a fixed 260 px strip on the left.
        trvLop.Name = "trvLop" : trvLop.Dock = DockStyle.Left : trvLop.Width = 260
        grdViewQuyetDinh.Name = "grdViewQuyetDinh"
        grdViewQuyetDinh.Dock = DockStyle.Fill
        grdViewQuyetDinh.AutoGenerateColumns = False
        grdViewQuyetDinh.AllowUserToAddRows = False
        grdViewQuyetDinh.ReadOnly = True
        grdViewQuyetDinh.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Each pair is a column name and its header. The name is also the DataPropertyName, so the
        ' table from Load_QuyetDinhThoiHoc_List must use these column names.
        For Each c As String() In New String()() {New String() {"Ma_sv", My.Resources.Ma_sv}, New String() {"Ho_ten", My.Resources.Ho_ten}, New String() {"Ten_lop", My.Resources.Ten_lop},
                                                  New String() {"Ten_loai", "Loại"}, New String() {"So_qd", "Số quyết định"}, New String() {"Ngay_qd", "Ngày quyết định"}, New String() {"Noi_dung", My.Resources.Noi_dung}}
            grdViewQuyetDinh.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .HeaderText = c(1)})
        Next
        ' The toolstrip is last, so it is docked first across the top. The tree then takes the
        ' left side, and the grid fills the rest.
        Me.Controls.AddRange(New Control() {grdViewQuyetDinh, trvLop, ToolStrip1})
    End Sub

    Private Sub frmQuyetDinhThoiHocList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The add and delete buttons go in the second and fourth slots.
        SetQuyenTruyCap(Nothing, cmdAdd, Nothing, cmdDelete)
        ' The grid stays empty until a tree node is selected and raises TreeNodeSelected_.
        trvLop.Load_TreeView()
    End Sub

    Private Sub Reload() Handles trvLop.TreeNodeSelected_
        ' Without a class list, the grid keeps whatever it showed before.
        If trvLop.ID_lop_list Is Nothing Then Exit Sub
        grdViewQuyetDinh.DataSource = mBLL.Load_QuyetDinhThoiHoc_List(trvLop.ID_lop_list).DefaultView
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Dim frm As New frmQuyetDinhThoiHoc
        ' These decision types fill the dialog's combo, whose SelectedValue is read as the Loai_QD
        ' number: 1 "Ngừng học" and 2 "Thôi học".
        Dim dt As New DataTable
        dt.Columns.Add("Loai_QD", GetType(Integer))
        dt.Columns.Add("Ten_loai", GetType(String))
        dt.Rows.Add(1, "Ngừng học")
        dt.Rows.Add(2, "Thôi học")
        FillCombo(frm.cmbLoai_qd, dt)
        ' The two-argument If uses the tree's class list, or the user's own list when the tree
        ' gives Nothing.
        frm.mID_lops = If(trvLop.ID_lop_list, gobjUser.dsID_lop_sql)
        ' An empty table with no columns makes the dialog build its list schema from the first
        ' student added.
        frm.ShowDialog(New DataView(New DataTable))
        ' Tag is 1 only after the dialog saved. Closing without saving leaves 0 and skips the
        ' reload.
        If frm.Tag = 1 Then Reload()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        If grdViewQuyetDinh.CurrentRow Is Nothing Then Exit Sub
        ' The grid is bound to the DataView, so CurrentRow.Index picks the same row of the view.
        Dim r As DataRowView = CType(grdViewQuyetDinh.DataSource, DataView)(grdViewQuyetDinh.CurrentRow.Index)
        If Thongbao("Bạn có muốn xóa quyết định này không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
            ' ID_qd is not a grid column but is read from the row behind it.
            mBLL.Delete_QuyetDinhThoiHoc(r("ID_qd"))
            Reload()
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        ' DataSource is Nothing until a class has been picked and loaded.
        If grdViewQuyetDinh.DataSource Is Nothing Then Exit Sub
        Dim frm As New frmReportView
        ' ToTable snapshots the rows in the view's current order. The report is QuyetDinhThoiHoc,
        ' with a fixed heading and the tree's Tieu_de as the second title.
        frm.ShowDialog("QuyetDinhThoiHoc", CType(grdViewQuyetDinh.DataSource, DataView).ToTable(), "QUYẾT ĐỊNH THÔI HỌC", trvLop.Tieu_de)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
