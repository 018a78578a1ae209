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
    Private mDaNap As New Dictionary(Of TabPage, String)
    Private mSoQD As New Dictionary(Of TabPage, Func(Of String))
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

    ''' <summary>
    ''' A tab of one decision for many people: shown, it loads the decision SoQD gives (the one
    ''' picked in the person's tab, or none for a new one), whether a person is picked or not.
    ''' </summary>
    Protected Sub AddTab(ByVal Caption As String, ByVal ctl As Control, ByVal Loader As Action(Of String), ByVal SoQD As Func(Of String))
        AddTab(Caption, ctl, Sub(ID_can_bo As Integer) Loader(SoQD()))
        mSoQD(TabQuaTrinh.TabPages(TabQuaTrinh.TabPages.Count - 1)) = SoQD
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
        If pg Is Nothing OrElse (mID_can_bo <= 0 AndAlso Not mSoQD.ContainsKey(pg)) Then Exit Sub
        Dim Khoa As String = If(mSoQD.ContainsKey(pg), mSoQD(pg)(), mID_can_bo.ToString)
        If mDaNap.ContainsKey(pg) AndAlso mDaNap(pg) = Khoa Then Exit Sub
        Try
            mLoaders(pg)(mID_can_bo)
            ' A decision saved for many people may change the person's own list: it loads anew.
            If mSoQD.ContainsKey(pg) Then mDaNap.Clear()
            mDaNap(pg) = Khoa
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
