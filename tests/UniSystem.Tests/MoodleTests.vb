Imports System.Net
Imports Newtonsoft.Json.Linq

''' <summary>Moodle: student and teacher accounts with their cohorts, course enrolment, grades.</summary>
Public Class MoodleTests
    ''' <summary>
    ''' Reads the Moodle server at MoodleUrl through its /state page as JSON. The tests check the
    ''' users, cohorts and enrolments arrays it returns.
    ''' </summary>
    Private Shared Function State() As JObject
        ' The UTF-8 encoding lets the Vietnamese text in the JSON decode as sent.
        Using w As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Return JObject.Parse(w.DownloadString(StandIns.MoodleUrl & "/state"))
        End Using
    End Function

    ''' <summary>
    ''' Creates a Moodle account for student SV900 of a new class, reads its grades back through the
    ''' report form, then deletes the account.
    ''' </summary>
    <Fact>
    Public Sub StudentAccountsCohortGradesAndDeletion()
        StandIns.Admin()
        Dim lop As Integer = AccountTests.NewClassWithStudent("TH-K24", "SV900")
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmMoodleUserSinhVien
                frm.Show()
                AccountTests.SelectClass(frm.trvLop, lop)
                StandIns.ClickCell(frm.grdViewDanhSachSinhVien, "Ma_sv", "SV900", "Chon")
                StandIns.Click(frm.cmdCreateUserMoodle)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Đã tạo thành công 1 tài khoản sinh viên !", msgs)
        ' The username is the Ma_sv in lower case ("SV900" gives "sv900"); Single fails if no
        ' user, or more than one, has it.
        Dim user As JObject = State()("users").Cast(Of JObject).Single(Function(u) u.Value(Of String)("username") = "sv900")
        ' The user's idnumber carries the class key, and the cohort with that same idnumber must
        ' hold sv900 and no one else.
        Assert.Equal(lop.ToString, user.Value(Of String)("idnumber"))
        Assert.Equal({"sv900"}, State()("cohorts").Cast(Of JObject).Single(Function(c) c.Value(Of String)("idnumber") = lop.ToString)("members").Select(Function(m) m.ToString))

        Dim userId As Integer = user.Value(Of Integer)("id")
        Using w As New WebClient
            ' Grades 8 and 6 are posted straight to the server for course 2, items 11 and 12, so
            ' the report has values to show.
            w.UploadString(StandIns.MoodleUrl & "/grade?courseid=2&userid=" & userId & "&itemid=11&grade=8", "")
            w.UploadString(StandIns.MoodleUrl & "/grade?courseid=2&userid=" & userId & "&itemid=12&grade=6", "")
        End Using
        Dim marks As String = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmMoodleUserStudentReportGrades
                frm.Show()
                frm.cmbCategories.SelectedIndex = 0
                frm.cmbCourses.SelectedIndex = 0
                AccountTests.SelectClass(frm.trvLop, lop)
                ' Only the first row of the grid's view is read; the new class holds the single
                ' student SV900.
                Dim r As DataRowView = CType(frm.grdViewDiem.DataSource, DataView)(0)
                Dim result As String = r("username").ToString & " " & r("DiemTP11").ToString & " " & r("DiemTP12").ToString & " " & r("TongDiem").ToString &
                    " " & String.Join(",", frm.grdViewDiem.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).Skip(4))
                frm.Close()
                ' The messages are appended to the result, so any dialog text would make it differ
                ' from the expected string; none is expected.
                Return result & String.Join("|", d.Messages)
            End Using
        End Function)
        Assert.Equal("sv900 8 6 7 Bài kiểm tra 1,Bài kiểm tra 2,Tổng điểm", marks)

        msgs = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmMoodleUserSinhVien
                frm.Show()
                AccountTests.SelectClass(frm.trvLop, lop)
                ' Deletion works from the grid of Moodle users, where the row is found by username
                ' rather than by Ma_sv.
                StandIns.ClickCell(frm.grdViewUserMoodle, "username", "sv900", "Chon")
                StandIns.Click(frm.cmdDeleteUserMoodle)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Đã xóa thành công 1 tài khoản học viên khỏi hệ thống LMS Moodle !", msgs)
        Assert.DoesNotContain(State()("users").Cast(Of JObject), Function(u) u.Value(Of String)("username") = "sv900")
        ' The class cohort is still there after the deletion, but its members list must be empty.
        Assert.Empty(State()("cohorts").Cast(Of JObject).Single(Function(c) c.Value(Of String)("idnumber") = lop.ToString)("members"))
    End Sub

    ''' <summary>
    ''' Creates a Moodle account for a new teacher, enrols it in the first course and removes it
    ''' again. It checks the enrolment role, the cohort, the idnumber and the three messages.
    ''' </summary>
    <Fact>
    Public Sub TeacherAccountsAndCourseEnrolment()
        StandIns.Admin()
        Dim cb As Integer = AccountTests.NewTeacher("GV900", "Đỗ Văn Em")
        ' The Moodle username is expected as Ten_dang_nhap in lower case: "EmDV" becomes "emdv".
        Db.Exec("UPDATE tkbGiaoVien SET Ten_dang_nhap = 'EmDV', Mat_khau = 'Pass123' WHERE ID_cb = @cb", Db.P("@cb", cb))
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmMoodleUserGiangVien
                frm.Show()
                ' Department key 1 matches the "Khoa1" idnumber and cohort asserted at the end.
                frm.cmbKhoa.SelectedValue = 1
                StandIns.ClickCell(frm.grdViewDanhSachGiangVien, "ID_cb", cb, "Chon")
                StandIns.Click(frm.cmdCreateUserMoodle)
                frm.Close()
                Dim reg As New frmMoodleUserTeacherRegisterCourse
                reg.Show()
                reg.cmbCategories.SelectedIndex = 0
                reg.cmbCourses.SelectedIndex = 0
                reg.cmbKhoa.SelectedValue = 1
                StandIns.ClickCell(reg.grdViewUserMoodle, "username", "emdv", "Chon")
                StandIns.Click(reg.cmdRegisterCourse)
                ' Checked while the form is still open: the first enrolment must carry roleid 3.
                Assert.Equal("3", State()("enrolments")(0)("roleid").ToString)
                ' The teacher stays ticked: the same tick takes him off the course.
                StandIns.Click(reg.cmdRemoveCourse)
                reg.Close()
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Đã tạo thành công 1 tài khoản giảng viên !", msgs)
        Assert.Contains("Đã phân giảng dạy khóa học thành công 1 tài khoản giảng viên !", msgs)
        Assert.Contains("Đã xóa thành công 1 giảng viên khỏi khóa học trên hệ thống LMS Moodle !", msgs)
        Dim st As JObject = State()
        Assert.Equal("Khoa1", st("users").Cast(Of JObject).Single(Function(u) u.Value(Of String)("username") = "emdv").Value(Of String)("idnumber"))
        Assert.Contains("emdv", st("cohorts").Cast(Of JObject).Single(Function(c) c.Value(Of String)("idnumber") = "Khoa1")("members").Select(Function(m) m.ToString))
        ' Once the teacher is removed, no enrolment is left, while the account and its cohort
        ' membership stay.
        Assert.Empty(st("enrolments"))
    End Sub
End Class
