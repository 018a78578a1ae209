Imports GarviLin.BLL.Business

''' <summary>Interruptions of service (menu 4218) of the staff of the departments ticked in the tree.</summary>
Public Class frmQuanLyThoiGianGianDoan
    Inherits System.Windows.Forms.Form

    Friend WithEvents DonViPhongBan As New DonViPhongBan With {.Dock = DockStyle.Left, .Width = 260}
    Friend WithEvents grdViewGianDoan As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        ' The grid is added before the tree so WinForms docks the tree first, and the Fill grid
        ' then takes only the space to its right.
        Me.Controls.Add(grdViewGianDoan)
        Me.Controls.Add(DonViPhongBan)
        Me.Name = "frmQuanLyThoiGianGianDoan"
        Me.Text = "Thời gian gián đoạn"
        Me.ClientSize = New Size(1100, 600)
    End Sub

    Private Sub frmQuanLyThoiGianGianDoan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DonViPhongBan.Load_DonViPhongBan()
    End Sub

    Private Sub DonViPhongBan_Select() Handles DonViPhongBan.TreeNodeDonViPhongBanSelected_
        Try
            ' Each tree selection reloads from the database for the departments ticked, replacing
            ' the previous rows.
            grdViewGianDoan.DataSource = New ThoiGianGianDoan_BLL().Load_ThoiGianGianDoan_List(DonViPhongBan.ID_phong_ban_list).DefaultView
            ' Columns are generated when the data source is set, so the key columns named with the
            ' ID_ prefix are hidden only afterwards.
            For Each c As DataGridViewColumn In grdViewGianDoan.Columns
                c.Visible = Not c.Name.StartsWith("ID_")
            Next
        Catch ex As Exception
            ' On failure the grid keeps the rows of the previous selection.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
