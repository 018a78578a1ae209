''' <summary>
''' Shared frame of the record-keeping windows the staff-record menu opens (contracts, posts,
''' training, rewards ...): the staff list on the left, the record tabs of the picked staff member on
''' the right. Each window adds its tabs with AddTab; a tab loads the staff member when it is shown.
''' </summary>
Public Class frmQuanLyTheoCanBo
    Inherits System.Windows.Forms.Form

    Friend WithEvents DonViCanBo1 As New NhanSuTimNhanh With {.Dock = DockStyle.Left, .Width = 320}
    Friend WithEvents TabQuaTrinh As New TabControl With {.Dock = DockStyle.Fill}
    Private mLoaders As New Dictionary(Of TabPage, Action(Of Integer))
    Private mDaNap As New Dictionary(Of TabPage, Integer)
    Protected mID_can_bo As Integer = 0

    Public Sub New()
        Me.Controls.Add(TabQuaTrinh)
        Me.Controls.Add(DonViCanBo1)
        Me.ClientSize = New Size(1200, 700)
    End Sub

    Protected Sub AddTab(ByVal Caption As String, ByVal ctl As Control, ByVal Loader As Action(Of Integer))
        Dim pg As New TabPage(Caption)
        ctl.Dock = DockStyle.Fill
        pg.Controls.Add(ctl)
        TabQuaTrinh.TabPages.Add(pg)
        mLoaders(pg) = Loader
    End Sub

    Private Sub frmQuanLyTheoCanBo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            DonViCanBo1.Load_DanhSach_NhanSu_PhongBan_list(gobjUser.ID_phong_ban_access_list)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The staff member picked in the list becomes the one every tab shows.</summary>
    Private Sub DonViCanBo1_Select() Handles DonViCanBo1.NhanSuTimNhanSelected_
        If DonViCanBo1.ID_can_bo <= 0 Then Exit Sub
        mID_can_bo = DonViCanBo1.ID_can_bo
        Dim r As DataGridViewRow = DonViCanBo1.grdViewDanhSachNhanSu.CurrentRow
        If r IsNot Nothing AndAlso r.DataBoundItem IsNot Nothing Then
            Dim drv As DataRowView = CType(r.DataBoundItem, DataRowView)
            gThong_tin_nhan_su = "Mã cán bộ: " & drv("Ma_can_bo").ToString & " - Họ và tên: " & drv("Ho_ten").ToString
        End If
        Nap_tab()
    End Sub

    Private Sub TabQuaTrinh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabQuaTrinh.SelectedIndexChanged
        Nap_tab()
    End Sub

    Private Sub Nap_tab()
        Dim pg As TabPage = TabQuaTrinh.SelectedTab
        If pg Is Nothing OrElse mID_can_bo <= 0 Then Exit Sub
        If mDaNap.ContainsKey(pg) AndAlso mDaNap(pg) = mID_can_bo Then Exit Sub
        Try
            mLoaders(pg)(mID_can_bo)
            mDaNap(pg) = mID_can_bo
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
