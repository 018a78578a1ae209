Imports GarviLin.BLL.Business
''' <summary>Dashboard panel: Số lượng cán bộ theo phòng ban.</summary>
Public Class BangDieuKhien1_1
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents GroupBox1 As New GroupBox With {.Dock = DockStyle.Fill, .Text = "Số lượng cán bộ theo phòng ban", .ForeColor = Color.Gray}
    Friend WithEvents grdViewDanhSach As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    ''' <summary>
    ''' The constructor places the grid inside the group box, and both fill the control, so the grid
    ''' takes the whole panel.
    ''' </summary>
    Public Sub New()
        GroupBox1.Controls.Add(grdViewDanhSach)
        Me.Controls.Add(GroupBox1)
    End Sub

    Private Sub BangDieuKhien1_1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim dt As DataTable = New BaoCaoThongKe_BLL().BaoCao_DanhSach_PhongBan_SoLuong_ChatLuong_CongChuc_Load_list()
            ' A Hidden column gets no grid column when the view is bound, yet its value stays in
            ' each row.
            dt.Columns("ID_phong_ban").ColumnMapping = MappingType.Hidden
            grdViewDanhSach.DataSource = dt.DefaultView
            ' Headers are set by column name, so a query result without these columns throws, and
            ' the handler below shows that error.
            grdViewDanhSach.Columns("Ten_phong_ban").HeaderText = "Phòng ban"
            grdViewDanhSach.Columns("Tong_so").HeaderText = "Số cán bộ"
        Catch ex As Exception
            ' A failed load only shows the message; the grid stays empty or partly set up.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
