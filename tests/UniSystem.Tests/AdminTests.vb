''' <summary>UniSystem's start, roles and their rights and users.</summary>
Public Class AdminTests
    ''' <summary>
    ''' Checks that showing frmMain brings up frmLogin. After the handler's login, the top menu must
    ''' hold exactly the listed texts, and Show_form("902") must leave frmUsersList as the active
    ''' MDI child.
    ''' </summary>
    <Fact>
    Public Sub StartAloneAsksLoginThenBuildsMenuFromRights()
        StandIns.Admin()
        Dim menus As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                d.OnForm = Function(f)
                               Dim l = TryCast(f, frmLogin)
                               If l Is Nothing Then Return False
                               l.txtUserName.Text = "admin"
                               l.txtPassWord.Text = "Admin@2026"
                               ' BeginInvoke queues the login click to run after this handler has
                               ' returned, instead of inside the OnForm callback.
                               l.BeginInvoke(Sub() StandIns.Click(l.cmdDangNhap))
                               Return True
                           End Function
                Dim frm As New frmMain
                frm.Show()
                frm.Show_form("902")
                ' Items whose Text is empty are dropped, so only titled menu items are compared,
                ' in strip order.
                Dim result = frm.mnuMain.Items.Cast(Of ToolStripItem).Where(Function(m) m.Text <> "").Select(Function(m) m.Text).ToList()
                ' The active child's type name goes last, so one Assert.Equal covers both the menu
                ' and the form Show_form opened.
                result.Add(frm.ActiveMdiChild.GetType().Name)
                frm.Close()
                Return result
            End Using
        End Function)
        ' Assert.Equal compares element by element, so any extra, missing or reordered menu text
        ' fails, as does a different child form.
        Assert.Equal({"Người dùng", "Hệ thống", "Đơn vị", "Tài khoản cổng thông tin", "Moodle", "Dữ liệu điểm", "Thoát", "frmUsersList"}, menus)
    End Sub

    ''' <summary>
    ''' Adds "Giáo vụ" and renames it "Giáo vụ khoa". It then tries to delete it while htVaiTroQuyen
    ''' links it to right 902, and deletes it once that link is gone.
    ''' </summary>
    <Fact>
    Public Sub RolesAddEditAndDeleteRefusedWhileHoldingRights()
        StandIns.Admin()
        Dim msgs As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                d.OnForm = Function(f)
                               Dim v = TryCast(f, frmVaiTro)
                               If v Is Nothing Then Return False
                               ' One handler serves both cmdAdd and cmdEdit through the form's
                               ' Tag. Tag 0 (CInt of Nothing is also 0) types the new name, and
                               ' any other Tag types the edited name.
                               v.txtTen_vai_tro.Text = If(CInt(v.Tag) = 0, "Giáo vụ", "Giáo vụ khoa")
                               v.txtMo_ta.Text = "Quản lý điểm"
                               v.BeginInvoke(Sub() StandIns.Click(v.cmdSave))
                               Return True
                           End Function
                Dim frm As New frmVaiTroList
                frm.Show()
                StandIns.Click(frm.cmdAdd)
                StandIns.SelectRow(frm.grdViewVaiTro, "Ten_vai_tro", "Giáo vụ")
                StandIns.Click(frm.cmdEdit)
                ' The edited role's key is fetched by its new name; the link insert and both row
                ' selections below use it.
                Dim id As Integer = CInt(Db.Scalar("SELECT ID_vai_tro FROM htVaiTro WHERE Ten_vai_tro = 'Giáo vụ khoa'"))
                ' With right 902 linked, the first delete is expected to be refused with a message
                ' containing "đã được gán quyền rồi".
                Db.Exec("INSERT INTO htVaiTroQuyen (ID_vai_tro, ID_quyen) VALUES (@id, 902)", Db.P("@id", id))
                StandIns.SelectRow(frm.grdViewVaiTro, "ID_vai_tro", id)
                StandIns.Click(frm.cmdDelete)
                ' Once the link is removed, the second delete is expected to succeed and show "Đã
                ' xóa thành công !".
                Db.Exec("DELETE FROM htVaiTroQuyen WHERE ID_vai_tro = @id", Db.P("@id", id))
                StandIns.SelectRow(frm.grdViewVaiTro, "ID_vai_tro", id)
                StandIns.Click(frm.cmdDelete)
                frm.Close()
                Return d.Messages
            End Using
        End Function)
        Assert.Contains(msgs, Function(m) m.Contains("đã được gán quyền rồi"))
        Assert.Contains("Đã xóa thành công !", msgs)
        ' LIKE 'Giáo vụ%' matches both the added and the renamed name, so 0 means the role is gone
        ' under either.
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM htVaiTro WHERE Ten_vai_tro LIKE 'Giáo vụ%'")))
        ' Three rows are expected for the three texts, one each for add, edit and delete; the
        ' refused delete must not add a fourth.
        Assert.Equal(3, CInt(Db.Scalar("SELECT COUNT(*) FROM htSuKienNguoiDung WHERE Noi_dung IN ('Thêm vai trò Giáo vụ', 'Sửa vai trò Giáo vụ khoa', 'Xóa vai trò Giáo vụ khoa')")))
    End Sub

    ''' <summary>
    ''' Seeds a role holding right 921 (Them only) and right 922 (Them, Sua, Xoa) and checks the
    ''' ticks frmVaiTroGanQuyen shows. It then unticks 922, ticks 931 with Sua only, and checks what
    ''' is saved.
    ''' </summary>
    <Fact>
    Public Sub RightsOfARoleAreTickedAndSaved()
        StandIns.Admin()
        Dim id As Integer = CInt(Db.Scalar("INSERT INTO htVaiTro (Ten_vai_tro) VALUES ('Quản lý đơn vị') RETURNING ID_vai_tro"))
        Db.Exec("INSERT INTO htVaiTroQuyen (ID_vai_tro, ID_quyen, Them, Sua, Xoa) VALUES (@id, 921, 1, 0, 0), (@id, 922, 1, 1, 1)", Db.P("@id", id))
        Dim ticked As New List(Of String)
        Ui.Run(Sub()
                   Using d As New DialogCloser()
                       d.OnForm = Function(f)
                                      Dim q = TryCast(f, frmVaiTroGanQuyen)
                                      If q Is Nothing Then Return False
                                      q.cmbPhan_he.SelectedIndex = q.cmbPhan_he.FindStringExact("Quản trị hệ thống")
                                      For Each r As DataGridViewRow In q.grdQuyen.Rows
                                          ' Each row becomes four marks in the order Chon, Them,
                                          ' Sua, Xoa: "x" if ticked, "-" otherwise. A value that
                                          ' is not exactly True counts as unticked, so 921 seeded
                                          ' with Them only gives "xx--".
                                          Dim marks As String = String.Join("", {"Chon", "Them", "Sua", "Xoa"}.Select(Function(c) If(Equals(r.Cells(c).FormattedValue, True), "x", "-")))
                                          ' Rows with no tick at all are skipped, so only the
                                          ' rights the role holds are recorded, each as its
                                          ' ID_quyen followed by its marks.
                                          If marks <> "----" Then ticked.Add(CType(r.DataBoundItem, DataRowView)("ID_quyen").ToString & marks)
                                      Next
                                      ' Clicking Chon on 922 unticks it and clicking Chon on 931
                                      ' ticks it; the Sua click then sets only Sua for 931.
                                      StandIns.ClickCell(q.grdQuyen, "ID_quyen", 922, "Chon")
                                      StandIns.ClickCell(q.grdQuyen, "ID_quyen", 931, "Chon")
                                      StandIns.ClickCell(q.grdQuyen, "ID_quyen", 931, "Sua")
                                      q.BeginInvoke(Sub()
                                                        StandIns.Click(q.cmdSave)
                                                        q.Close()
                                                    End Sub)
                                      Return True
                                  End Function
                       Dim frm As New frmVaiTroList
                       frm.Show()
                       StandIns.SelectRow(frm.grdViewVaiTro, "ID_vai_tro", id)
                       StandIns.Click(frm.cmdGan_quyen)
                       frm.Close()
                   End Using
               End Sub)
        ' Chon shows ticked for each seeded right, so 921 reads "921xx--" and 922 reads "922xxxx".
        Assert.Equal({"921xx--", "922xxxx"}, ticked)
        Dim dt As DataTable = Db.Table("SELECT ID_quyen, CAST(Them AS integer), CAST(Sua AS integer) FROM htVaiTroQuyen WHERE ID_vai_tro = @id ORDER BY ID_quyen", Db.P("@id", id))
        ' After the save, 922 is gone, 921 keeps Them 1 and Sua 0 as seeded, and 931 has Them 0
        ' and Sua 1 from the single Sua click.
        Assert.Equal({"921|1|0", "931|0|1"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    <Fact>
    Public Sub UsersHoldingARoleAreListed()
        StandIns.Admin()
        Dim names As List(Of String) = Ui.Run(Function()
            Dim seen As New List(Of String)
            Using d As New DialogCloser()
                d.OnForm = Function(f)
                               Dim n = TryCast(f, frmVaiTroNguoidung)
                               If n IsNot Nothing Then
                                   ' The names come from the DataView bound to the grid, collected
                                   ' in view order.
                                   Dim dv As DataView = n.grdViewNguoidung.DataSource
                                   For i As Integer = 0 To dv.Count - 1
                                       seen.Add(dv(i)("UserName").ToString)
                                   Next
                               End If
                               Return False
                           End Function
                Dim frm As New frmVaiTroList
                frm.Show()
                StandIns.SelectRow(frm.grdViewVaiTro, "ID_vai_tro", 1)
                StandIns.Click(frm.cmdNguoidung)
                frm.Close()
            End Using
            Return seen
        End Function)
        ' Role 1 is expected to be held by admin, the user StandIns.Admin logs in.
        Assert.Contains("admin", names)
    End Sub
End Class
