Imports GarviLin.BLL.Business
''' <summary>Dashboard panel: Cán bộ nữ, đảng viên theo phòng ban.</summary>
Public Class BangDieuKhien1_2
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents GroupBox1 As New GroupBox With {.Dock = DockStyle.Fill, .Text = "Cán bộ nữ, đảng viên theo phòng ban", .ForeColor = Color.Gray}
    Friend WithEvents grdViewDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        GroupBox1.Controls.Add(grdViewDanhSach)
        Me.Controls.Add(GroupBox1)
    End Sub

    Private Sub BangDieuKhien1_2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' One BLL instance runs three queries. The per-department list is the base table, and
            ' the other two results are summed into it, one department at a time.
            Dim bll As New BaoCaoThongKe_BLL
            Dim dt As DataTable = bll.BaoCao_DanhSach_PhongBan_SoLuong_ChatLuong_CongChuc_Load_list()
            Dim dtNu As DataTable = bll.BaoCao_PhongBan_SoLuong_TheoGioiTinh_Load_list()
            Dim dtDang As DataTable = bll.BaoCao_PhongBan_SoLuong_TheoDangVien_Load_list()
            ' The new Integer columns allow nulls. Compute returns DBNull when no row matches, so
            ' a department missing from the gender or party result shows an empty cell, not 0.
            dt.Columns.Add("So_luong_nu", GetType(Integer))
            dt.Columns.Add("So_luong_dang_vien", GetType(Integer))
            For Each dr As DataRow In dt.Rows
                ' The filter is built from the row's department id. For example, ID_phong_ban = 7
                ' with two rows of 3 and 2 in dtNu gives 5.
                dr("So_luong_nu") = dtNu.Compute("SUM(So_luong_nu)", "ID_phong_ban = " & dr("ID_phong_ban").ToString)
                dr("So_luong_dang_vien") = dtDang.Compute("SUM(So_luong_dang_vien)", "ID_phong_ban = " & dr("ID_phong_ban").ToString)
            Next
            ' The id is hidden only after the loop, which still reads it to build each filter.
            dt.Columns("ID_phong_ban").ColumnMapping = MappingType.Hidden
            grdViewDanhSach.DataSource = dt.DefaultView
            grdViewDanhSach.Columns("Ten_phong_ban").HeaderText = "Phòng ban"
            grdViewDanhSach.Columns("Tong_so").HeaderText = "Tổng số"
            grdViewDanhSach.Columns("So_luong_nu").HeaderText = "Nữ"
            grdViewDanhSach.Columns("So_luong_dang_vien").HeaderText = "Đảng viên"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
