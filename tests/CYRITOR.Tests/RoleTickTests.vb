''' <summary>Roles of a login (Gán vai trò): a held role shows ticked, a click takes it away or gives another, Ghi stores the ticks.</summary>
Public Class RoleTickTests
    <Fact>
    Public Sub HeldRoleShowsTickedAndClicksChangeTheRoles()
        DossierTests.Prepare()
        ' The login is inserted directly, and RETURNING hands back its generated UserID, which is
        ' used both to open the form and in the final query.
        Dim userID As Integer = CInt(Db.Scalar("INSERT INTO htUsers (UserName, FullName) VALUES ('vt6a', 'Người dùng vai trò') RETURNING UserID"))
        ' A second role is created so that one role is known not to be held; its generated ID
        ' comes back through RETURNING ID_vai_tro.
        Dim role As Integer = CInt(Db.Scalar("INSERT INTO htVaiTro (Ten_vai_tro) VALUES ('Nhân sự 6a') RETURNING ID_vai_tro"))
        ' The login gets role 1 directly in the link table, so the form should load role 1 ticked
        ' and the new role unticked.
        Db.Exec("INSERT INTO htUsersVaiTro (UserID, ID_vai_tro) VALUES (@U, 1)", Db.P("@U", userID))
        Dim drawn As String = ""
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm As New frmUsersGanVaiTro(New Users_BLL, userID)
                                        frm.Show()
                                        Dim dv As DataView = frm.grdViewVaiTro.DataSource
                                        ' Finds the grid-row indexes of role 1 and the new role by
                                        ' ID_vai_tro rather than by position, so the grid's order
                                        ' does not matter; the array keeps that order (role 1
                                        ' first).
                                        Dim rows() As Integer = {1, role}.Select(Function(id) dv.Cast(Of DataRowView).ToList().FindIndex(Function(r) CInt(r("ID_vai_tro")) = id)).ToArray()
                                        ' Reads each of the two rows as drawn on screen, giving
                                        ' "x" if ticked and "-" if not; before any click the
                                        ' expected reading is "x-".
                                        drawn = String.Join("", rows.Select(Function(i) If(Ui.Ticked(frm.grdViewVaiTro, frm.grdViewVaiTro.GetCellDisplayRectangle(frm.grdViewVaiTro.Columns("Chon").Index, i, False)), "x", "-")))
                                        ' One click per row flips each tick, so role 1 should go
                                        ' off and the new role should come on.
                                        For Each i As Integer In rows
                                            UserInput.ClickCell(frm.grdViewVaiTro, "Chon", i)
                                        Next
                                        ' The second reading is appended after "|", so the whole
                                        ' string is expected to be "x-|-x".
                                        drawn &= "|" & String.Join("", rows.Select(Function(i) If(Ui.Ticked(frm.grdViewVaiTro, frm.grdViewVaiTro.GetCellDisplayRectangle(frm.grdViewVaiTro.Columns("Chon").Index, i, False)), "x", "-")))
                                        UserInput.Click(frm.cmdSave, New Point(5, 5))
                                    End Sub)
        Assert.Equal("x-|-x", drawn)
        Assert.Contains("Bạn đã cập nhật thành công !", msgs)
        ' After saving, only the new role remains for the login, so Ghi replaced role 1 rather
        ' than adding the new role next to it.
        Assert.Equal({role}, Db.Table("SELECT ID_vai_tro FROM htUsersVaiTro WHERE UserID = @U", Db.P("@U", userID)).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
    End Sub
End Class
