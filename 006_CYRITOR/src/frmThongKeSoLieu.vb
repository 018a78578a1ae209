Imports GarviLin.BLL.Business

''' <summary>Figures (menu 4603): per department the number of staff, women, Party members and the age bands.</summary>
Public Class frmThongKeSoLieu
    Inherits System.Windows.Forms.Form

    Friend WithEvents grdViewThongKe As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Me.Controls.Add(grdViewThongKe)
        Me.Name = "frmThongKeSoLieu"
        Me.Text = "Thống kê số liệu"
        Me.ClientSize = New Size(1000, 600)
    End Sub

    Private Sub frmThongKeSoLieu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim bll As New BaoCaoThongKe_BLL
            Dim dt As DataTable = bll.BaoCao_DanhSach_PhongBan_SoLuong_ChatLuong_CongChuc_Load_list()
            For Each tk As DataTable In New DataTable() {bll.BaoCao_PhongBan_SoLuong_TheoGioiTinh_Load_list(), bll.BaoCao_PhongBan_SoLuong_TheoDangVien_Load_list(), _
                                                          bll.BaoCao_PhongBan_SoLuong_TheoDoTuoi_Load_list()}
                For Each c As DataColumn In tk.Columns
                    If c.ColumnName.ToLower = "id_phong_ban" Then Continue For
                    dt.Columns.Add(c.ColumnName, GetType(Integer))
                    For Each dr As DataRow In dt.Rows
                        Dim v As Object = tk.Compute("SUM(" & c.ColumnName & ")", "ID_phong_ban = " & dr("ID_phong_ban").ToString)
                        dr(c.ColumnName) = If(IsDBNull(v), 0, v)
                    Next
                Next
            Next
            dt.Columns("ID_phong_ban").ColumnMapping = MappingType.Hidden
            grdViewThongKe.DataSource = dt.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
