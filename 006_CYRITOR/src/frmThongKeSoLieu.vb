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
            ' Base table with one row per department; it must carry ID_phong_ban, because every
            ' sum below is matched on it.
            Dim dt As DataTable = bll.BaoCao_DanhSach_PhongBan_SoLuong_ChatLuong_CongChuc_Load_list()
            ' Each of the three count tables adds its columns onto the base table.
            For Each tk As DataTable In New DataTable() {bll.BaoCao_PhongBan_SoLuong_TheoGioiTinh_Load_list(), bll.BaoCao_PhongBan_SoLuong_TheoDangVien_Load_list(), _
                                                          bll.BaoCao_PhongBan_SoLuong_TheoDoTuoi_Load_list()}
                For Each c As DataColumn In tk.Columns
                    ' The department key is skipped whatever its letter case, because it is the
                    ' join key and already exists in the base table.
                    If c.ColumnName.ToLower = "id_phong_ban" Then Continue For
                    ' A column name that the base table already has makes Add throw, which ends
                    ' the load in the Catch.
                    dt.Columns.Add(c.ColumnName, GetType(Integer))
                    For Each dr As DataRow In dt.Rows
                        ' Sums the column over that department's rows; for example, two rows for
                        ' department 7 holding 3 and 4 give 7. The filter has no quotes, so the
                        ' department IDs are compared as numbers.
                        Dim v As Object = tk.Compute("SUM(" & c.ColumnName & ")", "ID_phong_ban = " & dr("ID_phong_ban").ToString)
                        ' A department with no rows in the count table sums to DBNull and is shown
                        ' as 0.
                        dr(c.ColumnName) = If(IsDBNull(v), 0, v)
                    Next
                Next
            Next
            ' Keeps the ID out of the grid's columns while the rows still carry it.
            dt.Columns("ID_phong_ban").ColumnMapping = MappingType.Hidden
            grdViewThongKe.DataSource = dt.DefaultView
            Dim tieu_de As New Dictionary(Of String, String) From {{"Ten_phong_ban", "Phòng ban"}, {"Tong_so", "Tổng số"}, {"So_luong_nu", "Nữ"}, {"So_luong_dang_vien", "Đảng viên"}, _
                {"So_luong_tuoi_duoi_30", "Đến 30 tuổi"}, {"So_luong_tuoi_31_40", "31 - 40 tuổi"}, {"So_luong_tuoi_41_50", "41 - 50 tuổi"}, {"So_luong_tuoi_51_60", "51 - 60 tuổi"}, _
                {"So_luong_tuoi_nu_51_55", "Nữ 51 - 55 tuổi"}, {"So_luong_tuoi_nam_56_60", "Nam 56 - 60 tuổi"}, {"Do_tuoi_tren_nghi_huu", "Trên tuổi nghỉ hưu"}}
            ' Columns missing from the dictionary keep their column name as the header.
            For Each c As DataGridViewColumn In grdViewThongKe.Columns
                If tieu_de.ContainsKey(c.Name) Then c.HeaderText = tieu_de(c.Name)
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
