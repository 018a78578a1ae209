' A Windows Forms dialog that gives one user a set of access scopes, each pairing a training
' system, faculty, intake, major and specialization with a comma-separated list of chosen class
' IDs. The five combos drive a class query that fills dgLop, where classes are ticked. Add appends
' one scope to the user's HeAccess collection, and Delete removes one. Save empties HeAccess and
' the stored rows, then rebuilds HeAccess from every row behind grdLopAccess and asks _users to
' insert them. After each change grdLopAccess is reloaded from _users by _UserID, and _data_load
' keeps the Khoa_hoc value handler idle until Load has finished.
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL
Imports GarviLin.Catalogue
Imports GarviLin.MarkCore
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Public Class frmVaiTroGanLop

    ''' <summary>
    ''' Business object passed in by the caller; every refresh of grdLopAccess asks it again for the
    ''' scopes of _UserID.
    ''' </summary>
    Private _users As Users_BLL
    ''' <summary>
    ''' Stays False until the end of Load. Filling cmbKhoa_hoc during Load can raise
    ''' SelectedValueChanged before grdLopAccess has a DataSource, and the handler would then set
    ''' RowFilter on Nothing.
    ''' </summary>
    Private _data_load As Boolean = False
    Private _idx_user As Integer
    ''' <summary>
    ''' The second constructor defaults this to -1 when it is not given; the first constructor
    ''' leaves it at 0.
    ''' </summary>
    Private _UserID As Integer
    ''' <summary>
    ''' Save copies the current combo values into these five fields, and they are compared against
    ''' each access row there.
    ''' </summary>
    Private ID_he As Integer = 0
    Private ID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private ID_nganh As Integer = 0
    Private ID_chuyen_nganh As Integer = 0
    Private dtlopAccess As New DataTable
    Public Sub New(ByRef users As Users_BLL, ByVal idx_user As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _users = users
        _idx_user = idx_user
    End Sub
    ''' <summary>
    ''' Under VB overload resolution, a call with only two arguments binds to the constructor above,
    ''' which has no optional parameter. So _UserID is only set when a third argument is passed.
    ''' </summary>
    Public Sub New(ByRef users As Users_BLL, ByVal idx_user As Integer, Optional ByVal UserID As Integer = -1)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _users = users
        _idx_user = idx_user
        _UserID = UserID
    End Sub
    Private Sub frmVaiTroGanLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    Private Sub frmVaiTroGanLop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both grids get the shared setup before any data source is assigned.
        SetUpDataGridView(grdLopAccess)
        SetUpDataGridView(dgLop)
        ' Each catalogue table comes from a Lop_BLL built on gobjUser.dsID_lop_sql, the same
        ' source Fill_Combo and the Khoa_hoc value handler use.
        Dim objBL As New Lop_BLL(gobjUser.dsID_lop_sql)
        Dim dtHe As DataTable = objBL.He_dao_tao()
        Dim dtKhoa As DataTable = objBL.Khoa()
        Dim dtKhoaHoc As DataTable = objBL.Khoa_hoc()
        Dim dtNganh As DataTable = objBL.Nganh_dao_tao()
        Dim dtChuyenNganh As DataTable = objBL.Chuyen_nganh_dao_tao
        FillCombo(cmbID_he, dtHe)
        FillCombo(cmbID_khoa, dtKhoa)
        FillCombo(cmbKhoa_hoc, dtKhoaHoc)
        FillCombo(cmbID_nganh, dtNganh)
        FillCombo(cmbID_chuyen_nganh, dtChuyenNganh)

        ' The access grid is bound before _data_load turns True, so the Khoa_hoc value handler
        ' always finds a DataView once it starts running.
        grdLopAccess.DataSource = _users.Load_UsersHeAccessGan_Theo_UserID(_UserID).DefaultView()

        ' This fills cmbID_he a second time from the same He_dao_tao query.
        Fill_Combo()
        _data_load = True
    End Sub
    Private Sub frmVaiTroGanLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim dRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 makes the blend run vertically across the whole client size. The brush is
        ' disposed right after the fill because each repaint creates a new one.
        Dim backgroundBrush As Brush = New Drawing2D.LinearGradientBrush(dRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(backgroundBrush, 0, 0, Me.Width, Me.Height)
        backgroundBrush.Dispose()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Moving focus off dgLop lets a checkbox that is still in edit commit to the DataView
            ' before the Chon values are read below.
            Label1.Focus()

            ' Add and Save find the user with Tim_User_TheoID, while Delete uses Tim_ID_Users.
            Dim objUsers As Users = _users.Tim_User_TheoID(_UserID)
            Dim aUserHeAccess As New UsersHeAcess
            aUserHeAccess.ID_he = cmbID_he.SelectedValue
            aUserHeAccess.Ten_he = cmbID_he.Text
            aUserHeAccess.ID_khoa = cmbID_khoa.SelectedValue
            aUserHeAccess.Ten_khoa = cmbID_khoa.Text
            aUserHeAccess.Khoa_hoc = cmbKhoa_hoc.SelectedValue
            aUserHeAccess.ID_nganh = cmbID_nganh.SelectedValue
            aUserHeAccess.Ten_nganh = cmbID_nganh.Text
            aUserHeAccess.ID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            aUserHeAccess.Chuyen_nganh = cmbID_chuyen_nganh.Text
            Dim dtLop As DataView = dgLop.DataSource
            ' The list always begins with "0", so it is never empty. For example, ticking classes
            ' 12 and 15 gives "0,12,15", and ticking none gives "0".
            Dim tensstrLop As String = "0"
            If Not dtLop Is Nothing Then
                For i As Integer = 0 To dtLop.Count - 1
                    ' Chon is the numeric column that the class query adds as 0. A row counts only
                    ' when that value equals 1.
                    If dtLop.Item(i).Item("Chon") = 1 Then
                        tensstrLop &= "," & dtLop.Item(i).Item("ID_lop").ToString
                    End If
                Next
            End If

            aUserHeAccess.ID_lops = tensstrLop
            ' The duplicate check runs before anything is added, and a match ends the method after
            ' the message.
            If _users.Check_UserLopAccess_Theo_UserID(aUserHeAccess, _UserID) = True Then
                ThongBao(" Đã tồn tại rồi", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter) : Exit Sub
            End If
            ' Only the user object's HeAccess collection changes here. The database calls on this
            ' form are in Save.
            objUsers.HeAccess.Add(aUserHeAccess)
            grdLopAccess.DataSource = _users.Load_UsersHeAccessGan_Theo_UserID(_UserID).DefaultView()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' With no row selected there is nothing to remove, so the method returns before any lookup
        ' or prompt.
        If grdLopAccess.CurrentRow Is Nothing Then Exit Sub
        Dim objUsers As Users = _users.Tim_ID_Users(_UserID)
        If ThongBao("Bạn chắc chắn muốn xóa không ? ", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
            ' The row's position in the underlying table is used as the position in HeAccess, so
            ' the table's row order must match HeAccess.
            Dim drvAccess As DataRowView = grdLopAccess.CurrentRow.DataBoundItem
            objUsers.HeAccess.Remove(drvAccess.Row.Table.Rows.IndexOf(drvAccess.Row))
            ' Rebinding rebuilds the view, so a RowFilter set by the Khoa_hoc handler is not
            ' carried over.
            grdLopAccess.DataSource = _users.Load_UsersHeAccessGan_Theo_UserID(_UserID).DefaultView()
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Save works from the view's underlying table, not the view itself. Rows hidden by a
            ' RowFilter are still rebuilt and saved.
            Dim dgPhanLop As DataView = grdLopAccess.DataSource
            Dim dtLopAcess As DataTable = dgPhanLop.Table
            Dim strContent As String = ""
            ' Moving focus commits pending grid edits before the prompt and before the Chon values
            ' are read.
            cmbID_he.Focus()
            If ThongBao("Bạn thực sự muốn thay đôi chứ? ", MsgBoxStyle.OkCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
                Dim objUser As Users = _users.Tim_User_TheoID(_UserID)
                If Not objUser.HeAccess Is Nothing Then
                    ' Removing from the last index down keeps the indexes still to be removed
                    ' valid as the collection shrinks.
                    For empIndex As Integer = objUser.HeAccess.Count - 1 To 0 Step -1
                        objUser.HeAccess.Remove(empIndex)
                    Next
                End If
                ' The stored rows for this user are cleared here, and the insert below writes them
                ' again from HeAccess.
                _users.Delete_UsersHeAccess(objUser.UserID)
                ' This builds the same "0,id,id" list as Add, from the classes currently ticked in
                ' dgLop.
                Dim tensstrLop As String = "0"
                Dim dtLop As DataView = dgLop.DataSource
                If Not dtLop Is Nothing Then
                    For i As Integer = 0 To dtLop.Count - 1
                        If dtLop.Item(i).Item("Chon") = 1 Then
                            tensstrLop += "," & dtLop.Item(i).Item("ID_lop")
                        End If
                    Next
                End If
                ' These values are fixed once before the loop, so every row is compared against
                ' the same selection.
                ID_he = cmbID_he.SelectedValue
                ID_khoa = cmbID_khoa.SelectedValue
                mKhoa_hoc = cmbKhoa_hoc.SelectedValue
                ID_nganh = cmbID_nganh.SelectedValue
                ID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
                For i As Integer = 0 To dtLopAcess.Rows.Count - 1
                    Dim aUserHeAccess As New UsersHeAcess
                    aUserHeAccess.ID_he = dtLopAcess.Rows.Item(i).Item("ID_he")
                    aUserHeAccess.Ten_he = dtLopAcess.Rows.Item(i).Item("Ten_he")
                    aUserHeAccess.ID_khoa = dtLopAcess.Rows.Item(i).Item("ID_khoa")
                    aUserHeAccess.Ten_khoa = dtLopAcess.Rows.Item(i).Item("Ten_khoa")
                    aUserHeAccess.ID_nganh = dtLopAcess.Rows.Item(i).Item("ID_nganh")
                    aUserHeAccess.Ten_nganh = dtLopAcess.Rows.Item(i).Item("Ten_nganh")
                    aUserHeAccess.ID_chuyen_nganh = dtLopAcess.Rows.Item(i).Item("ID_chuyen_nganh")
                    aUserHeAccess.Khoa_hoc = dtLopAcess.Rows.Item(i).Item("Khoa_hoc")
                    ' Only a row that matches all five current combo values gets the fresh class
                    ' list; every other row keeps its stored ID_lops. For example, with the combos
                    ' at system 1, faculty 2, intake 5, major 3 and specialization 4 and classes 7
                    ' and 9 ticked, that row becomes "0,7,9".
                    If ID_he = aUserHeAccess.ID_he And ID_khoa = aUserHeAccess.ID_khoa And mKhoa_hoc = aUserHeAccess.Khoa_hoc And ID_nganh = aUserHeAccess.ID_nganh And ID_chuyen_nganh = aUserHeAccess.ID_chuyen_nganh Then
                        aUserHeAccess.ID_lops = tensstrLop
                    Else
                        aUserHeAccess.ID_lops = dtLopAcess.Rows.Item(i).Item("ID_lops")

                    End If
                    aUserHeAccess.Chuyen_nganh = dtLopAcess.Rows.Item(i).Item("Chuyen_nganh")
                    aUserHeAccess.Khoa_hoc = dtLopAcess.Rows.Item(i).Item("Khoa_hoc")
                    objUser.HeAccess.Add(aUserHeAccess)
                Next
                ' After HeAccess is rebuilt, the insert is requested by user ID, and the change is
                ' logged as an edit under the user's name.
                _users.Insert_UsersHeAccess_Theo_UserID(_UserID)
                strContent = "Thay đổi gán hệ, khoa, khóa, lớp người dùng " & objUser.UserName
                SaveLog(LoaiSuKien.Sua, strContent)
                ThongBao("Đã thay đổi thành công ! ", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                grdLopAccess.DataSource = _users.Load_UsersHeAccessGan_Theo_UserID(_UserID).DefaultView()

            End If

        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other four combo handlers, this one returns without querying when no
    ''' specialization is selected.
    ''' </summary>
    Private Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged
        Try
            Dim danhmucBL As New DanhMuc_BLL
            ' Starting with "where 1=1" lets each selected combo add its own " And" condition. For
            ' example, selecting only system 3 and faculty 4 gives "where 1=1  And l.ID_he=3 And
            ' l.ID_khoa=4".
            Dim strFilter As String = "where 1=1 "
            If cmbID_chuyen_nganh.SelectedIndex < 0 Then Exit Sub
            If cmbID_he.SelectedIndex >= 0 Then strFilter += " And l.ID_he=" & CInt(cmbID_he.SelectedValue)
            If cmbID_khoa.SelectedIndex >= 0 Then strFilter += " And l.ID_khoa=" & CInt(cmbID_khoa.SelectedValue)
            If cmbKhoa_hoc.SelectedIndex >= 0 Then strFilter += " And l.Khoa_hoc=" & CInt(cmbKhoa_hoc.SelectedValue)
            If cmbID_nganh.SelectedIndex >= 0 Then strFilter += " And cn.ID_nganh=" & CInt(cmbID_nganh.SelectedValue)
            If cmbID_chuyen_nganh.SelectedIndex >= 0 Then strFilter += " And l.ID_chuyen_nganh=" & CInt(cmbID_chuyen_nganh.SelectedValue)
            ' The inner joins drop any class whose specialization, system, faculty or major has no
            ' matching row. Each row starts with Chon = 0, so nothing is ticked after a reload.
            Dim strSQL As String = "Select 0 as Chon,l.*,h.Ten_he,k.Ten_khoa,n.Ten_nganh,cn.Chuyen_nganh from svLop l inner join svChuyenNganh cn On l.ID_chuyen_nganh=cn.ID_chuyen_nganh "
            strSQL &= " inner join svHe h On l.ID_he=h.ID_he "
            strSQL &= " inner join svKhoa k On l.ID_khoa=k.ID_khoa "
            strSQL &= " inner join svNganh n On cn.ID_nganh=n.ID_nganh "
            strSQL &= strFilter
            Dim dt As DataTable = danhmucBL.DanhMuc_Load(strSQL)
            ' Editing is enabled so that the Chon cells in dgLop can be ticked.
            dt.DefaultView.AllowEdit = True
            dgLop.DataSource = dt.DefaultView
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This builds the same filtered class query as the major handler, without its early return,
    ''' and rebinds dgLop. Any ticks already in the grid are lost.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            Dim danhmucBL As New DanhMuc_BLL
            Dim strFilter As String = "where 1=1 "
            If cmbID_he.SelectedIndex >= 0 Then strFilter += " And l.ID_he=" & CInt(cmbID_he.SelectedValue)
            If cmbID_khoa.SelectedIndex >= 0 Then strFilter += " And l.ID_khoa=" & CInt(cmbID_khoa.SelectedValue)
            If cmbKhoa_hoc.SelectedIndex >= 0 Then strFilter += " And l.Khoa_hoc=" & CInt(cmbKhoa_hoc.SelectedValue)
            If cmbID_nganh.SelectedIndex >= 0 Then strFilter += " And cn.ID_nganh=" & CInt(cmbID_nganh.SelectedValue)
            If cmbID_chuyen_nganh.SelectedIndex >= 0 Then strFilter += " And l.ID_chuyen_nganh=" & CInt(cmbID_chuyen_nganh.SelectedValue)
            Dim strSQL As String = "Select 0 as Chon,l.*,h.Ten_he,k.Ten_khoa,n.Ten_nganh,cn.Chuyen_nganh from svLop l inner join svChuyenNganh cn On l.ID_chuyen_nganh=cn.ID_chuyen_nganh "
            strSQL &= " inner join svHe h On l.ID_he=h.ID_he "
            strSQL &= " inner join svKhoa k On l.ID_khoa=k.ID_khoa "
            strSQL &= " inner join svNganh n On cn.ID_nganh=n.ID_nganh "
            strSQL &= strFilter
            Dim dt As DataTable = danhmucBL.DanhMuc_Load(strSQL)
            dt.DefaultView.AllowEdit = True
            dgLop.DataSource = dt.DefaultView
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This is the same class query and rebinding as the system handler, triggered by a faculty
    ''' change.
    ''' </summary>
    Private Sub cmbID_khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            Dim danhmucBL As New DanhMuc_BLL
            Dim strFilter As String = "where 1=1 "
            If cmbID_he.SelectedIndex >= 0 Then strFilter += " And l.ID_he=" & CInt(cmbID_he.SelectedValue)
            If cmbID_khoa.SelectedIndex >= 0 Then strFilter += " And l.ID_khoa=" & CInt(cmbID_khoa.SelectedValue)
            If cmbKhoa_hoc.SelectedIndex >= 0 Then strFilter += " And l.Khoa_hoc=" & CInt(cmbKhoa_hoc.SelectedValue)
            If cmbID_nganh.SelectedIndex >= 0 Then strFilter += " And cn.ID_nganh=" & CInt(cmbID_nganh.SelectedValue)
            If cmbID_chuyen_nganh.SelectedIndex >= 0 Then strFilter += " And l.ID_chuyen_nganh=" & CInt(cmbID_chuyen_nganh.SelectedValue)
            Dim strSQL As String = "Select 0 as Chon,l.*,h.Ten_he,k.Ten_khoa,n.Ten_nganh,cn.Chuyen_nganh from svLop l inner join svChuyenNganh cn On l.ID_chuyen_nganh=cn.ID_chuyen_nganh "
            strSQL &= " inner join svHe h On l.ID_he=h.ID_he "
            strSQL &= " inner join svKhoa k On l.ID_khoa=k.ID_khoa "
            strSQL &= " inner join svNganh n On cn.ID_nganh=n.ID_nganh "
            strSQL &= strFilter
            Dim dt As DataTable = danhmucBL.DanhMuc_Load(strSQL)
            dt.DefaultView.AllowEdit = True
            dgLop.DataSource = dt.DefaultView
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This is the same class query and rebinding, triggered by a change of the intake index. The
    ''' value-changed handler below runs separately for the same combo.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            Dim danhmucBL As New DanhMuc_BLL
            Dim strFilter As String = "where 1=1 "
            If cmbID_he.SelectedIndex >= 0 Then strFilter += " And l.ID_he=" & CInt(cmbID_he.SelectedValue)
            If cmbID_khoa.SelectedIndex >= 0 Then strFilter += " And l.ID_khoa=" & CInt(cmbID_khoa.SelectedValue)
            If cmbKhoa_hoc.SelectedIndex >= 0 Then strFilter += " And l.Khoa_hoc=" & CInt(cmbKhoa_hoc.SelectedValue)
            If cmbID_nganh.SelectedIndex >= 0 Then strFilter += " And cn.ID_nganh=" & CInt(cmbID_nganh.SelectedValue)
            If cmbID_chuyen_nganh.SelectedIndex >= 0 Then strFilter += " And l.ID_chuyen_nganh=" & CInt(cmbID_chuyen_nganh.SelectedValue)
            Dim strSQL As String = "Select 0 as Chon,l.*,h.Ten_he,k.Ten_khoa,n.Ten_nganh,cn.Chuyen_nganh from svLop l inner join svChuyenNganh cn On l.ID_chuyen_nganh=cn.ID_chuyen_nganh "
            strSQL &= " inner join svHe h On l.ID_he=h.ID_he "
            strSQL &= " inner join svKhoa k On l.ID_khoa=k.ID_khoa "
            strSQL &= " inner join svNganh n On cn.ID_nganh=n.ID_nganh "
            strSQL &= strFilter
            Dim dt As DataTable = danhmucBL.DanhMuc_Load(strSQL)
            dt.DefaultView.AllowEdit = True
            dgLop.DataSource = dt.DefaultView
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This reloads only the system combo. Its errors are shown in a message instead of being
    ''' raised.
    ''' </summary>
    Private Sub Fill_Combo()
        Try
            Dim LopBL As New Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dtHe As New DataTable
            dtHe = LopBL.He_dao_tao()
            FillCombo(cmbID_he, dtHe)
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' This repeats the last steps of Load: refilling the system combo and rebinding the access
    ''' grid.
    ''' </summary>
    Private Sub Load_Data()
        Fill_Combo()
        grdLopAccess.DataSource = _users.Load_UsersHeAccessGan_Theo_UserID(_UserID).DefaultView()
    End Sub
    ''' <summary>
    ''' This is the same class query and rebinding, triggered by a specialization change.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Try
            Dim danhmucBL As New DanhMuc_BLL
            Dim strFilter As String = "where 1=1 "
            If cmbID_he.SelectedIndex >= 0 Then strFilter += " And l.ID_he=" & CInt(cmbID_he.SelectedValue)
            If cmbID_khoa.SelectedIndex >= 0 Then strFilter += " And l.ID_khoa=" & CInt(cmbID_khoa.SelectedValue)
            If cmbKhoa_hoc.SelectedIndex >= 0 Then strFilter += " And l.Khoa_hoc=" & CInt(cmbKhoa_hoc.SelectedValue)
            If cmbID_nganh.SelectedIndex >= 0 Then strFilter += " And cn.ID_nganh=" & CInt(cmbID_nganh.SelectedValue)
            If cmbID_chuyen_nganh.SelectedIndex >= 0 Then strFilter += " And l.ID_chuyen_nganh=" & CInt(cmbID_chuyen_nganh.SelectedValue)
            Dim strSQL As String = "Select 0 as Chon,l.*,h.Ten_he,k.Ten_khoa,n.Ten_nganh,cn.Chuyen_nganh from svLop l inner join svChuyenNganh cn On l.ID_chuyen_nganh=cn.ID_chuyen_nganh "
            strSQL &= " inner join svHe h On l.ID_he=h.ID_he "
            strSQL &= " inner join svKhoa k On l.ID_khoa=k.ID_khoa "
            strSQL &= " inner join svNganh n On cn.ID_nganh=n.ID_nganh "
            strSQL &= strFilter
            Dim dt As DataTable = danhmucBL.DanhMuc_Load(strSQL)
            dt.DefaultView.AllowEdit = True
            dgLop.DataSource = dt.DefaultView
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub grdLopAccess_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLopAccess.CurrentCellChanged
    End Sub
    ''' <summary>
    ''' Every row currently visible in dgLop gets the checkbox state in Chon. Add and Save then
    ''' treat the rows holding 1 as ticked.
    ''' </summary>
    Private Sub chkChon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChon.CheckedChanged
        Dim mDataView As DataView = dgLop.DataSource
        For i As Integer = 0 To mDataView.Count - 1
            mDataView.Item(i).Item("Chon") = chkChon.Checked
        Next
        dgLop.DataSource = mDataView
    End Sub
    Private Sub cmbKhoa_hoc_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedValueChanged
        Try
            ' The handler does nothing until Load has finished.
            If Not _data_load Then Exit Sub
            Dim objBL As New Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dvNganh As DataView = objBL.Nganh_dao_tao.DefaultView
            ' This is a DataView RowFilter expression, not SQL. Only combos whose value is above 0
            ' add a condition, so "1=1" alone leaves every major visible.
            Dim strFilter As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then strFilter += " and ID_he=" & cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then strFilter += " and ID_khoa=" & cmbID_khoa.SelectedValue
            If cmbKhoa_hoc.SelectedValue > 0 Then strFilter += " and Khoa_hoc=" & cmbKhoa_hoc.SelectedValue
            dvNganh.RowFilter = strFilter
            ' The major combo is refilled from the filtered view, so it offers only majors
            ' matching the chosen system, faculty and intake.
            FillCombo(cmbID_nganh, dvNganh)

            ' The same filter narrows the access grid to scopes with those values. Save still
            ' reads the whole underlying table, and the next rebind drops the filter.
            Dim dvAccess As DataView = grdLopAccess.DataSource
            dvAccess.RowFilter = strFilter
            grdLopAccess.DataSource = dvAccess
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
