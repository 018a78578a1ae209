Imports System.Reflection

''' <summary>Lists as SQL Server answers them: columns named as written (a header click sorts), bit columns ticked.</summary>
Public Class ServerAnswerTests
    ''' <summary>A user's click on the header of the column showing Field (the grid's own mouse handlers).</summary>
    Private Shared Sub ClickHeader(ByVal grd As DataGridView, ByVal Field As String)
        ' Only a visible column bound to Field is taken, because the click is placed from its
        ' display rectangle.
        Dim col As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso c.DataPropertyName = Field)
        ' Row index -1 asks for the header cell's rectangle.
        Dim rc As Rectangle = grd.GetCellDisplayRectangle(col.Index, -1, False)
        ' The grid's protected handlers are called by reflection at the header's middle, in the
        ' order down, click, up.
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, rc.X + rc.Width \ 2, rc.Y + rc.Height \ 2, 0)
        For Each m As String In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            GetType(DataGridView).GetMethod(m, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grd, {e})
        Next
    End Sub

    ''' <summary>
    ''' Adds zz01 and aa01, clicks the UserName header, and expects the rows in ascending order with
    ''' admin between the two and the form still shown.
    ''' </summary>
    <Fact>
    Public Sub UserListSortsByTheClickedHeader()
        StandIns.Admin()
        Db.Exec("INSERT INTO htUsers (UserName, FullName) VALUES ('zz01', 'Nguyễn Z'), ('aa01', 'Trần A')")
        Dim shown As List(Of String) = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim frm As New frmUsersList
                frm.Show()
                ClickHeader(frm.grdViewVaiTro, "UserName")
                Dim names = frm.grdViewVaiTro.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("UserName").Value.ToString).ToList()
                ' Visible is appended as text so the same Assert.Equal also checks the form stayed
                ' shown after the header click.
                names.Add(CStr(frm.Visible))
                frm.Close()
                Return names
            End Using
        End Function)
        Assert.Equal({"aa01", "admin", "zz01", "True"}, shown)
    End Sub

    ''' <summary>
    ''' Saves a new department with its Hien_thi box ticked. The grid cell must then hold Boolean
    ''' True, and the last message must be the update message.
    ''' </summary>
    <Fact>
    Public Sub DepartmentShownTicksItsVisibleBox()
        StandIns.Admin()
        Dim ticks As Object() = Ui.Run(Function()
            Using d As New DialogCloser()
                Dim pb As New frmDanhSachPhongBan
                pb.Show()
                StandIns.Click(pb.cmdAdd)
                pb.txtMa_phong_ban.Text = "PHT"
                pb.txtTen_phong_ban.Text = "Phòng Hành chính"
                pb.chkHien_thi.Checked = True
                StandIns.Click(pb.cmdSave)
                Dim row As DataGridViewRow = pb.grdViewPhongban.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Ma_phong_ban").Value.ToString = "PHT")
                ' Mono's check box cell ticks itself from a Boolean value (it shows no tick for an integer).
                Dim t As Object() = {row.Cells("Hien_thi").Value, d.Messages.LastOrDefault}
                pb.Close()
                Return t
            End Using
        End Function)
        ' Assert.Equal on object arrays also compares the type, so an integer 1 in the cell fails
        ' where Boolean True passes.
        Assert.Equal(New Object() {True, "Bạn đã cập nhật thành công phòng ban !"}, ticks)
    End Sub
End Class
