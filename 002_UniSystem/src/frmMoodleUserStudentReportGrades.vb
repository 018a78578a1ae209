' Shows the Moodle grade report for one class of students next to their names, and lets the user
' filter, export and change course enrolments for them. On load, the Moodle host and token are
' read from the system parameters and the category list is filled. Picking a category fills the
' course list. Picking a course or a single class in trvLop fetches that class's users, merges the
' course's grade items into the same table and rebuilds the grid columns from TPDiem. The Loader
' flag keeps the combo handlers idle until Load has finished, and dsID_lop keeps the last loaded
' class so the user list can be fetched again after an unenrol.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports GarviLin.Client.Connection
Imports GarviLin.Client
Imports GarviLin.UniLibrary
Imports Newtonsoft.Json
Public Class frmMoodleUserStudentReportGrades
    ''' <summary>
    ''' Loader stays False while Load fills the combos, so their SelectedIndexChanged handlers do
    ''' nothing until setup is complete. dsID_lop holds the single class id last passed to the
    ''' Moodle user lookup.
    ''' </summary>
    Dim Loader As Boolean = False, dsID_lop As String = "", mdt As DataTable
    Dim objDanhSach As DanhSachSinhVien_BLL
    ''' <summary>
    ''' These values are replaced in Load from the "Moodle_urlHost" and "Moodle_Token" system
    ''' parameters before any Moodle call is made.
    ''' </summary>
    Dim urlHost As String = "https://lms.school.example", token As String = "YOUR_MOODLE_TOKEN"
    Dim clsMoodleUser As New GarviLin.UniLibrary.MoodleIntegrationUser, clsMoodleCourse As New GarviLin.UniLibrary.MoodleIntegrationCourse,
        clsMoodleReport As New GarviLin.UniLibrary.MoodleIntegrationReport
    ''' <summary>
    ''' Passed to the grade report call in trvLop_Select and then read by FormatDataView. While it
    ''' is Nothing the grid shows only the name and total columns.
    ''' </summary>
    Dim TPDiem As List(Of GarviLin.UniLibrary.Gradeitems)

    ''' <summary>
    ''' Rebuilds every grid column from scratch, so it is called after each new data source. The
    ''' order is four name columns, then one column per manual grade item in TPDiem order, then
    ''' TongDiem.
    ''' </summary>
    Private Sub FormatDataView()
        Try
            ' Clearing first stops the columns of the previous course from piling up when the
            ' course or class changes.
            grdViewDiem.Columns.Clear()

            Dim colID_Lop As New DataGridViewTextBoxColumn
            With colID_Lop
                .Name = "username"
                .DataPropertyName = "username"
                .HeaderText = "Tên đăng nhập"
                .Width = 120
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colID_Lop)

            Dim colMaSV As New DataGridViewTextBoxColumn
            With colMaSV
                .Name = "lastname"
                .DataPropertyName = "lastname"
                .HeaderText = "Họ"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colMaSV)

            Dim colHoDem As New DataGridViewTextBoxColumn
            With colHoDem
                .Name = "firstname"
                .DataPropertyName = "firstname"
                .HeaderText = "Tên"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colHoDem)

            Dim colFullname As New DataGridViewTextBoxColumn
            With colFullname
                .Name = "fullname"
                .DataPropertyName = "fullname"
                .HeaderText = "Tên đầy đủ"
                .Width = 250
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colFullname)
            If TPDiem IsNot Nothing Then
                For Each o As GarviLin.UniLibrary.Gradeitems In TPDiem
                    ' Only grade items of type "manual" get a column, and other item types are
                    ' skipped. For an item with id 42 the column is named and bound to "DiemTP42",
                    ' so the merged table must have a field with exactly that name or the cells
                    ' stay empty.
                    If o.itemtype = "manual" Then

                        Dim C_TP As New DataGridViewTextBoxColumn
                        C_TP.Name = "DiemTP" & o.id.ToString
                        C_TP.DataPropertyName = "DiemTP" & o.id.ToString
                        C_TP.HeaderText = o.itemname
                        C_TP.ToolTipText = o.itemname
                        C_TP.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        C_TP.Width = 70
                        C_TP.ReadOnly = True
                        C_TP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        C_TP.DefaultCellStyle.NullValue = ""
                        ' "N1" shows one decimal place, so a grade of 7.25 appears as 7.3.
                        C_TP.DefaultCellStyle.Format = "N1"
                        C_TP.SortMode = DataGridViewColumnSortMode.NotSortable
                        grdViewDiem.Columns.Add(C_TP)
                    End If
                Next
            End If
            Dim colDiem As New DataGridViewTextBoxColumn
            With colDiem
                .Name = "TongDiem"
                .DataPropertyName = "TongDiem"
                .HeaderText = "Tổng điểm"
                .Width = 70
                .DefaultCellStyle.Format = "N1"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDiem)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmUserSinhVien_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '************************************************
        Call trvLop.Load_TreeView()
        ' The grid is set up before any data arrives, and FormatDataView later adds the columns.
        SetUpDataGridView(grdViewDiem)
        '================================================================
        Dim tsht As New ThamSoHeThong_BLL, qct As New QuyCheDaoTao
        ' The parameter table for gID_ph is loaded once, and both Moodle keys are read from the
        ' same view.
        Dim _view_tsht As DataView = tsht.Load_ThamSoHeThong(gID_ph).DefaultView
        urlHost = tsht.Doc_tham_so(_view_tsht, "Moodle_urlHost")
        token = tsht.Doc_tham_so(_view_tsht, "Moodle_Token")

        Dim list As DataTable = clsMoodleCourse.core_course_get_categories(urlHost, token)
        ' Courses are not filled here. While Loader is False, the category handler ignores the
        ' initial selection, so it is run once for that selection after Loader is set.
        If cmbCategories IsNot Nothing Then
            FillCombo(cmbCategories, list.DefaultView, "id", "name")
        End If

        Loader = True
        cmbCategories_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub frmUserSinhVien_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient from gBgColor1 at the top to gBgColor2 at the
        ' bottom. Using disposes of the brush after each paint.
        Using brush As Drawing.Brush = New LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub
    Private Sub trvLop_Select() Handles trvLop.TreeNodeSelected_
        Try
            If (Loader) Then
                ' Only one positive class id is accepted. For example, "12" loads, while "12,15"
                ' (several classes) and "0" are skipped. A non-numeric id makes CInt throw, and
                ' the Catch below shows the message instead.
                If (trvLop.ID_lop_list IsNot Nothing) AndAlso (Not trvLop.ID_lop_list.Contains(",")) AndAlso (CInt(trvLop.ID_lop_list) > 0) Then
                    dsID_lop = trvLop.ID_lop_list
                    Dim mdt_user As DataTable = clsMoodleUser.core_user_get_users_by_field(urlHost, token, dsID_lop)

                    ' The grade items of the selected course are merged into the user table.
                    ' TPDiem, which FormatDataView reads next, is passed in the same call.
                    mdt_user = clsMoodleReport.gradereport_user_get_grade_items(urlHost, token, CStr(cmbCourses.SelectedValue), mdt_user, TPDiem)

                    grdViewDiem.DataSource = mdt_user.DefaultView
                    FormatDataView()
                    lblUsers.Text = CStr(mdt_user.Rows.Count)
                    ' Applies the current search text again, so a reload does not drop the filter
                    ' and lblUsers shows the filtered count.
                    txtUser_TextChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The filter is set on the grid's DataView, so rows are hidden without fetching anything
    ''' again. An empty box leaves the filter "1=1", which shows every row.
    ''' </summary>
    Private Sub txtUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged
        Dim dv As DataView = grdViewDiem.DataSource
        If dv Is Nothing Then Exit Sub
        dv.RowFilter = ""
        Dim _RowFilter As String = "1=1"
        If Me.txtUser.Text.Trim <> "" Then
            ' Single quotes are doubled so the text stays inside the filter's string literal. For
            ' example, O'Hara becomes O''Hara. The username must match exactly, while fullname
            ' only has to contain the text.
            Dim _Text As String = txtUser.Text.Trim.Replace("'", "''")
            _RowFilter += " AND (username = '" & _Text & "' OR fullname like '%" & EscapeLike(_Text) & "%')"
        End If
        dv.RowFilter = _RowFilter
        grdViewDiem.DataSource = dv
        lblUsers.Text = CStr(dv.Count)
    End Sub

    ''' <summary>
    ''' Wraps the wildcard and bracket characters of a DataView LIKE pattern in brackets so they
    ''' match literally. For example, "50%" becomes "50[%]" and "a*b" becomes "a[*]b".
    ''' </summary>
    Private Function EscapeLike(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In s
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

    Private Sub cmbCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategories.SelectedIndexChanged
        If (Loader) Then
            ' A category must be selected before courses are fetched. The comparison is made on
            ' the Object SelectedValue.
            If cmbCategories.SelectedValue > 0 Then
                Dim tbCourses As DataTable = clsMoodleCourse.core_course_get_courses_by_field(urlHost, token, CStr(cmbCategories.SelectedValue))
                ' If the course lookup returns Nothing, the course list keeps its previous
                ' entries.
                If Not tbCourses Is Nothing Then
                    FillCombo(cmbCourses, tbCourses.DefaultView, "id", "fullname")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A course change reloads the grid for the class already chosen in the tree. The Loader gate
    ''' keeps this from running while Load is filling the combos.
    ''' </summary>
    Private Sub cmbCourses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCourses.SelectedIndexChanged
        If (Loader) Then
            trvLop_Select()
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdRegisterCourse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The same rule as in trvLop_Select applies: the class id must be a single id (no
            ' comma), and a course must be selected.
            If (trvLop.ID_lop_list <> "") AndAlso (Not trvLop.ID_lop_list.Contains(",")) And (cmbCourses.SelectedValue > 0) Then
                Dim dta As DataView = grdViewDiem.DataSource
                Dim _check As Boolean = False, _tong As Integer = 0, i As Integer, ret As String, roleid As Integer = 5
                Me.Cursor = Cursors.WaitCursor
                ' The result column is added only once, so repeated runs write into the same
                ' column. Each checked row shows either the success text or the raw reply.
                If Not dta.Table.Columns.Contains("CreateUserResult") Then
                    dta.Table.Columns.Add("CreateUserResult")
                End If

                If dta.Count > 0 Then
                    ' The DataView is walked, not the table, so only rows that pass the current
                    ' search filter are considered.
                    For i = 0 To dta.Count - 1
                        ' A row is enrolled only when its "Chon" value is non-empty and converts
                        ' to True. Empty values are skipped before CBool can fail on them.
                        If dta(i)("Chon").ToString <> "" AndAlso CBool(dta(i)("Chon")) Then
                            ret = clsMoodleCourse.enrol_manual_enrol_users(urlHost, token, roleid, CInt(dta(i)("id")), CInt(cmbCourses.SelectedValue))
                            ' A reply of the literal text "null" counts as success, and only those
                            ' replies are added to _tong for the summary message.
                            If ret = "null" Then
                                dta(i)("CreateUserResult") = "Đăng ký thành công"
                                _tong += 1
                            Else
                                dta(i)("CreateUserResult") = ret
                            End If
                        End If
                    Next
                End If
                Me.Cursor = Cursors.Default
                Thongbao("Đã đăng ký khóa học thành công " & _tong.ToString & " tài khoản sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn đến lớp và khóa học để đăng ký cho tài khoản học viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Unenrols the checked rows that pass the current filter from the selected course. It counts
    ''' successes the same way as the enrol handler.
    ''' </summary>
    Private Sub cmdRemoveCourse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dta As DataView = grdViewDiem.DataSource
        Dim _tong As Integer = 0, recfrom As Integer, ret As String, i As Integer, roleid As Integer = 5, dtUser As DataTable, bOK As Boolean = False
        recfrom = 0 : ret = ""
        Me.Cursor = Cursors.WaitCursor
        If (trvLop.ID_lop_list <> "") AndAlso (Not trvLop.ID_lop_list.Contains(",")) And (cmbCourses.SelectedValue > 0) Then
            For i = 0 To dta.Count - 1
                If dta(i)("Chon").ToString <> "" AndAlso CBool(dta(i)("Chon")) Then
                    ret = clsMoodleCourse.enrol_manual_unenrol_users(urlHost, token, roleid, CInt(dta(i)("id")), CInt(cmbCourses.SelectedValue))
                    If ret = "null" Then
                        _tong += 1
                    End If
                End If
            Next
            Me.Cursor = Cursors.Default

            ' After at least one removal, the grid is rebound to a fresh user list for dsID_lop.
            ' That table has no merged grade columns.
            If _tong > 0 Then
                Thongbao("Đã xóa thành công " & _tong.ToString & " học viên khỏi khóa học trên hệ thống LMS Moodle !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                dtUser = clsMoodleUser.core_user_get_users_by_field(urlHost, token, dsID_lop)
                grdViewDiem.DataSource = dtUser.DefaultView
                lblUsers.Text = CStr(dtUser.Rows.Count)
            Else
                Thongbao("Bạn hãy chọn tài khoản học viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Else
            ' The cursor is reset on this branch too, because the wait cursor was set before the
            ' check.
            Me.Cursor = Cursors.Default
            Thongbao("Bạn phải chọn đến lớp và khóa học để xóa học viên ra khỏi khóa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If

    End Sub

    ''' <summary>
    ''' Exports what grdViewDiem currently shows, under a bold list title in A1 and the class title
    ''' from trvLop in A2. Nothing is exported until a class has been loaded.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click
        Try
            If Not grdViewDiem.DataSource Is Nothing Then
                Dim Export As New ExportToExcel
                Dim _ArrayList As New ArrayList
                _ArrayList.Add(New Xls_title("A1", "A1", "DANH SÁCH SINH VIÊN", New Font("Times New Roman", 14, FontStyle.Bold), Color.Black))
                _ArrayList.Add(New Xls_title("A2", "A2", trvLop.Tieu_de.Trim, New Font("Times New Roman", 12, FontStyle.Regular), Color.Black))
                Export.ExportFromDataGridViewToExcel(grdViewDiem, _ArrayList, 3, 1, "Times New Roman", 12)
            Else
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
