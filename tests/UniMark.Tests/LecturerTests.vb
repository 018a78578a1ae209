Imports UniMark

''' <summary>The lecturer list (frmGiaoVienList) and its edit dialog (frmGiaoVien).</summary>
Public Class LecturerTests
    <Fact>
    Public Sub LecturerIsEdited()
        Dim d As New CurriculumData("LTGV", 0)
        ' Gender, faculty and phone are filled in so the check after saving can prove the edit
        ' changed the phone and kept the other two.
        Db.Exec("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten, Ten, ID_gioi_tinh, ID_khoa, So_dien_thoai) VALUES ('LTGV01', 'Trần Thị Hoa', 'Hoa', 1, @K, '0900000000')", Db.P("@K", d.ID_khoa))
        Dim f As frmGiaoVienList = UniMarkApp.Mo(Of frmGiaoVienList)("3793")
        Dim ten As String = ""
        Dim msgs = Ui.Run(Function()
                              ' The callback reads the name the dialog was loaded with, changes
                              ' only the phone and presses the dialog's cmdAdd, its save button.
                              Using dc = UniMarkApp.Khi(Of frmGiaoVien)(Sub(g)
                                                                            ten = g.txtHoTen.Text
                                                                            g.txtSo_dien_thoai.Text = "0912345678"
                                                                            g.cmdAdd.PerformClick()
                                                                        End Sub)
                                  f.cmdSearch.PerformClick()
                                  Dim grd As DataGridView = f.grdViewGiangVien
                                  Dim dv As DataView = grd.DataSource
                                  Dim i As Integer = Enumerable.Range(0, dv.Count).First(Function(k) dv(k)("Ma_cb").ToString = "LTGV01")
                                  ' The lecturer's row is found by code and made current on its
                                  ' first visible column, since a hidden cell cannot be current.
                                  ' cmdEdit then opens the dialog for that row.
                                  grd.CurrentCell = grd.Rows(i).Cells(grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
                                  f.cmdEdit.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' The failure text carries the name read and every message, to show whether the wrong
        ' lecturer was loaded or the save failed.
        Assert.True(ten = "Trần Thị Hoa", ten & " | " & String.Join("; ", msgs))
        Assert.Contains("Đã cập nhật thành công !", msgs)
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM tkbGiaoVien WHERE Ma_cb = 'LTGV01' AND So_dien_thoai = '0912345678' AND ID_gioi_tinh = 1 AND ID_khoa = @K", Db.P("@K", d.ID_khoa)))
    End Sub

    <Fact>
    Public Sub EmptyLecturerIsNotSaved()
        Dim f As frmGiaoVienList = UniMarkApp.Mo(Of frmGiaoVienList)("3793")
        Dim loi As String = ""
        Dim msgs = Ui.Run(Function()
                              ' Thêm, then Ghi on the empty dialog; it stays open with its mark, and Đóng leaves it.
                              Using dc = UniMarkApp.Khi(Of frmGiaoVien)(Sub(g)
                                                                            ' Saving the empty dialog must keep it open. The
                                                                            ' check is queued with BeginInvoke to run after the
                                                                            ' click's handling, and a dialog already closed
                                                                            ' leaves loi empty so the assertion on it fails.
                                                                            g.cmdAdd.PerformClick()
                                                                            g.BeginInvoke(New MethodInvoker(Sub()
                                                                                                                If Not g.Visible Then Exit Sub
                                                                                                                loi = g.ErrorProvider1.GetError(g.txtMaCanBo)
                                                                                                                g.cmdClose.PerformClick()
                                                                                                            End Sub))
                                                                        End Sub)
                                  f.cmdAdd.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' The missing code is marked by the ErrorProvider on txtMaCanBo, not by a message box, so
        ' no message is expected.
        Assert.Empty(msgs)
        Assert.Equal("Bạn phải mã cán bộ !", loi)
        ' COALESCE counts rows with a null code together with rows with an empty code, and the
        ' check covers the whole table.
        Assert.Equal(0, UniMarkApp.Dem("SELECT COUNT(*) FROM tkbGiaoVien WHERE COALESCE(Ma_cb, '') = ''"))
    End Sub
    <Fact>
    Public Sub SubjectsShownAreRemovedFromTheirLecturer()
        Dim d As New CurriculumData("LTGX", 1)
        Dim a As Integer = CInt(Db.Scalar("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten, Ten, ID_gioi_tinh, ID_khoa) VALUES ('LTGX01', 'Lê Văn An', 'An', 0, @K) RETURNING ID_cb", Db.P("@K", d.ID_khoa)))
        Db.Exec("INSERT INTO tkbGiaoVien (Ma_cb, Ho_ten, Ten, ID_gioi_tinh, ID_khoa) VALUES ('LTGX02', 'Lê Văn Bình', 'Bình', 0, @K)", Db.P("@K", d.ID_khoa))
        ' Only the first lecturer teaches the subject; the second has none.
        Db.Exec("INSERT INTO tkbGiaoVienMonDay (ID_cb, ID_mon) VALUES (@C, @M)", Db.P("@C", a), Db.P("@M", d.ID_mon(0)))
        Dim f As frmGiaoVienList = UniMarkApp.Mo(Of frmGiaoVienList)("3793")
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser(MsgBoxResult.Yes)
                                  f.cmdSearch.PerformClick()
                                  Dim grd As DataGridView = f.grdViewGiangVien
                                  Dim dv As DataView = grd.DataSource
                                  Dim o As Integer = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index
                                  ' A click on the first lecturer shows his subject; the arrow keys then move to the second.
                                  grd.CurrentCell = grd.Rows(Enumerable.Range(0, dv.Count).First(Function(k) dv(k)("Ma_cb").ToString = "LTGX01")).Cells(o)
                                  ' The test expects grdViewMonDay to still list LTGX01's subject
                                  ' after LTGX02 becomes current. The delete should then remove it
                                  ' from LTGX01, the lecturer it was shown for.
                                  f.GetType().GetMethod("dgvGiangVien_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {grd, EventArgs.Empty})
                                  grd.CurrentCell = grd.Rows(Enumerable.Range(0, dv.Count).First(Function(k) dv(k)("Ma_cb").ToString = "LTGX02")).Cells(o)
                                  ' The Chon box of the first and only subject row is ticked in
                                  ' the view behind the grid.
                                  CType(f.grdViewMonDay.DataSource, DataView)(0)("Chon") = True
                                  f.cmdDeleteMon.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        ' LTGX01 must have no subject left even though LTGX02 is the current row when cmdDeleteMon
        ' is pressed.
        Assert.True(UniMarkApp.Dem("SELECT COUNT(*) FROM tkbGiaoVienMonDay WHERE ID_cb = @C", Db.P("@C", a)) = 0, String.Join("; ", msgs))
    End Sub
End Class
