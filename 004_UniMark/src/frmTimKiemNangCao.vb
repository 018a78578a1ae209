Imports GarviLin.BLL.Business
''' <summary>Advanced search: students of the classes picked in the tree, by code, name and sex together.</summary>
Public Class frmTimKiemNangCao
    Inherits Form
    Friend WithEvents trvLop As New TreeViewLop
    Friend WithEvents txtMa_sv As New TextBox
    Friend WithEvents txtHo_ten As New TextBox
    Friend WithEvents cmbGioi_tinh As New ComboBox
    Friend WithEvents cmdSearch As New Button
    Friend WithEvents grdViewSinhVien As New DataGridView

    Public Sub New()
        Me.Name = "frmTimKiemNangCao"
        Me.Text = "Tìm kiếm nâng cao"
        Me.ClientSize = New Size(900, 520)
        trvLop.Name = "trvLop" : trvLop.Dock = DockStyle.Left : trvLop.Width = 260
        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 34}
        txtMa_sv.Name = "txtMa_sv" : txtHo_ten.Name = "txtHo_ten" : cmbGioi_tinh.Name = "cmbGioi_tinh"
        Dim x As Integer = 6
        ' Each triple holds a caption, a control and a width. The label sits at x, the control at
        ' x + 60, and the next x is the control's left edge plus its width plus 8. Traced: 6 →
        ' code box at 66, then 184 → name box at 244, then 412 → sex combo at 472, leaving x = 560
        ' for the search button.
        For Each c As Object() In New Object()() {New Object() {My.Resources.Ma_sv, txtMa_sv, 110}, New Object() {My.Resources.Ho_ten, txtHo_ten, 160}, New Object() {My.Resources.Gioi_tinh, cmbGioi_tinh, 80}}
            Dim l As New Label With {.Text = c(0), .AutoSize = True}
            l.Location = New Point(x, 10)
            x += 60
            CType(c(1), Control).SetBounds(x, 7, c(2), 21)
            x += c(2) + 8
            pnl.Controls.AddRange(New Control() {l, c(1)})
        Next
        cmbGioi_tinh.DropDownStyle = ComboBoxStyle.DropDownList
        ' The blank item sits at index 0, so SelectedIndex - 1 sends -1 for blank, 0 for Nam and 1
        ' for Nữ. Before any choice SelectedIndex is -1, so -2 is sent.
        cmbGioi_tinh.Items.AddRange(New Object() {"", "Nam", "Nữ"})
        cmdSearch.Name = "cmdSearch" : cmdSearch.Text = "Tìm" : cmdSearch.SetBounds(x, 5, 80, 25)
        pnl.Controls.Add(cmdSearch)
        grdViewSinhVien.Name = "grdViewSinhVien"
        grdViewSinhVien.Dock = DockStyle.Fill
        grdViewSinhVien.ReadOnly = True
        grdViewSinhVien.AllowUserToAddRows = False
        ' Docking runs from the last added control, so the tree takes the left edge first. The
        ' panel then spans the top of the remaining area, and the grid fills the rest.
        Me.Controls.AddRange(New Control() {grdViewSinhVien, pnl, trvLop})
        Me.AcceptButton = cmdSearch
    End Sub

    Private Sub frmTimKiemNangCao_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        trvLop.Load_TreeView()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        Try
            ' If(a, b) falls back to the user's class list only when the tree returns Nothing. An
            ' empty string from the tree is passed as it is.
            Dim dsID_lop As String = If(trvLop.ID_lop_list, gobjUser.dsID_lop_sql)
            grdViewSinhVien.DataSource = New HoSo_BLL().TimKiem_SinhVien(txtMa_sv.Text, txtHo_ten.Text, dsID_lop, cmbGioi_tinh.SelectedIndex - 1).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
