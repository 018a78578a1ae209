Imports GarviLin.BLL.Business

''' <summary>Users: add, edit, roles, delete and its refusals; rights, scopes, advisers; passwords.</summary>
Public Class UsersTests
    ''' <summary>
    ''' Each class is created with the same fixed ID_he, faculty, intake, specialization and years.
    ''' Only the name differs, and the new ID_lop is returned.
    ''' </summary>
    Private Shared Function NewClass(ByVal Ten_lop As String) As Integer
        Return CInt(Db.Scalar("INSERT INTO svLop (Ten_lop, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, Nien_khoa) VALUES (@t, 1, 1, 2024, 1, '2024-2028') RETURNING ID_lop", Db.P("@t", Ten_lop)))
    End Function

    <Fact>
    Public Sub UsersAddEditRolesAndDeleteRefusedWhileHoldingARole()
        StandIns.Admin()
        Dim shown As New List(Of String)
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                ' The callback handles each form as it appears. The save click is posted with
                ' BeginInvoke so that it runs from the form's message queue after the callback
                ' returns.
                d.OnForm = Function(f)
                               If TypeOf f Is frmUsers Then
                                   Dim u = CType(f, frmUsers)
                                   ' Tag 0 marks the add form, which alone gets a login, password
                                   ' and email. The full name differs between add and edit, so the
                                   ' edit really changes something and is logged.
                                   If CInt(u.Tag) = 0 Then
                                       u.txtUserName.Text = "gv01"
                                       u.txtPassWord.Text = "Abc123"
                                       u.txtEmail.Text = "gv01@127.0.0.1"
                                   End If
                                   u.txtFullName.Text = If(CInt(u.Tag) = 0, "Nguyễn Văn A", "Nguyễn Văn An")
                                   u.BeginInvoke(Sub() StandIns.Click(u.cmdSave))
                                   Return True
                               ElseIf TypeOf f Is frmUsersGanVaiTro Then
                                   ' The roles held show ticked (admin's too); a click ticks gv01's first, the next takes it away.
                                   Dim g = CType(f, frmUsersGanVaiTro)
                                   ' The tick before and after one click on role 1 is recorded
                                   ' with the user name taken from the form's title. For example,
                                   ' "gv01-x" means the box was unticked and the click ticked it.
                                   Dim drawn As String = If(StandIns.Ticked(g.grdVaiTro, "ID_vai_tro", 1, "Chon"), "x", "-")
                                   StandIns.ClickCell(g.grdVaiTro, "ID_vai_tro", 1, "Chon")
                                   shown.Add(f.Text.Split(" "c).Last & drawn & If(StandIns.Ticked(g.grdVaiTro, "ID_vai_tro", 1, "Chon"), "x", "-"))
                                   ' The admin's form returns before its save is posted, so
                                   ' clearing admin's tick is never stored. The count of admin's
                                   ' role 1 rows stays 1.
                                   If f.Text.EndsWith("admin") Then Return False
                                   g.BeginInvoke(Sub()
                                                     StandIns.Click(g.cmdSave)
                                                     g.Close()
                                                 End Sub)
                                   Return True
                               End If
                               Return False
                           End Function
                Dim frm As New frmUsersList
                frm.Show()
                StandIns.Click(frm.cmdAdd)
                frm.txtHo_ten.Text = "Nguyễn Văn"
                ' Filtering by the typed name prefix leaves the count at 1, the user just added.
                ' The filter is then cleared so the grid lists everyone again.
                Assert.Equal("1", frm.txtSo_nguoi_dung.Text)
                frm.txtHo_ten.Text = ""
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "gv01")
                StandIns.Click(frm.cmdEdit)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "gv01")
                StandIns.Click(frm.cmdGan_quyen)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "gv01")
                ' This first delete comes while gv01 holds role 1 and must be refused. The second
                ' assignment then removes the role, so the final delete succeeds.
                StandIns.Click(frm.cmdDelete)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "gv01")
                StandIns.Click(frm.cmdGan_quyen)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "admin")
                StandIns.Click(frm.cmdGan_quyen)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "gv01")
                StandIns.Click(frm.cmdDelete)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' The three marks follow the order of the assignment calls: gv01 given the role, gv01
        ' losing it, and admin's tick cleared but not saved.
        Assert.Equal({"gv01-x", "gv01x-", "adminx-"}, shown)
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM htUsersVaiTro WHERE ID_vai_tro = 1 AND UserID = (SELECT UserID FROM htUsers WHERE UserName = 'admin')")))
        Assert.Contains("User này đã được gán vai trò rồi không xóa được", msgs)
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM htUsers WHERE UserName = 'gv01'")))
        ' Each action on gv01 must leave exactly one event row with its own text: edit, assign one
        ' role, delete.
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM htSuKienNguoiDung WHERE Noi_dung = 'Sửa tài khoản người dùng gv01'")))
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM htSuKienNguoiDung WHERE Noi_dung = 'Gán 1 vai trò cho người dùng gv01'")))
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM htSuKienNguoiDung WHERE Noi_dung = 'Xóa tài khoản người dùng gv01'")))
    End Sub

    <Fact>
    Public Sub UserRightsScopesAndAdvisedClasses()
        StandIns.Admin()
        Dim id As Integer = CInt(Db.Scalar("INSERT INTO htUsers (UserName, FullName) VALUES ('cv01', 'Trần Thị B') RETURNING UserID"))
        Dim vt As Integer = CInt(Db.Scalar("INSERT INTO htVaiTro (Ten_vai_tro) VALUES ('Quản lý đơn vị') RETURNING ID_vai_tro"))
        ' Right 921 is granted with Sua 0 and right 922 with Sua 1. These show as the middle mark
        ' of each expected entry, "-" and "x".
        Db.Exec("INSERT INTO htVaiTroQuyen (ID_vai_tro, ID_quyen, Sua) VALUES (@v, 921, 0), (@v, 922, 1)", Db.P("@v", vt))
        Db.Exec("INSERT INTO htUsersVaiTro (UserID, ID_vai_tro) VALUES (@u, @v)", Db.P("@u", id), Db.P("@v", vt))
        Dim lops() As Integer = {NewClass("CNTT-K24A"), NewClass("CNTT-K24B"), NewClass("CNTT-K24C")}
        Dim lop As Integer = lops(0)
        Dim rights As New List(Of String)
        Dim classTicks As String = ""
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                d.OnForm = Function(f)
                               If TypeOf f Is frmUsersFunction Then
                                   ' The rights shown once the user's subsystem is chosen.
                                   Dim u = CType(f, frmUsersFunction)
                                   ' The subsystem is chosen by its exact text. The rights grid is
                                   ' read only after this choice.
                                   u.cmbPhan_he.SelectedIndex = u.cmbPhan_he.FindStringExact("Quản trị hệ thống")
                                   ' Each with the Thêm/Sửa/Xóa its role gives, as drawn.
                                   rights.AddRange(u.grdViewChucNang.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)("Ten_quyen").ToString & "|" & _
                                       String.Join("", {"Them", "Sua", "Xoa"}.Select(Function(c) If(StandIns.Ticked(u.grdViewChucNang, "ID_quyen", CType(r.DataBoundItem, DataRowView)("ID_quyen"), c), "x", "-")))))
                                   Return False
                               ElseIf TypeOf f Is frmVaiTroGanLop Then
                                   ' Three classes ticked by a click each, the second unticked again: the ticks stay drawn as the next row is clicked.
                                   Dim g = CType(f, frmVaiTroGanLop)
                                   ' The classes were created with ID_he 1, so choosing that value
                                   ' is what lists them in dgLop.
                                   g.cmbID_he.SelectedValue = 1
                                   ' lops(1) is clicked twice, so it ends unticked while lops(0)
                                   ' and lops(2) stay ticked. That gives "x-x".
                                   For Each l As Integer In {lops(0), lops(1), lops(2), lops(1)}
                                       StandIns.ClickCell(g.dgLop, "ID_lop", l, "Chon")
                                   Next
                                   classTicks = String.Join("", lops.Select(Function(l) If(StandIns.Ticked(g.dgLop, "ID_lop", l, "Chon"), "x", "-")))
                                   g.BeginInvoke(Sub()
                                                     StandIns.Click(g.cmdAdd)
                                                     StandIns.Click(g.cmdSave)
                                                     g.Close()
                                                 End Sub)
                                   Return True
                               ElseIf TypeOf f Is frmUsersCoVanHocTap Then
                                   Dim c = CType(f, frmUsersCoVanHocTap)
                                   ' Only the first class is ticked for advising. The check below
                                   ' counts one svCoVanHocTap row for it.
                                   StandIns.ClickCell(c.grdLop, "ID_lop", lop, "Chon")
                                   c.BeginInvoke(Sub()
                                                     StandIns.Click(c.cmdSave)
                                                     c.Close()
                                                 End Sub)
                                   Return True
                               End If
                               Return False
                           End Function
                Dim frm As New frmUsersList
                frm.Show()
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "cv01")
                StandIns.Click(frm.cmdXem_chuc_nang)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "cv01")
                StandIns.Click(frm.cmdGan_lop)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "cv01")
                StandIns.Click(frm.cmdCoVan)
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "cv01")
                StandIns.Click(frm.cmdDelete)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        ' Both rights show Them and Xoa ticked. The middle mark follows the Sua value inserted for
        ' each.
        Assert.Equal({"Đơn vị|x-x", "Phòng ban|xxx"}, rights)
        Assert.Equal("x-x", classTicks)
        ' ID_lops is a comma-separated list. It is sorted by numeric value so storage order does
        ' not matter, and it must hold 0 plus the two ticked classes. For example, class IDs 5, 6
        ' and 7 would give "0,5,7".
        Assert.Equal({"0", CStr(lops(0)), CStr(lops(2))}, CStr(Db.Scalar("SELECT ID_lops FROM htUsersHeAccess WHERE UserID = @id", Db.P("@id", id))).Split(","c).OrderBy(Function(x) CInt(x)))
        Assert.Equal(1, CInt(Db.Scalar("SELECT COUNT(*) FROM svCoVanHocTap WHERE UserName = 'cv01' AND ID_lop = @l", Db.P("@l", lop))))
        ' The delete is refused because the user now has classes assigned, and the refusal message
        ' names that reason.
        Assert.Contains("User này đã được gán lớp rồi không xóa được", msgs)
    End Sub

    ''' <summary>Đổi mật khẩu changes the logged-in user's password, whatever name is typed in its user box.</summary>
    <Fact>
    Public Sub OwnPasswordChangeStaysWithTheLoggedInUser()
        StandIns.Admin()
        Db.Exec("INSERT INTO htUsers (UserName, FullName, PassWord) VALUES ('nv_tu', 'Nhân viên A', 'x'), ('nv_khac', 'Nhân viên B', 'y')")
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                ' The session is switched to nv_tu. The later checks show that the logged-in name
                ' is the one whose password changes.
                Assert.True(mdlCommon.AutoLogin("nv_tu"))
                Dim ch As New frmChangePassword
                ch.Show()
                ' A different user name is typed on purpose. Its stored password must stay "y".
                ch.txtUserName.Text = "nv_khac"
                ch.txtNewPassword.Text = "Moi2026a"
                ch.txtNewPasswordTry.Text = "Moi2026a"
                StandIns.Click(ch.cmdSave)
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Bạn đã thay đổi mật khẩu thành công !", msgs)
        Assert.Equal("y", CStr(Db.Scalar("SELECT PassWord FROM htUsers WHERE UserName = 'nv_khac'")))
        ' The stored value must equal HashPassword of the new text, so the password is not stored
        ' as typed.
        Assert.Equal(Users_BLL.HashPassword("Moi2026a"), CStr(Db.Scalar("SELECT PassWord FROM htUsers WHERE UserName = 'nv_tu'")))
    End Sub

    <Fact>
    Public Sub PasswordRuleGeneratedPasswordMailedAndLdapRefusal()
        StandIns.Admin()
        Db.Exec("INSERT INTO htUsers (UserName, FullName, Email) VALUES ('sv_mail', 'Lê Văn C', 'c@127.0.0.1')")
        Dim newPass As String = ""
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                d.OnForm = Function(f)
                               Dim c = TryCast(f, frmChangePassword)
                               If c Is Nothing Then Return False
                               c.BeginInvoke(Sub()
                                                 ' "abc" is under six characters and has no capital
                                                 ' letter or digit, so the first save must give the
                                                 ' rule message.
                                                 c.txtNewPassword.Text = "abc"
                                                 c.txtNewPasswordTry.Text = "abc"
                                                 StandIns.Click(c.cmdSave)
                                                 ' btnCreatePass fills the new-password box. The
                                                 ' value is captured before the second save so it can
                                                 ' be compared with the stored hash and the mail.
                                                 StandIns.Click(c.btnCreatePass)
                                                 newPass = c.txtNewPassword.Text
                                                 StandIns.Click(c.cmdSave)
                                             End Sub)
                               Return True
                           End Function
                Dim frm As New frmUsersList
                frm.Show()
                StandIns.SelectRow(frm.grdViewVaiTro, "UserName", "sv_mail")
                StandIns.Click(frm.cmdChangePassWord)
                frm.Close()
                ' ldapCheck is set to '1' only for this one save and put back to '0' before the
                ' run ends. The only check on that save is a message mentioning LDAP.
                Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = '1' WHERE ID_tham_so = 'ldapCheck'")
                Dim ch As New frmChangePassword
                ch.Show()
                StandIns.Click(ch.cmdSave)
                ch.Close()
                Db.Exec("UPDATE htThamSoHeThong SET Gia_tri = '0' WHERE ID_tham_so = 'ldapCheck'")
                Return d.Messages
            End Using
        End Function)
        Assert.Contains("Mật khẩu phải có độ dài tối thiểu 6 ký tự, có chữ hoa, thường và số !", msgs)
        Assert.Contains("Bạn đã thay đổi mật khẩu thành công !", msgs)
        Assert.Contains(msgs, Function(m) m.Contains("LDAP"))
        Assert.Equal(Users_BLL.HashPassword(newPass), CStr(Db.Scalar("SELECT PassWord FROM htUsers WHERE UserName = 'sv_mail'")))
        ' A half-second pause comes before the mail to the user's address is read. The generated
        ' password must appear in that mail.
        Threading.Thread.Sleep(500)
        Assert.Contains(newPass, StandIns.LastMailTo("c@127.0.0.1"))
    End Sub
End Class
