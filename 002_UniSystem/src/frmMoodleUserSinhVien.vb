Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports HttpDownload

Public Class frmMoodleUserSinhVien
    ''' <summary>
    ''' Loader stays False until Load has read the Moodle settings, so the tree selection handler
    ''' does nothing while Load_TreeView is still filling the tree. dsID_lop keeps the last selected
    ''' class id list, and the create and delete handlers reuse it to reload the Moodle user grid.
    ''' </summary>
    Private Loader As Boolean = False, dsID_lop As String = ""
    Private mdt As DataTable
    Private objDanhSach As DanhSachSinhVien_BLL
    '-- Moodle
    Private urlHost As String = "https://lms.example"
    ''' <summary>
    ''' Load overwrites urlHost and token with the Moodle_urlHost and Moodle_Token system
    ''' parameters, so the Moodle calls below use those stored values.
    ''' </summary>
    Private token As String = "YOUR_MOODLE_TOKEN"
    ''' <summary>
    ''' Every handler shares this one integration object and passes urlHost and token to it on each
    ''' call.
    ''' </summary>
    Private clsMoodle As New MoodleIntegrationUser
    '--
    Private Sub frmUserSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--
        trvLop.Load_TreeView()
        ' Access rights are applied to the create button only, so cmdDeleteUserMoodle is governed
        ' by tab switching alone.
        mdlCommon.SetQuyenTruyCap(Nothing, cmdCreateUserMoodle, Nothing, Nothing)
        mdlCommon.SetUpDataGridView(grdViewDanhSachSinhVien)
        mdlCommon.SetUpDataGridView(grdViewUserMoodle)
        '-- Moodle
        Dim objTSHT As New ThamSoHeThong_BLL()
        Dim objQuyChe As New QuyCheDaoTao
        ' Parameters are loaded for gID_ph, and Doc_tham_so then reads single named values out of
        ' this view.
        Dim dvTSHT As DataView = objTSHT.Load_ThamSoHeThong(gID_ph).DefaultView
        urlHost = objTSHT.Doc_tham_so(dvTSHT, "Moodle_urlHost")
        token = objTSHT.Doc_tham_so(dvTSHT, "Moodle_Token")
        ' This is set last, so a selection only loads data once the Moodle host and token are
        ' known.
        Loader = True
        '----------
    End Sub

    Private Sub frmUserSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim fillBrush As Brush
        Dim rect As Rectangle
        rect = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient vertically from gBgColor1 to gBgColor2. The brush is
        ' disposed after each paint.
        fillBrush = New Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90)
        e.Graphics.FillRectangle(fillBrush, 0, 0, Me.Width, Me.Height)
        fillBrush.Dispose()
    End Sub

    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If Loader Then
                ' A selection loads nothing unless the node gives a non-null id list and a
                ' positive Khoa_hoc. The list may hold several comma-separated ids, which is why
                ' the create and import handlers later reject commas.
                If Not trvLop.ID_lop_list Is Nothing AndAlso trvLop.Khoa_hoc > 0 Then
                    dsID_lop = trvLop.ID_lop_list
                    objDanhSach = New DanhSachSinhVien_BLL

                    mdt = objDanhSach.Load_List_DanhSachSinhVien_List(dsID_lop)
                    grdViewDanhSachSinhVien.DataSource = mdt.DefaultView
                    '-- Load dữ liệu ds user moodle
                    Dim dtMoodle As DataTable = clsMoodle.core_user_get_users_by_field(urlHost, token, dsID_lop)
                    grdViewUserMoodle.DataSource = dtMoodle.DefaultView
                    lblUsers.Text = dtMoodle.Rows.Count
                    ' Calling the filter routine with Nothing arguments reapplies the current
                    ' search text to the newly bound view and refreshes the count in txtSo_sv.
                    txtMa_sv_KeyPress(Nothing, Nothing)    ' Force đếm số record
                    '--
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub tabSinhVien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSinhVien.Click
        ' Only one action is enabled at a time. Create is enabled on the tab named "SinhVien" (the
        ' student list), and delete is enabled on any other tab (the Moodle user list).
        If tabSinhVien.SelectedTab.Name = "SinhVien" Then
            cmdCreateUserMoodle.Enabled = True
            cmdDeleteUserMoodle.Enabled = False
        Else
            cmdCreateUserMoodle.Enabled = False
            cmdDeleteUserMoodle.Enabled = True
        End If
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
        If Not dv Is Nothing Then
            ' A DataView indexes only rows that pass its RowFilter, so rows hidden by the search
            ' box keep their old Chon value.
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll.Checked
            Next
        End If
    End Sub

    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Dim dv As DataView = grdViewUserMoodle.DataSource
        If Not dv Is Nothing Then
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll1.Checked
            Next
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdCreateUserMoodle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateUserMoodle.Click
        Try
            ' Exactly one class must be selected. For example, an id list of "12" passes, while
            ' "12,15" or an empty list falls through to the message at the end.
            If trvLop.ID_lop_list <> "" AndAlso Not trvLop.ID_lop_list.Contains(",") Then
                Dim dv As DataView = grdViewDanhSachSinhVien.DataSource
                Dim bOK As Boolean = False, iDem As Integer = 0
                Dim iMax As Integer = 5
                Dim sDepartment As String = ""
                Dim sGroup As String = ""
                Cursor = Cursors.WaitCursor
                ' The result column is added to the underlying table once and stays there, so
                ' later runs overwrite the per-row results.
                If Not dv.Table.Columns.Contains("CreateUserResult") Then
                    dv.Table.Columns.Add("CreateUserResult")
                End If
                If dv.Count > 0 Then
                    '-- Tạo group (nhóm) sinh viên theo lớp cho dễ quản lý
                    sDepartment = "Khoa " + dv(0)("Ten_khoa").ToString + " khóa " + dv(0)("Khoa_hoc").ToString + " lớp " + dv(0)("Ten_lop").ToString
                    sGroup = dv(0)("ID_lop").ToString
                    clsMoodle.core_cohort_create_cohorts(urlHost, token, sGroup, sDepartment, sDepartment)
                    '--
                    For i As Integer = 0 To dv.Count - 1
                        ' Only ticked rows are processed, and with a search filter active, only
                        ' the visible rows are looped over.
                        If dv(i)("Chon") Then
                            '-- Tạo mới cho từng User
                            Dim objUser As New User
                            Dim sUserName As String
                            ' A non-blank prefix is lower-cased and joined to the lower-cased
                            ' Ma_sv. For example, prefix "K" with Ma_sv "SV01" gives "ksv01", and
                            ' a blank prefix gives "sv01".
                            If txtKy_hieu_tai_khoan.Text.Trim <> "" Then
                                sUserName = txtKy_hieu_tai_khoan.Text.Trim.ToLower & dv(i)("Ma_sv").ToString.ToLower
                            Else
                                sUserName = dv(i)("Ma_sv").ToString.ToLower
                            End If
                            objUser.username = sUserName
                            objUser.password = dv(i)("Mat_khau").ToString()
                            ' firstname and lastname are produced by splitting Ho_ten with
                            ' mdlCommon.Ten and mdlCommon.Ho_dem, each trimmed. fullname keeps
                            ' Ho_ten unchanged.
                            objUser.firstname = mdlCommon.Ten(dv(i)("Ho_ten").ToString).Trim
                            objUser.lastname = mdlCommon.Ho_dem(dv(i)("Ho_ten").ToString).Trim
                            objUser.fullname = dv(i)("Ho_ten").ToString
                            objUser.email = dv(i)("Email").ToString
                            objUser.department = sDepartment
                            objUser.idnumber = sGroup
                            Dim ReturnMessage As User = clsMoodle.core_user_create_users(urlHost, token, objUser)
                            dv(i)("CreateUserResult") = ReturnMessage
                            ' An empty message on the returned User counts as success. Any other
                            ' text is stored as that row's result.
                            If ReturnMessage.message = "" Then
                                dv(i)("CreateUserResult") = "Tạo thành công"
                                ' -- Thêm user vào group (nhóm) để quản lý theo lớp
                                clsMoodle.core_cohort_add_cohort_members(urlHost, token, sGroup, sUserName)
                                iDem += 1
                            Else
                                dv(i)("CreateUserResult") = ReturnMessage.message
                            End If

                        End If
                    Next
                End If
                Cursor = Cursors.Default
                ' The count is reported even when it is zero, but the Moodle grid is reloaded only
                ' if at least one account was created.
                Thongbao("Đã tạo thành công " + iDem.ToString() + " tài khoản sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                If iDem > 0 Then
                    '-- Load lại danh sách user
                    Dim dtMoodle As DataTable = clsMoodle.core_user_get_users_by_field(urlHost, token, dsID_lop)
                    grdViewUserMoodle.DataSource = dtMoodle.DefaultView
                    lblUsers.Text = dtMoodle.Rows.Count
                End If
            Else
                Thongbao("Bạn phải chọn đến lớp để tạo tài khoản học viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDeleteUserMoodle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteUserMoodle.Click
      Try
        Dim dv As DataView = grdViewUserMoodle.DataSource
        If dv Is Nothing Then Return
        Dim iDem As Integer = 0
        Dim Ret As String = ""
        Cursor = Cursors.WaitCursor
        For i As Integer = 0 To dv.Count - 1
            ' Rows whose Chon was never set have an empty string value, so the ToString check
            ' skips them before the value is used as a Boolean.
            If dv(i)("Chon").ToString <> "" AndAlso dv(i)("Chon") Then
                ' The Moodle user id comes from the ID column of the grid loaded by
                ' core_user_get_users_by_field.
                Ret = clsMoodle.core_user_delete_users(urlHost, token, CInt(dv(i)("ID")))
                ' A deletion counts only when the call returns exactly the text "null". Any other
                ' reply is left uncounted.
                If Ret = "null" Then
                    iDem += 1
                End If
            End If
        Next
        Cursor = Cursors.Default
        ' With zero deletions, whether nothing was ticked or every call failed, the user is asked
        ' to select accounts, and the grid is not reloaded.
        If iDem > 0 Then
            Thongbao("Đã xóa thành công " + iDem.ToString() + " tài khoản học viên khỏi hệ thống LMS Moodle !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Dim dt As DataTable = clsMoodle.core_user_get_users_by_field(urlHost, token, dsID_lop)
            grdViewUserMoodle.DataSource = dt.DefaultView
            lblUsers.Text = dt.Rows.Count
        Else
            Thongbao("Bạn hãy chọn tài khoản học viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
      Catch ex As Exception
        Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      Finally
        ' Finally restores the normal cursor even when a Moodle call throws partway through the
        ' loop.
        Cursor = Cursors.Default
      End Try
    End Sub

    Private Sub cmdAddLop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddLop.Click
        Dim frmLop As New frmLop
        frmLop.ShowDialog()
        ' The tree is rebuilt after the dialog closes, so classes added there appear without
        ' reopening this form.
        trvLop.Load_TreeView()
    End Sub


    Private Sub cmdImportSinhVien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImportSinhVien.Click
        If trvLop.ID_lop_list <> "" AndAlso Not trvLop.ID_lop_list.Contains(",") Then
            Dim frmDanhSachLophocVien As New frmDanhSachLopImportExcel
            ' The single-class check above ensures the list is one id, so CInt succeeds. Calling
            ' trvLop_Select afterwards refreshes both grids with the imported students.
            frmDanhSachLophocVien.ShowDialog(CInt(trvLop.ID_lop_list), trvLop.Ten_Lop)
            trvLop_Select()
        Else
            Thongbao("Bạn phải chọn đến lớp để nhập khẩu danh sách sinh viên từng lớp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdViewDanhSachSinhVien.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return
            End If
            Dim objExportToExcel As New ExportToExcel
            Dim arr As New ArrayList
            arr.Add(New Xls_title("A1", "A1", "DANH SÁCH SINH VIÊN", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            arr.Add(New Xls_title("A2", "A2", trvLop.Tieu_de.Trim, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            ' The title rows fill A1 and A2. The grid data starts at row 3, column 1, in 12-point
            ' Times New Roman.
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewDanhSachSinhVien, arr, 3, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtMa_sv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMa_sv.KeyPress
        Dim dv As DataView
        Dim strFilter As String
        If grdViewDanhSachSinhVien.DataSource Is Nothing Then
            Exit Sub
        End If
        dv = grdViewDanhSachSinhVien.DataSource
        ' The old filter is cleared first, so each call starts from all loaded rows.
        dv.RowFilter = ""

        ' Starting with "1=1" lets the optional condition be appended with AND. An empty search
        ' box therefore shows every row.
        strFilter = "1=1"
        If txtMa_sv.Text.Trim <> "" Then
            ' Single quotes are doubled so a name containing an apostrophe does not break the
            ' filter expression. A row matches on an exact Ma_sv or on any Ho_ten that contains
            ' the text.
            strFilter = strFilter & " AND (Ma_sv = '" & txtMa_sv.Text.Trim.Replace("'", "''") & "' OR Ho_ten like '%" & txtMa_sv.Text.Trim.Replace("'", "''") & "%')"
        End If
        dv.RowFilter = strFilter
        grdViewDanhSachSinhVien.DataSource = dv
        ' The count of rows left after filtering is shown.
        txtSo_sv.Text = dv.Count

    End Sub

    Private Sub txtMa_sv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMa_sv.TextChanged
        ' Filtering runs on every text change as well as on each key press, so typing triggers it
        ' through both handlers.
        txtMa_sv_KeyPress(Nothing, Nothing)
    End Sub

    Private Sub grdDanhSachSinhVien_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdViewDanhSachSinhVien.CellFormatting

    End Sub

    Private Function getMat_khau(ByVal Ngay_sinh As DateTime) As String
        ' Years before 1900 give an empty string rather than a date-based value.
        If (Ngay_sinh.Year < 1900) Then
            Return ""
        End If
        ' Day and month are padded to two digits and followed by the year. For example, 5 March
        ' 2001 gives "05" & "03" & "2001" = "05032001".
        Dim Day As String = Ngay_sinh.Day
        Dim Month As String = Ngay_sinh.Month
        If Day.Length <= 1 Then Day = "0" & Day
        If Month.Length <= 1 Then Month = "0" & Month

        Return Day & Month & Ngay_sinh.Year
    End Function
End Class
