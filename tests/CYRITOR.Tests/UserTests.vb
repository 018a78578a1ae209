''' <summary>Logins of CYRITOR: adding one, its roles, the departments it sees, and logging in with it.</summary>
Public Class UserTests
    ''' <summary>
    ''' The users window is filled and saved, and the collected messages are returned. Calling it
    ''' twice with one name tests the duplicate check.
    ''' </summary>
    Private Shared Function AddUser(ByVal name As String) As List(Of String)
        Return DossierTests.Run(Sub(d)
                                    Dim frm As New frmUsers("")
                                    frm.Show()
                                    frm.txtUserName.Text = name
                                    frm.txtFullName.Text = "Người dùng " & name
                                    frm.txtPassWord.Text = "Mk@6a"
                                    RecordTests.Fire(frm, "cmdSave_Click")
                                    frm.Close()
                                End Sub)
    End Function

    <Fact>
    Public Sub NewLoginGetsRolesAndLogsIn()
        DossierTests.Prepare()
        ' The tick suffix gives a new login name on most runs, so the first add succeeds.
        Dim name As String = "u6a" & (Now.Ticks Mod 100000).ToString
        Assert.Contains("Bạn đã cập nhật thành công !", AddUser(name))
        ' The same name a second time must be refused with the duplicate message.
        Assert.Contains("Tên đăng nhập này đã tồn tại !", AddUser(name))
        Dim userID As Integer = CInt(Db.Scalar("SELECT UserID FROM htUsers WHERE UserName = @U", Db.P("@U", name)))
        ' The admin role, ticked in the roles dialog.
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmUsersGanVaiTro(New Users_BLL, userID)
                                        frm.Show()
                                        Dim dv As DataView = frm.grdViewVaiTro.DataSource
                                        ' The role is ticked by setting Chon in the bound data
                                        ' rather than by a click; First throws if role 1 is not
                                        ' listed.
                                        dv.Cast(Of DataRowView)().First(Function(r) CInt(r("ID_vai_tro")) = 1)("Chon") = 1
                                        RecordTests.Fire(frm, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        Assert.Contains("Bạn đã cập nhật thành công !", msgs)
        ' COUNT(*) comes back as a 64-bit value, hence 1L and CLng.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM htUsersVaiTro WHERE UserID = @ID AND ID_vai_tro = 1", Db.P("@ID", userID))))
        ' The new login opens CYRITOR with the role's rights.
        Dim tag As Object = Nothing
        Dim rights As Integer = 0
        msgs = DossierTests.Run(Sub(d)
                                    Dim frm As New frmLogin
                                    frm.Show()
                                    frm.txtUserName.Text = name
                                    frm.txtPassWord.Text = "Mk@6a"
                                    ' The form sets its Tag on login, and the test reads "1" as a
                                    ' successful login; the form is left open.
                                    frm.cmdDangNhap.PerformClick()
                                    tag = frm.Tag
                                    ' The rights are counted while the new login is the current
                                    ' user.
                                    rights = mdlCommon.gobjUser.Quyen.Count
                                End Sub)
        Assert.Equal("", String.Join("|", msgs))
        Assert.Equal("1", CStr(tag))
        ' A lower bound is used rather than an exact count.
        Assert.True(rights >= 65)
        ' The current user is a shared global, so admin is restored for the tests that follow.
        Ui.Run(Sub() mdlCommon.AutoLogin("admin"))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        DossierTests.Prepare()
        Dim tag As Object = Nothing
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmLogin
                                        frm.Show()
                                        frm.txtUserName.Text = "admin"
                                        frm.txtPassWord.Text = "sai"
                                        frm.cmdDangNhap.PerformClick()
                                        tag = frm.Tag
                                        frm.Close()
                                    End Sub)
        ' Exactly one message, the wrong-password one, with nothing else shown.
        Assert.Equal({"Mật khẩu không đúng, nhập mật khẩu khác !"}, msgs.ToArray())
        Assert.NotEqual("1", CStr(tag))
    End Sub

    <Fact>
    Public Sub DepartmentsOfALoginAreStoredAndLimitWhatItSees()
        DossierTests.Prepare()
        Dim name As String = "p6a" & (Now.Ticks Mod 100000).ToString
        AddUser(name)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmUsersGanPhongBan(name)
                                        frm.Show()
                                        Dim trv As TreeView = CType(frm.DonViPhongBanPhanQuyen1.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                                        Dim unit As TreeNode = trv.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Đơn vị hồ sơ 6a")
                                        ' Ticked with the mouse: the unit and its departments.
                                        unit.Checked = True
                                        frm.DonViPhongBanPhanQuyen1.GetType().GetMethod("trvDonViPhongBan_AfterCheck", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                            .Invoke(frm.DonViPhongBanPhanQuyen1, New Object() {trv, New TreeViewEventArgs(unit, TreeViewAction.ByMouse)})
                                        RecordTests.Fire(frm, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        Assert.Contains("Bạn đã cập nhật thành công !", msgs)
        ' The stored list is split on commas and repeats are removed, so it must hold only the
        ' prepared department, however often it appears.
        Assert.Equal({DossierTests.ID_phong_ban.ToString}, Db.Scalar("SELECT ID_phong_ban_access_list FROM htUsers WHERE UserName = @U", Db.P("@U", name)).ToString.Split(","c).Distinct().ToArray())
        ' Logged in, the user sees only that department's staff.
        Dim codes As New List(Of String)
        DossierTests.Run(Sub(d)
                             ' The test logs in as the new user, loads the staff list with that
                             ' user's access list, and keeps the distinct department IDs before
                             ' switching back to admin.
                             mdlCommon.AutoLogin(name)
                             codes.AddRange(New HoSoChinh_BLL().Load_HoSoChinh_List(mdlCommon.gobjUser.ID_phong_ban_access_list).Rows.Cast(Of DataRow)().Select(Function(r) r("ID_phong_ban").ToString).Distinct())
                             mdlCommon.AutoLogin("admin")
                         End Sub)
        Assert.Equal({DossierTests.ID_phong_ban.ToString}, codes.ToArray())
    End Sub

    ''' <summary>A department with a sub-department, ticked with the mouse: both are stored.</summary>
    <Fact>
    Public Sub ADepartmentWithASubDepartmentIsStoredWhenTicked()
        DossierTests.Prepare()
        ' The IDs are fixed, and ON CONFLICT DO NOTHING lets the test run again on a database that
        ' already holds these rows.
        Db.Exec("INSERT INTO hrDonVi (ID_don_vi, Ma_don_vi, Ten_don_vi) VALUES (9767, 'ZZ6I', 'Đơn vị quyền 6h') ON CONFLICT DO NOTHING")
        ' 9787 has 9786 as its ID_phong_ban_cha, making it the sub-department.
        Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES (9786, 'ZZ6I1', 'Phòng quyền 6h', 9767, 0), " & _
                "(9787, 'ZZ6I2', 'Tổ quyền 6h', 9767, 9786) ON CONFLICT DO NOTHING")
        Dim name As String = "q6h" & (Now.Ticks Mod 100000).ToString
        AddUser(name)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmUsersGanPhongBan(name)
                                        frm.Show()
                                        Dim trv As TreeView = CType(frm.DonViPhongBanPhanQuyen1.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
                                        ' Nodes(0) is taken to be the top department, 9786, under
                                        ' the unit.
                                        Dim dept As TreeNode = trv.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Đơn vị quyền 6h").Nodes(0)
                                        dept.Checked = True
                                        frm.DonViPhongBanPhanQuyen1.GetType().GetMethod("trvDonViPhongBan_AfterCheck", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                            .Invoke(frm.DonViPhongBanPhanQuyen1, New Object() {trv, New TreeViewEventArgs(dept, TreeViewAction.ByMouse)})
                                        RecordTests.Fire(frm, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        Assert.Contains("Bạn đã cập nhật thành công !", msgs)
        ' The IDs are sorted as strings, so storage order does not matter. Both parent and child
        ' must be present after only the parent was ticked.
        Assert.Equal({"9786", "9787"}, Db.Scalar("SELECT ID_phong_ban_access_list FROM htUsers WHERE UserName = @U", Db.P("@U", name)).ToString.Split(","c).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub UsersListShowsTheLogins()
        DossierTests.Prepare()
        Dim names As New List(Of String)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmUsersList
                                        frm.Show()
                                        names.AddRange(CType(frm.grdViewUser.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) r("UserName").ToString))
                                        frm.Close()
                                    End Sub)
        Assert.Equal("", String.Join("|", msgs))
        ' Contains, because other logins from earlier tests are also listed.
        Assert.Contains("admin", names)
    End Sub

    ''' <summary>The report headings of a unit, added in the headings window (menu 4708) and read back by the reports.</summary>
    <Fact>
    Public Sub ReportHeadingsAreStored()
        DossierTests.Prepare()
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmTieuDeBaoCao
                                        frm.Show()
                                        ' The row is added straight to the grid's DataTable,
                                        ' standing in for typing it, and the save handler then
                                        ' stores it.
                                        Dim dt As DataTable = CType(frm.grdViewTieuDe.DataSource, DataTable)
                                        Dim r As DataRow = dt.NewRow()
                                        r("ID_dv") = "Z6A"
                                        r("Tieu_de_Ten_truong") = "TRƯỜNG THỬ 6A"
                                        r("Tieu_de_noi_ky") = "Hà Nội"
                                        dt.Rows.Add(r)
                                        RecordTests.Fire(frm, "cmdSave_Click")
                                        frm.Close()
                                    End Sub)
        Assert.Equal({"Bạn đã cập nhật thành công !"}, msgs.ToArray())
        ' The headings are read back through the reports' own class for unit Z6A. Exactly one
        ' heading is expected.
        Dim td As New BaoCaoTieuDe_BLL("Z6A", 1)
        Assert.Equal(1, td.Count)
        Assert.Equal("TRƯỜNG THỬ 6A", td.BaoCaoTieuDe(0).Tieu_de_Ten_truong)
        Assert.Equal("Hà Nội", td.BaoCaoTieuDe(0).Tieu_de_noi_ky)
    End Sub

    ''' <summary>The log lookup lists the events of the dates chosen, of the user typed.</summary>
    <Fact>
    Public Sub LogLookupListsTheUsersEvents()
        DossierTests.Prepare()
        ' The event is stamped with the current time because the test sets no dates and relies on
        ' the window's default range covering now.
        Db.Exec("INSERT INTO htSuKienNguoiDung (ID_phan_he, Su_kien, UserName, Thoi_diem, May_tram, Noi_dung, Chuc_nang) VALUES (9, 1, 'nhatky6a', LOCALTIMESTAMP, '127.0.0.1', 'Đăng nhập', 'Login')")
        Dim rows As New List(Of String)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmTraCuuLog
                                        frm.Show()
                                        frm.txtUserName.Text = "nhatky6a"
                                        frm.cmdSearch.PerformClick()
                                        rows.AddRange(CType(frm.grdViewLog.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) r("UserName").ToString & " " & r("Noi_dung").ToString))
                                        frm.Close()
                                    End Sub)
        Assert.Equal("", String.Join("|", msgs))
        ' Exactly one row for this user: the event inserted above.
        Assert.Equal({"nhatky6a Đăng nhập"}, rows.ToArray())
    End Sub

    ''' <summary>Outside hosts stay closed: the feedback mail goes through the licence client, which refuses; the database backup needs SQL Server with the licence server's login, and reports its failure.</summary>
    <Fact>
    Public Sub FeedbackAndBackupReportTheClosedLicencePath()
        DossierTests.Prepare()
        ' The feedback is sent first and the backup second, and the messages are checked in that
        ' order.
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim fb As New frmFeedback
                                        fb.Show()
                                        fb.txtTieu_de.Text = "Góp ý"
                                        fb.txtNoi_dung.Text = "Nội dung góp ý"
                                        fb.cmdSend.PerformClick()
                                        fb.Close()
                                        Dim bk As New frmBackUpDataBase
                                        bk.Show()
                                        bk.cmdBackUp.PerformClick()
                                        bk.Close()
                                    End Sub)
        Assert.Equal(2, msgs.Count)
        Assert.Equal("Không gửi được phản hồi, hãy thử lại sau !", msgs(0))
        ' StartsWith, because the backup's failure message continues after this sentence.
        Assert.StartsWith("Bạn sao lưu không thành công cơ sở dữ liệu.", msgs(1))
    End Sub

    ''' <summary>A login changes its own password from CYRITOR's system menu (UniSystem's window), then logs in with it.</summary>
    <Fact>
    Public Sub PasswordIsChangedFromTheSystemMenu()
        DossierTests.Prepare()
        Dim name As String = "m6a" & (Now.Ticks Mod 100000).ToString
        AddUser(name)
        Dim msgs = DossierTests.Run(Sub(d)
                                        ' The new user is logged in first, so the password change
                                        ' applies to that login; a failed login fails the test
                                        ' here.
                                        Assert.True(mdlCommon.AutoLogin(name))
                                        Dim frm As New UniSystem.frmChangePassword
                                        frm.Show()
                                        ' The fields are found by name with a nested search, and
                                        ' (0) throws if one is missing.
                                        frm.Controls.Find("txtNewPassword", True)(0).Text = "Moi6a@2026"
                                        frm.Controls.Find("txtNewPasswordTry", True)(0).Text = "Moi6a@2026"
                                        frm.cmdSave.PerformClick()
                                        ' Admin is restored before the run ends, since the current
                                        ' user is shared.
                                        mdlCommon.AutoLogin("admin")
                                    End Sub)
        Assert.Contains("Bạn đã thay đổi mật khẩu thành công !", msgs)
        Dim tag As Object = Nothing
        DossierTests.Run(Sub(d)
                             Dim frm As New frmLogin
                             frm.Show()
                             frm.txtUserName.Text = name
                             frm.txtPassWord.Text = "Moi6a@2026"
                             ' A login with the new password must succeed, giving Tag "1".
                             frm.cmdDangNhap.PerformClick()
                             tag = frm.Tag
                             mdlCommon.AutoLogin("admin")
                         End Sub)
        Assert.Equal("1", CStr(tag))
    End Sub
End Class
