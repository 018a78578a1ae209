' Shows a staff lookup panel with a department combo and a grid of staff records. The user can
' narrow the grid by department and by a name fragment. Clicking a row stores that staff ID and
' raises NhanSuTimNhanSelected_. Either load method must run first, because it sets mLoader, which
' lets the combo and grid-click handlers act. The chosen staff ID and department list are shared
' with callers through the two public properties.
Imports System.Data
Imports System.Windows.Forms
Imports GarviLin.BLL
Imports GarviLin.Catalogue.Catalogue
Public Class NhanSuTimNhanh


#Region "Property procedures"

    ''' <summary>
    ''' Staff ID of the chosen row. It stays 0 until a load returns rows or a row is clicked.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Department list last passed to Load_HoSoChinh_List, either from the loader or the combo.
    ''' </summary>
    Private mID_phong_ban_list As String = "0"
    ''' <summary>
    ''' Becomes True only at the end of a load method. Handlers ignore events raised before a load
    ''' has finished.
    ''' </summary>
    Private mLoader As Boolean = False

#End Region
#Region "Construction "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub DonViCanBo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' A vertical gradient from gBgColor1 at the top to gBgColor2 at the bottom, covering the
        ' whole control.
        Dim bgrBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height), gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bgrBrush, 0, 0, Width, Height)
        bgrBrush.Dispose()
    End Sub

#End Region
#Region "Class methods"

    ''' <summary>
    ''' Prepares the grid and fills the combo but loads no staff rows. The grid stays empty until a
    ''' department is picked.
    ''' </summary>
    Public Sub Load_DanhSach_NhanSu_PhongBan()
        Try
            SetUpDataGridView(grdViewDanhSachNhanSu)

            Danh_muc(cmbPhongBan, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
            mLoader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads staff for the given department list and keeps that list. It preselects the first row's
    ''' staff ID, so ID_can_bo has a value even before any click.
    ''' </summary>
    Public Sub Load_DanhSach_NhanSu_PhongBan_list(ByVal ID_phong_ban_list As String)
        Try
            SetUpDataGridView(grdViewDanhSachNhanSu)

            Danh_muc(cmbPhongBan, "hrPhongBan", "ID_phong_ban", "Ten_phong_ban")
            Dim oHSC_BLL As New Business.HoSoChinh_BLL

            Dim dt As DataTable = oHSC_BLL.Load_HoSoChinh_List(ID_phong_ban_list)

            grdViewDanhSachNhanSu.DataSource = dt.DefaultView
            mID_phong_ban_list = ID_phong_ban_list
            ' On an empty result, mID_can_bo keeps its previous value.
            If dt.Rows.Count > 0 Then
                mID_can_bo = CInt(dt.Rows(0)("ID_can_bo"))
            End If

            mLoader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbPhongBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPhongBan.SelectedIndexChanged
        Try
            If Not mLoader Then Exit Sub
            Dim oHSC_BLL As New Business.HoSoChinh_BLL

            Dim dt As DataTable = oHSC_BLL.Load_HoSoChinh_List(CStr(cmbPhongBan.SelectedValue))

            grdViewDanhSachNhanSu.DataSource = dt.DefaultView
            mID_phong_ban_list = CStr(cmbPhongBan.SelectedValue)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            ' Relies on the load methods having bound the grid to a DataView.
            Dim dv As DataView = grdViewDanhSachNhanSu.DataSource
            If dv Is Nothing Then Exit Sub
            ' "1=1" keeps the filter valid when the text box is empty, which removes any name
            ' filtering.
            Dim Ds As String = "1=1"
            If txtHo_ten.Text <> "" Then
                Dim Tu_khoa As New System.Text.StringBuilder()
                For Each ch As Char In txtHo_ten.Text
                    Select Case ch
                        ' Escapes characters that have meaning in a RowFilter LIKE pattern. For
                        ' example, "5%" becomes "5[%]" and "O'Ha" becomes "O''Ha", so they match
                        ' literally.
                        Case "["c, "]"c, "*"c, "%"c
                            Tu_khoa.Append("[").Append(ch).Append("]")
                        Case "'"c
                            Tu_khoa.Append("''")
                        Case Else
                            Tu_khoa.Append(ch)
                    End Select
                Next
                Ds = Ds + " And Ho_ten like '%" + Tu_khoa.ToString() + "%'"
            End If
            dv.RowFilter = Ds
            grdViewDanhSachNhanSu.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' The dialog's result is not read, and the grid is not reloaded afterward.
            Dim oFrm_NhanSuThemMoi As New frmNhanSuThemMoi
            oFrm_NhanSuThemMoi.ShowDialog()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Properties"

#Region "ID_can_bo "
    Public Property ID_can_bo() As Integer
        Get
            Return mID_can_bo
        End Get
        Set(ByVal Value As Integer)
            mID_can_bo = Value
        End Set
    End Property
#End Region
#Region "ID_phong_ban_list"
    Public Property ID_phong_ban_list() As String
        Get
            Return mID_phong_ban_list
        End Get
        Set(ByVal Value As String)
            mID_phong_ban_list = Value
        End Set
    End Property
#End Region

#End Region

#Region "Handles events"
#Region "NhanSuTimNhanSelectededEvent"
    Public Event NhanSuTimNhanSelected_()

    ''' <summary>
    ''' Despite its name, this handler runs on CellClick.
    ''' </summary>
    Private Sub grdViewDanhSachNhanSu_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDanhSachNhanSu.CellClick
        Try
            If Not mLoader Then Exit Sub
            Dim dv As DataView = grdViewDanhSachNhanSu.DataSource
            If dv Is Nothing Then Exit Sub
            ' Falls back to row 0 when the grid has no current row.
            Dim inRow As Integer = 0
            If Not grdViewDanhSachNhanSu.CurrentRow Is Nothing Then
                inRow = grdViewDanhSachNhanSu.CurrentRow.Index
            End If
            ' The index is applied to the bound DataView, so it follows the view's current
            ' filtered order.
            mID_can_bo = CInt(dv(inRow)("ID_can_bo"))

            ' Subscribers are expected to read ID_can_bo after this event.
            RaiseEvent NhanSuTimNhanSelected_()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#End Region

End Class
