Imports GarviLin.BLL.Business

''' <summary>
''' Advanced search (menu 4602): the staff of the departments ticked in the tree, whose name holds
''' the text typed, shown with the fields chosen in the field chooser (group 101).
''' </summary>
Public Class frmTimKiemNangCao
    Inherits System.Windows.Forms.Form

    Friend WithEvents DonViPhongBan As New DonViPhongBan With {.Dock = DockStyle.Left, .Width = 260}
    Friend WithEvents TruongHienThi As New TruongHienThi With {.Dock = DockStyle.Right, .Width = 260}
    Friend WithEvents txtHo_ten As New TextBox With {.Width = 200}
    Friend WithEvents cmdSearch As New Button With {.Text = "Tìm kiếm"}
    Friend WithEvents grdViewDanhSachCanBo As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    ''' <summary>
    ''' Comma list of the department IDs ticked in the tree; it is "" until the tree first raises
    ''' its selection event.
    ''' </summary>
    Dim mID_phong_ban_list As String = ""

    Public Sub New()
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        pnl.Controls.AddRange(New Control() {New Label With {.Text = "Họ và tên", .AutoSize = True}, txtHo_ten, cmdSearch})
        ' Docking runs from the last control to the first: the tree takes the left edge, the field
        ' chooser the right, the search bar the top between them, and the grid fills the centre.
        Me.Controls.AddRange(New Control() {grdViewDanhSachCanBo, pnl, TruongHienThi, DonViPhongBan})
        Me.Name = "frmTimKiemNangCao"
        Me.Text = "Tìm kiếm nâng cao"
        Me.ClientSize = New Size(1200, 700)
    End Sub

    Private Sub frmTimKiemNangCao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            DonViPhongBan.Load_DonViPhongBan()
            ' Field group 101 is passed for both arguments, the same group that FormatGridView
            ' uses for the grid columns.
            TruongHienThi.Load_Truong_HienThi("101", "101")
            ' Builds the grid columns from the chosen fields before any data is bound;
            ' SetUpDataGridView turns off automatic columns, so only these fields show.
            FormatGridView(New TimKiemNangCao_BLL, "101", grdViewDanhSachCanBo)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Every change in the tree copies the new list and reruns the search with the current name
    ''' text.
    ''' </summary>
    Private Sub DonViPhongBan_Select() Handles DonViPhongBan.TreeNodeDonViPhongBanSelected_
        mID_phong_ban_list = DonViPhongBan.ID_phong_ban_list
        cmdSearch_Click(Nothing, Nothing)
    End Sub

    Private Sub TruongHienThi_Select() Handles TruongHienThi.TreeNodeTruongHienThiSelected_
        ' Rebuilds only the columns; the bound view stays, and the new columns take their values
        ' from it by field name.
        FormatGridView(New TimKiemNangCao_BLL, "101", grdViewDanhSachCanBo)
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            ' Each search reloads the staff from the store for the ticked departments.
            Dim dv As DataView = New HoSoChinh_BLL().Load_HoSoChinh_List(mID_phong_ban_list).DefaultView
            ' The name filter applies only when the box is not blank; single quotes are doubled so
            ' the filter string stays valid.
            If txtHo_ten.Text.Trim <> "" Then dv.RowFilter = "Ho_ten LIKE '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"
            grdViewDanhSachCanBo.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
