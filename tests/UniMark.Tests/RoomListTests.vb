Imports UniMark

''' <summary>Danh mục › Phòng học: rooms added in the grid's new row, changed and deleted, as a user does it.</summary>
Public Class RoomListTests
    ''' <summary>A click in the cell of row Hang, column Cot, as X hands it to the grid.</summary>
    Private Shared Sub Bam(ByVal g As DataGridView, ByVal Hang As Integer, ByVal Cot As String)
        Dim r As Rectangle = g.GetCellDisplayRectangle(g.Columns(Cot).Index, Hang, False)
        Nhan(g, r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Sub

    <Fact>
    Public Sub TwoRoomsAreAddedOneChangedOneDeleted()
        Db.Exec("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES ('RLA', 40)")
        Dim f As frmPhongHocList = UniMarkApp.Mo(Of frmPhongHocList)("3798")
        Dim g As DataGridView = f.grdViewPhongHoc
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser(MsgBoxResult.Yes)
                                  ' Each room typed into the new row, the row left for the first room's, then Ghi.
                                  For Each p() As String In {New String() {"RLB", "30"}, New String() {"RLC", "20"}}
                                      Bam(g, g.NewRowIndex, "Ten_phong") : Danh(g, p(0))
                                      Bam(g, g.CurrentCell.RowIndex, "So_cho_thi") : Danh(g, p(1))
                                      Bam(g, 0, "Ten_phong")
                                      f.cmdSave.PerformClick()
                                  Next
                                  ' RLA renamed RLD; then RLB, listed first, deleted.
                                  Bam(g, 0, "Ten_phong") : Danh(g, "RLD") : Bam(g, 1, "Ten_phong")
                                  f.cmdSave.PerformClick()
                                  Bam(g, 0, "Ten_phong") : f.cmdDelete.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("Bạn có muốn xóa phòng RLB không ?", msgs)
        Assert.Equal("RLC:20 RLD:40", Db.Scalar("SELECT string_agg(Ten_phong || ':' || So_cho_thi, ' ' ORDER BY Ten_phong) FROM svPhongHoc WHERE Ten_phong LIKE 'RL%'").ToString)
    End Sub

    <Fact>
    Public Sub RoomIsAddedAfterSortByName()
        Db.Exec("INSERT INTO svPhongHoc (Ten_phong, So_cho_thi) VALUES ('S101', 40), ('S102', 50)")
        Dim f As frmPhongHocList = UniMarkApp.Mo(Of frmPhongHocList)("3798")
        Dim g As DataGridView = f.grdViewPhongHoc
        Dim msgs = Ui.Run(Function()
                              Using dc As New DialogCloser()
                                  ' Two clicks on the Tên phòng header sort the list down (S102 first, in edit); then a room is typed into the new row, and Ghi.
                                  Dim h As Rectangle = g.GetCellDisplayRectangle(g.Columns("Ten_phong").Index, -1, False)
                                  Nhan(g, h.X + h.Width \ 2, h.Y + h.Height \ 2) : Nhan(g, h.X + h.Width \ 2, h.Y + h.Height \ 2)
                                  Bam(g, g.NewRowIndex, "Ten_phong") : Danh(g, "S301")
                                  Bam(g, g.CurrentCell.RowIndex, "So_cho_thi") : Danh(g, "6")
                                  f.cmdSave.PerformClick()
                                  Return dc.Messages
                              End Using
                          End Function)
        UniMarkApp.Dong(f)
        Assert.Equal({"Đã cập nhật thành công !"}, msgs)
        Assert.Equal("S101:40 S102:50 S301:6", Db.Scalar("SELECT string_agg(Ten_phong || ':' || So_cho_thi, ' ' ORDER BY Ten_phong) FROM svPhongHoc WHERE Ten_phong LIKE 'S%'").ToString)
    End Sub
End Class
