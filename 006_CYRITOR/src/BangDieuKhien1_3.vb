Imports GarviLin.BLL.Business
''' <summary>Dashboard panel: Cán bộ theo độ tuổi.</summary>
Public Class BangDieuKhien1_3
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents GroupBox1 As New GroupBox With {.Dock = DockStyle.Fill, .Text = "Cán bộ theo độ tuổi", .ForeColor = Color.Gray}
    Friend WithEvents grdViewDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        GroupBox1.Controls.Add(grdViewDanhSach)
        Me.Controls.Add(GroupBox1)
    End Sub

    Private Sub BangDieuKhien1_3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim dt As DataTable = New BaoCaoThongKe_BLL().BaoCao_PhongBan_SoLuong_TheoDoTuoi_Load_list()
            ' A second table turns the per-department columns into one row per age band, which is
            ' the shape the grid shows.
            Dim tk As New DataTable
            tk.Columns.Add("Do_tuoi")
            tk.Columns.Add("So_luong", GetType(Integer))
            ' Each entry holds a source column name and the label for its band, separated by '|'.
            For Each c As String In New String() {"So_luong_tuoi_duoi_30|Đến 30", "So_luong_tuoi_31_40|31 - 40", "So_luong_tuoi_41_50|41 - 50", "So_luong_tuoi_51_60|51 - 60", "Do_tuoi_tren_nghi_huu|Trên 60"}
                Dim s() As String = c.Split("|"c)
                ' An empty filter sums the column over every department, so 4 and 6 under-30 staff
                ' give 10 for "Đến 30". An empty result gives 0 rather than the DBNull that SUM
                ' over no rows would return.
                tk.Rows.Add(s(1), If(dt.Rows.Count = 0, 0, dt.Compute("SUM(" & s(0) & ")", "")))
            Next
            grdViewDanhSach.DataSource = tk.DefaultView
            grdViewDanhSach.Columns("Do_tuoi").HeaderText = "Độ tuổi"
            grdViewDanhSach.Columns("So_luong").HeaderText = "Số lượng"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
