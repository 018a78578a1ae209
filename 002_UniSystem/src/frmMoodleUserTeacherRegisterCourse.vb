' Lets staff assign Moodle user accounts to a course as teachers, or remove them, through Moodle
' web-service calls. On load it reads the Moodle host and token from system parameters, then fills
' the department combo from the local database and the category combo from Moodle. Picking a
' category loads its courses, and picking a department loads matching Moodle users into the grid.
' The grid's DataView is the shared state: the text box filters it, the check-all box sets its
' "Chon" column, and the register, remove and export buttons read from it.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary

Imports Newtonsoft.Json

Public Class frmMoodleUserTeacherRegisterCourse
    ''' <summary>
    ''' Stays False until Load has finished filling the combos, so the SelectedIndexChanged handlers
    ''' do nothing while FillCombo is populating them.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim dsID_lop As String = ""
    Dim mdt As DataTable
    Dim objDanhSach As DanhSachSinhVien_BLL
    ''' <summary>
    ''' These values are replaced in Load by the Moodle_urlHost and Moodle_Token system parameters
    ''' before any Moodle call is made.
    ''' </summary>
    Dim urlHost As String = "https://lms.example"
    Dim token As String = "YOUR_MOODLE_TOKEN"
    Dim clsMoodleUser As New MoodleIntegrationUser()
    Dim clsMoodleCourse As New MoodleIntegrationCourse()
    Dim clsMoodle As New MoodleIntegrationUser()

    Private Sub FillComboBox()
        FillCombo(cmbKhoa, (New DanhMuc_BLL()).DanhMuc_Load("SELECT ID_khoa, Ten_khoa FROM svKhoa"))
        ' Categories come from Moodle, not from the local database, so this call needs urlHost and
        ' token to be loaded already.
        Dim dt As DataTable = clsMoodleCourse.core_course_get_categories(urlHost, token)
        If Not (cmbCategories Is Nothing) Then FillCombo(cmbCategories, dt.DefaultView, "id", "name")

    End Sub

    Private Sub frmUserSinhVien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetQuyenTruyCap(Nothing, cmdRegisterCourse, Nothing, Nothing)
        SetUpDataGridView(grdViewUserMoodle)
        Dim thamso_BLL As New ThamSoHeThong_BLL()
        Dim quyche_BLL As New QuyCheDaoTao()
        Dim thamsoDV As DataView = thamso_BLL.Load_ThamSoHeThong(gID_ph).DefaultView
        urlHost = thamso_BLL.Doc_tham_so(thamsoDV, "Moodle_urlHost")
        token = thamso_BLL.Doc_tham_so(thamsoDV, "Moodle_Token")
        ' Must come after the two parameter reads, because FillComboBox calls Moodle with urlHost
        ' and token.
        FillComboBox()
        Loader = True
    End Sub

    Private Sub frmUserSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A vertical gradient at 90 degrees from gBgColor1 to gBgColor2 is drawn over the whole
        ' form. It is disposed after each paint because a new brush is made on every Paint event.
        Dim brush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        brush.Dispose()
    End Sub
    Private Sub trvLop_Select() Handles cmbKhoa.SelectedIndexChanged
        Try
            If Loader Then
                If cmbKhoa.SelectedValue > 0 Then
                    Dim dt As DataTable
                    Dim filters As String
                    ' The lookup value is "Khoa" followed by the department id. For example,
                    ' department 5 gives "Khoa5".
                    filters = "Khoa" & cmbKhoa.SelectedValue.ToString()
                    dt = clsMoodle.core_user_get_users_by_field(urlHost, token, filters)
                    grdViewUserMoodle.DataSource = dt.DefaultView
                    lblUsers.Text = dt.Rows.Count
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub txtUser_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged
        ' Reads back the view bound by the department or remove handlers. Filtering changes only
        ' what this view exposes; the table underneath is untouched.
        Dim Dvsach As DataView = grdViewUserMoodle.DataSource
        If Dvsach Is Nothing Then Exit Sub
        Dvsach.RowFilter = ""
        Dim f As String = "1=1"
        If txtUser.Text.Trim <> "" Then
            ' Single quotes are doubled so a name such as O'Hara stays a valid RowFilter literal.
            Dim sText As String = txtUser.Text.Trim.Replace("'", "''")
            ' Typing "an" gives "1=1 AND (username = 'an' OR fullname like '%an%')": an exact
            ' username match or a partial full-name match. Empty text leaves "1=1", which shows
            ' every row.
            f &= " AND (username = '" & sText & "' OR fullname like '%" & sText & "%')"
        End If
        Dvsach.RowFilter = f
        grdViewUserMoodle.DataSource = Dvsach
        lblUsers.Text = Dvsach.Count
    End Sub

    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Dim Dv As DataView = grdViewUserMoodle.DataSource
        If Not (Dv Is Nothing) Then
            Dim i As Integer
            ' Indexing the DataView walks only the rows that pass the current filter, so hidden
            ' rows keep their previous "Chon" value.
            For i = 0 To Dv.Count - 1
                Dv(i)("Chon") = chkAll1.Checked
            Next
        End If
    End Sub

    Private Sub cmbCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategories.SelectedIndexChanged
        If Loader Then
            Dim dt As DataTable
            ' Courses are loaded only for a real category id. The category id is passed to Moodle
            ' as a string, and the results fill cmbCourses with id as value and fullname as text.
            If cmbCategories.SelectedValue > 0 Then
                dt = clsMoodleCourse.core_course_get_courses_by_field(urlHost, token, CStr(cmbCategories.SelectedValue))
                If Not dt Is Nothing Then FillCombo(cmbCourses, dt.DefaultView, "id", "fullname")
            End If
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdRegisterCourse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegisterCourse.Click
        Try
            If cmbCourses.SelectedValue > 0 Then
                Dim DvUser As DataView = grdViewUserMoodle.DataSource
                Dim bChon As Boolean = False
                Dim iCount As Integer = 0
                ' This role id is sent with every enrolment made by this button.
                Dim roleId As Integer = 3
                Me.Cursor = Cursors.WaitCursor
                Dim strResult As String
                ' The result column is added on first use and reused later, so each row shows the
                ' outcome of its most recent attempt.
                If Not DvUser.Table.Columns.Contains("CreateUserResult") Then DvUser.Table.Columns.Add("CreateUserResult")
                If DvUser.Count > 0 Then
                    For i As Integer = 0 To DvUser.Count - 1
                        ' The empty-string check comes first because DBNull.ToString gives "", so
                        ' CBool is never called on an unset cell. Only rows visible through the
                        ' current filter are visited.
                        If DvUser(i)("Chon").ToString <> "" AndAlso CBool(DvUser(i)("Chon")) Then
                            strResult = clsMoodleCourse.enrol_manual_enrol_users(urlHost, token, roleId, CInt(DvUser(i)("id")), CInt(cmbCourses.SelectedValue))
                            ' A reply of the text "null" is counted as success. Any other reply is
                            ' written into the row so the grid shows why that account failed.
                            If strResult = "null" Then
                                DvUser(i)("CreateUserResult") = "Phân giảng viên thành công"
                                iCount += 1
                            Else
                                DvUser(i)("CreateUserResult") = strResult
                            End If
                        End If
                    Next
                End If
                Me.Cursor = Cursors.Default
                Thongbao("Đã phân giảng dạy khóa học thành công " & iCount.ToString & " tài khoản giảng viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn đến lớp và khóa học để phân giảng dạy cho tài khoản giảng viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdRemoveCourse_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemoveCourse.Click
      Try
        Dim DvUser As DataView = grdViewUserMoodle.DataSource
        Dim iCount As Integer = 0
        ' The unenrol call is sent with a different role id from the one used when registering.
        Dim roleId As Integer = 4
        Dim result As String = ""
        Me.Cursor = Cursors.WaitCursor
        If cmbCourses.SelectedValue > 0 Then
            If DvUser IsNot Nothing Then
                For i As Integer = 0 To DvUser.Count - 1
                    If DvUser(i)("Chon").ToString <> "" AndAlso CBool(DvUser(i)("Chon")) Then
                        result = clsMoodleCourse.enrol_manual_unenrol_users(urlHost, token, roleId, CInt(DvUser(i)("id")), CInt(cmbCourses.SelectedValue))
                        ' Failed unenrolments are neither counted nor recorded per row, unlike in
                        ' registration.
                        If result = "null" Then iCount += 1
                    End If
                Next
            End If
            Me.Cursor = Cursors.Default
            ' The "select an account" prompt also appears when rows were selected but every
            ' unenrolment failed, since only successes raise iCount.
            If iCount > 0 Then
                Thongbao("Đã xóa thành công " & iCount.ToString & " giảng viên khỏi khóa học trên hệ thống LMS Moodle !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Dim dt As DataTable
                ' Re-queries the same department's users so removed teachers drop out. The new
                ' view has no text filter and no checked rows until txtUser or chkAll1 changes
                ' again.
                dt = clsMoodleUser.core_user_get_users_by_field(urlHost, token, "Khoa" & cmbKhoa.SelectedValue.ToString())
                grdViewUserMoodle.DataSource = dt.DefaultView
                lblUsers.Text = dt.Rows.Count
            Else
                Thongbao("Bạn hãy chọn tài khoản giảng viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Else
            Me.Cursor = Cursors.Default
            Thongbao("Bạn phải chọn đến lớp và khóa học để xóa giảng viên ra khỏi khóa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
      Catch ex As Exception
        Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
      Finally
        ' The cursor is reset here on every path, including exceptions, on top of the resets in
        ' the branches above.
        Me.Cursor = Cursors.Default
      End Try
    End Sub

    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If grdViewUserMoodle.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim clsExport As New ExportToExcel
            Dim arrData As New ArrayList
            ' The title goes in cell A1 and the selected department's name in A2. Then the grid's
            ' rows are exported as they are currently shown.
            arrData.Add(New Xls_title("A1", "A1", "DANH SÁCH GIẢNG VIÊN", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
            Dim sKhoaHoc As String = cmbKhoa.Text.Trim
            arrData.Add(New Xls_title("A2", "A2", sKhoaHoc, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
            clsExport.ExportFromDataGridViewToExcel(grdViewUserMoodle, arrData, 3, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
