Imports GarviLin.BLL.Business
''' <summary>Simple search: the students whose code or name holds the text typed; double click opens the student's marks.</summary>
Public Class frmTimKiemDonGian
    Inherits Form
    Friend WithEvents txtTu_khoa As New TextBox
    Friend WithEvents cmdSearch As New Button
    Friend WithEvents grdViewSinhVien As New DataGridView

    Public Sub New()
        Me.Name = "frmTimKiemDonGian"
        Me.Text = "Tìm kiếm đơn giản"
        Me.ClientSize = New Size(760, 480)
        Dim pnl As New Panel With {.Dock = DockStyle.Top, .Height = 34}
        Dim l As New Label With {.Text = "Mã hoặc tên"}
        l.SetBounds(8, 10, 90, 20)
        txtTu_khoa.Name = "txtTu_khoa" : txtTu_khoa.SetBounds(100, 7, 400, 21)
        cmdSearch.Name = "cmdSearch" : cmdSearch.Text = "Tìm" : cmdSearch.SetBounds(510, 5, 90, 25)
        pnl.Controls.AddRange(New Control() {l, txtTu_khoa, cmdSearch})
        grdViewSinhVien.Name = "grdViewSinhVien"
        grdViewSinhVien.Dock = DockStyle.Fill
        grdViewSinhVien.ReadOnly = True
        grdViewSinhVien.AllowUserToAddRows = False
        grdViewSinhVien.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Controls.AddRange(New Control() {grdViewSinhVien, pnl})
        ' Pressing Enter in the text box runs the search.
        Me.AcceptButton = cmdSearch
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        Try
            Dim cls As New HoSo_BLL
            ' The first call treats the typed text as a code with the name left empty. The next
            ' call treats it as a name. The fourth argument is -1, the value the advanced search
            ' sends for its blank sex choice.
            Dim dt As DataTable = cls.TimKiem_SinhVien(txtTu_khoa.Text, "", gobjUser.dsID_lop_sql, -1)
            ' Merge appends the name matches to the code matches. A student found by both can
            ' appear twice.
            dt.Merge(cls.TimKiem_SinhVien("", txtTu_khoa.Text, gobjUser.dsID_lop_sql, -1))
            ' ToTable(True) keeps one row for each set of identical values across all columns, so
            ' a student returned by both queries is shown once.
            grdViewSinhVien.DataSource = New DataView(dt).ToTable(True).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewSinhVien_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdViewSinhVien.DoubleClick
        If grdViewSinhVien.CurrentRow Is Nothing Then Exit Sub
        ' The code is typed into the new form after Show, so it arrives after that form has
        ' loaded. The results must have a Ma_sv column, or the cell lookup throws.
        Dim frm As New frmThongTinDiemChiTietSinhVien
        frm.MdiParent = Me.MdiParent
        frm.Show()
        frm.txtMa_sv.Text = grdViewSinhVien.CurrentRow.Cells("Ma_sv").Value.ToString
    End Sub
End Class
