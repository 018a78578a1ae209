Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
Imports GarviLin.UniLibrary

''' <summary>
''' Windows form for managing lecturer accounts in Moodle. The left grid holds the local lecturer
''' list and can be filtered by faculty and name. Checked rows can be pushed to Moodle as users and
''' added to a per-faculty cohort. The right grid lists the Moodle users registered under the
''' selected faculty, and checked rows there can be deleted.
''' </summary>
Public Class frmMoodleUserGiangVien
    ''' <summary>
    ''' Set to True only at the end of the Load handler. The faculty combo's change handlers check
    ''' it and return early while the combo is being filled and before the grid, host and token are
    ''' ready.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Initial value only; Load replaces it with the "Moodle_urlHost" system parameter before any
    ''' Moodle call can run.
    ''' </summary>
    Dim urlHost As String = "https://lms.university.example"
    ''' <summary>
    ''' Initial value only; Load replaces it with the "Moodle_Token" system parameter.
    ''' </summary>
    Dim token As String = "YOUR_MOODLE_TOKEN"
    Dim clsMoodle As New MoodleIntegrationUser
    Private Sub LoadDanhSachGiaoVien()
        Try
            Dim dsData As DataView
            Dim clsGV As New GiangVien_BLL
            dsData = clsGV.DanhSachGiaoVienList.DefaultView
            ' Adds the Boolean "Chon" selection column that the check-all box and the create
            ' button read. Rows start as DBNull, which is why callers test ToString <> "" before
            ' CBool.
            dsData.Table.Columns.Add("Chon", GetType(Boolean))
            Me.grdViewDanhSachGiangVien.DataSource = dsData
            Me.lblSo_gv.Text = dsData.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    Private Sub FillComboBox()
        Dim clsDM As New DanhMuc_BLL
        FillCombo(cmbKhoa, clsDM.DanhMuc_Load("SELECT ID_khoa, Ten_khoa FROM svKhoa"))
    End Sub

    ''' <summary>
    ''' Order matters: the combo is filled before the lecturer grid is bound and before Loader is
    ''' set. Selection events raised during filling therefore do nothing.
    ''' </summary>
    Private Sub frmUserSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetQuyenTruyCap(Nothing, cmdCreateUserMoodle, Nothing, Nothing)
        Call SetUpDataGridView(grdViewDanhSachGiangVien)
        Call SetUpDataGridView(grdViewUserMoodle)
        Call FillComboBox()
        LoadDanhSachGiaoVien()
        Dim clsTS As New ThamSoHeThong_BLL
        Dim clsQC As New QuyCheDaoTao
        ' Moodle connection settings come from the system parameters for gID_ph. Every later
        ' web-service call uses these two values.
        Dim dv As DataView = clsTS.Load_ThamSoHeThong(gID_ph).DefaultView
        urlHost = clsTS.Doc_tham_so(dv, "Moodle_urlHost")
        token = clsTS.Doc_tham_so(dv, "Moodle_Token")
        Loader = True
    End Sub


    Private Sub frmUserSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Width, Height)
        ' Paints a vertical gradient from gBgColor1 to gBgColor2 (90 degrees) over the whole form
        ' on each repaint.
        Using aBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(aBrush, 0, 0, Width, Height)
        End Using
    End Sub


    ''' <summary>
    ''' Rebuilds the lecturer grid's RowFilter from the selected faculty and the name box. For
    ''' faculty 3 and text "Nguyen", the filter is "1=1 AND ID_khoa=3 AND Ho_ten LIKE '%Nguyen%'".
    ''' </summary>
    Private Sub cmbKhoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa.SelectedIndexChanged, txtHo_ten.TextChanged
        Try
            If Loader = False Then Exit Sub
            Dim dsData As DataView = grdViewDanhSachGiangVien.DataSource
            ' "1=1" lets every later condition be appended with " AND " without checking whether
            ' it is the first one.
            Dim strfilter As String = "1=1"
            If cmbKhoa.SelectedIndex >= 0 Then
                strfilter &= " AND ID_khoa=" & cmbKhoa.SelectedValue.ToString()
            End If
            ' Single quotes are doubled for the RowFilter expression syntax, so "O'Neil" becomes
            ' 'O''Neil'.
            strfilter &= " AND Ho_ten LIKE '%" + txtHo_ten.Text.Replace("'", "''") + "%'"
            dsData.RowFilter = strfilter
            Me.lblSo_gv.Text = dsData.Count
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Also handles the faculty combo's change event, so one faculty switch both filters the local
    ''' grid and reloads the Moodle user list.
    ''' </summary>
    Private Sub trvLop_Select() Handles cmbKhoa.SelectedIndexChanged
        Try
            If Loader = True Then
                If cmbKhoa.SelectedValue > 0 Then
                    ' Builds the faculty key, for example "Khoa" & 3 gives "Khoa3". The create
                    ' button stores this same value as each user's idnumber and the cohort
                    ' idnumber, so this query finds the users created for that faculty.
                    Dim khoa As String = "Khoa" & cmbKhoa.SelectedValue.ToString
                    Dim tblUser As DataTable = clsMoodle.core_user_get_users_by_field(urlHost, token, khoa)
                    grdViewUserMoodle.DataSource = tblUser.DefaultView
                    lblUsers.Text = tblUser.Rows.Count
                End If
            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub


    ''' <summary>
    ''' The create button is enabled only on the tab named "GiangVien" and the delete button only on
    ''' the other tab.
    ''' </summary>
    Private Sub tabSinhVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabSinhVien.Click
        If tabSinhVien.SelectedTab.Name = "GiangVien" Then
            cmdCreateUserMoodle.Enabled = True
            cmdDeleteUserMoodle.Enabled = False
        Else
            cmdCreateUserMoodle.Enabled = False
            cmdDeleteUserMoodle.Enabled = True

        End If
    End Sub


    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim dt As DataView
        dt = grdViewDanhSachGiangVien.DataSource
        If dt IsNot Nothing Then
            ' A DataView counts only the rows that pass its current RowFilter, so checking "all"
            ' selects just the lecturers visible after filtering.
            For i As Integer = 0 To dt.Count - 1
                dt(i)("Chon") = chkAll.Checked
            Next
        End If
    End Sub
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Dim dt As DataView
        dt = grdViewUserMoodle.DataSource
        If dt IsNot Nothing Then
            ' Same as the lecturer grid, but applied to the rows bound to the Moodle user grid.
            For i As Integer = 0 To dt.Count - 1
                dt(i)("Chon") = chkAll1.Checked
            Next
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdCreateUserMoodle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateUserMoodle.Click
        Try
            ' A faculty must be selected, because its ID forms the cohort and user idnumber.
            If cmbKhoa.SelectedValue > 0 Then
                Dim dv As DataView = grdViewDanhSachGiangVien.DataSource
                Dim UserDangKy As Boolean = False
                Dim dem As Integer = 0
                Dim ResultCount As Integer = 3
                Dim TenKhoa As String = ""
                Dim IdNumber As String = ""
                Me.Cursor = Cursors.WaitCursor
                ' Adds the result column only once, so repeated runs reuse it to show each row's
                ' latest outcome.
                If Not dv.Table.Columns.Contains("CreateUserResult") Then dv.Table.Columns.Add("CreateUserResult")
                If dv.Count > 0 Then
                    TenKhoa = "Khoa " + cmbKhoa.Text
                    IdNumber = "Khoa" & cmbKhoa.SelectedValue.ToString

                    ' Creates the faculty cohort before any user is created, so that successful
                    ' users can be added to it inside the loop.
                    clsMoodle.core_cohort_create_cohorts(urlHost, token, IdNumber, "Nhóm giảng viên " + TenKhoa, TenKhoa)
                    For i As Integer = 0 To dv.Count - 1
                        If dv(i)("Chon").ToString <> "" AndAlso CBool(dv(i)("Chon")) Then
                          ' Each row has its own Try, so one failing lecturer records its error in
                          ' CreateUserResult and the loop moves on to the next checked row.
                          Try
                            Dim user As New User
                            ' The username is lower-cased. The cohort-member call below passes
                            ' this same value, so both calls refer to the same account.
                            Dim usernamevalue As String = dv(i)("Ten_dang_nhap").ToString().ToLower
                            user.username = usernamevalue
                            user.password = dv(i)("Mat_khau").ToString
                            user.firstname = Ten(dv(i)("Ho_ten").ToString).Trim
                            user.lastname = Ho_dem(dv(i)("Ho_ten").ToString).Trim
                            user.fullname = dv(i)("Ho_ten").ToString
                            user.email = dv(i)("Email").ToString()
                            user.department = TenKhoa
                            user.idnumber = IdNumber
                            Dim output As User = clsMoodle.core_user_create_users(urlHost, token, user)
                            dv(i)("CreateUserResult") = output
                            ' An empty message from the create call counts as success. Only then
                            ' is the user added to the cohort and counted in dem.
                            If output.message = "" Then
                                dv(i)("CreateUserResult") = "Tạo thành công"
                                clsMoodle.core_cohort_add_cohort_members(urlHost, token, IdNumber, usernamevalue)
                                dem += 1
                            Else
                                dv(i)("CreateUserResult") = output.message
                            End If
                          Catch exUser As Exception
                            dv(i)("CreateUserResult") = exUser.Message
                          End Try
                        End If
                    Next
                End If
                Me.Cursor = Cursors.Default
                ' Shown after every run, including when nothing was checked; in that case dem is
                ' 0.
                mdlMsg.Thongbao("Đã tạo thành công " & dem.ToString & " tài khoản giảng viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                ' The Moodle grid is reloaded only when at least one account was created, using
                ' the same faculty key.
                If dem > 0 Then
                    Dim tblUser As DataTable = clsMoodle.core_user_get_users_by_field(urlHost, token, IdNumber)
                    grdViewUserMoodle.DataSource = tblUser.DefaultView
                    lblUsers.Text = tblUser.Rows.Count
                End If
            Else
                mdlMsg.Thongbao("Bạn phải chọn khoa để tạo tài khoản giảng viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub cmdDeleteUserMoodle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteUserMoodle.Click
      Try
        Dim dv As DataView = grdViewUserMoodle.DataSource
        Dim dem As Integer = 0
        Dim ResultDelete As String = ""
        Dim Khoa As String = "Khoa" & cmbKhoa.SelectedValue.ToString
        Me.Cursor = Cursors.WaitCursor
        ' Iterates only the visible rows of the Moodle grid and deletes each checked user by its
        ' Moodle ID.
        For i As Integer = 0 To dv.Count - 1
            If dv(i)("Chon").ToString <> "" AndAlso CBool(dv(i)("Chon")) Then
                ResultDelete = clsMoodle.core_user_delete_users(urlHost, token, CInt(dv(i)("ID")))
                ' Success is taken to be the literal string "null" returned by the delete call.
                ' Any other reply leaves the row uncounted.
                If ResultDelete = "null" Then
                    dem += 1
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        ' If no deletion succeeded, including when no row was checked, the user is asked to select
        ' accounts and the grid is not reloaded.
        If dem > 0 Then
            mdlMsg.Thongbao("Đã xóa thành công " & dem.ToString & " tài khoản giảng viên khỏi hệ thống LMS Moodle !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Dim tblUser As DataTable = clsMoodle.core_user_get_users_by_field(urlHost, token, Khoa)
            grdViewUserMoodle.DataSource = tblUser.DefaultView
            lblUsers.Text = tblUser.Rows.Count
        Else
            mdlMsg.Thongbao("Bạn hãy chọn tài khoản học viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
      Catch ex As Exception
        mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      Finally
        Me.Cursor = Cursors.Default
      End Try
    End Sub
    Private Sub cmdImportExcel_Click(sender As Object, e As EventArgs) Handles cmdImportExcel.Click
        If cmbKhoa.SelectedValue > 0 Then
            Dim frm As New frmDanhSachGiangVienImportExcel
            ' Passes the faculty ID and name into the import dialog, so the imported lecturers
            ' belong to the selected faculty.
            frm.ShowDialog(CInt(cmbKhoa.SelectedValue), cmbKhoa.Text)
            Call LoadDanhSachGiaoVien()
            ' Reloading replaces the grid's DataView, which drops the previous RowFilter. Calling
            ' the filter handler directly reapplies the current faculty and name filter.
            Call cmbKhoa_SelectedIndexChanged(Nothing, Nothing)
        Else
            mdlMsg.Thongbao("Bạn phải chọn khoa để nhập khẩu dữ liệu giảng viên cho từng khoa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdViewDanhSachGiangVien.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim clsEx As New ExportToExcel
            Dim row_head As New ArrayList
            ' Two title rows go into cells A1 and A2: the list heading, then the selected faculty
            ' name. The grid's contents are exported after them.
            row_head.Add(New Xls_title("A1", "A1", "DANH SÁCH GIẢNG VIÊN", New System.Drawing.Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            row_head.Add(New Xls_title("A2", "A2", cmbKhoa.Text.Trim, New System.Drawing.Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            clsEx.ExportFromDataGridViewToExcel(grdViewDanhSachGiangVien, row_head, 3, 1, "Times New Roman", 12)

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' KeyPress fires before the typed character reaches Text, so this filter uses the text as it
    ''' was before the key. For keys that change the text, the TextChanged handler runs afterwards
    ''' and overwrites RowFilter with its own faculty-plus-name filter.
    ''' </summary>
    Private Sub txtMa_sv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHo_ten.KeyPress
        If (grdViewDanhSachGiangVien.CurrentRow Is Nothing) Then Exit Sub
        Dim strfilter As String
        Dim dsdata As DataView
        dsdata = grdViewDanhSachGiangVien.DataSource
        ' Clears the old filter first, so the new expression is applied to the full row set.
        dsdata.RowFilter = ""
        strfilter = "1=1"
        If Not txtHo_ten.Text.Trim = "" Then
            ' A row matches when its login name equals the whole trimmed text or its full name
            ' contains the text.
            strfilter &= " AND (Ten_dang_nhap = '" & txtHo_ten.Text.Trim.Replace("'", "''") & "' OR Ho_ten like '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%')"
        End If
        dsdata.RowFilter = strfilter
        grdViewDanhSachGiangVien.DataSource = dsdata
        lblSo_gv.Text = dsdata.Count
    End Sub


    Private Sub grdDanhSachSinhVien_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdViewDanhSachGiangVien.CellFormatting

    End Sub


End Class
