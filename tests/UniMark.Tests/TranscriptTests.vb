Imports UniMark

''' <summary>A student's transcript (frmBangDiemChiTietSinhVien) and its printing through frmReportView.</summary>
Public Class TranscriptTests
    ''' <summary>Picks the test class in a system/faculty/intake/major/class selector.</summary>
    Friend Shared Sub Chon_lop(ByVal h As HeKhoaKhoaLop, ByVal d As MarkData)
        ' Set from the system down to the class, with the class last.
        h.cmbID_he.SelectedValue = d.ID_he
        h.cmbID_khoa.SelectedValue = d.ID_khoa
        h.cmbKhoa_hoc.SelectedValue = d.Khoa_hoc
        h.cmbID_chuyen_nganh.SelectedValue = d.ID_chuyen_nganh
        h.cmbID_lop.SelectedValue = d.ID_lop
    End Sub

    ''' <summary>Makes the student's row the current row of a student list.</summary>
    Friend Shared Sub Chon_sv(ByVal g As DataGridView, ByVal ID_sv As Integer)
        ' Grid row i follows row i of the bound DataView, which lets the loop below use one index
        ' for both.
        Dim dv As DataView = CType(g.DataSource, DataView)
        Dim c As Integer = -1
        ' A DataGridView will not take a hidden cell as its current cell, so the first visible
        ' column is used; with none, c stays -1 and the Cells lookup fails.
        For Each col As DataGridViewColumn In g.Columns
            If col.Visible Then c = col.Index : Exit For
        Next
        For i As Integer = 0 To dv.Count - 1
            ' Setting CurrentCell makes the row current as a click would, and the search ends at
            ' the first match.
            If CInt(dv(i)("ID_sv")) = ID_sv Then g.CurrentCell = g.Rows(i).Cells(c) : Return
        Next
        ' Reached only when no row has that ID_sv.
        Throw New Exception("student not in the list")
    End Sub

    <Fact>
    Public Sub WholeCourseTranscriptIsPrintedWithItsSubjects()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("BDT", 2, 3, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 6, 7)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 8, 6, 9)
        ' Removes any stored layout of this name first, so the insert below leaves exactly one.
        Db.Exec("DELETE FROM svBaoCaoNoiDung WHERE Ten_bao_cao='BangDiemToanKhoaNienChe'")
        ' A minimal layout: an empty title field in section 3 and one calculated field (Calculated
        ' -1) joining subject name and TBCHP in section 0; the &amp; inside the XML stands for the
        ' expression's &.
        Db.Exec("INSERT INTO svBaoCaoNoiDung (Ten_bao_cao, Noi_dung) VALUES ('BangDiemToanKhoaNienChe', @N)", Db.P("@N",
            "<Reports><Report><Name>BangDiemToanKhoaNienChe</Name><Fields>" &
            "<Field><Name>Tieu_de1</Name><Section>3</Section><Text></Text><Calculated>0</Calculated></Field>" &
            "<Field><Name>Mon</Name><Section>0</Section><Text>Ten_mon &amp; "": "" &amp; TBCHP</Text><Calculated>-1</Calculated></Field>" &
            "</Fields></Report></Reports>"))
        ' Filled by the OnForm handler and read after the closure returns.
        Dim ten As String = "", rows As DataView = Nothing
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' Catches the report window that printing opens,
                                                     ' records its report name and data, and closes it;
                                                     ' any other form returns False.
                                                     dc.OnForm = Function(x As Form)
                                                                     Dim rv As frmReportView = TryCast(x, frmReportView)
                                                                     If rv Is Nothing Then Return False
                                                                     ten = rv.mReportName
                                                                     rows = TryCast(rv.C1Report1.DataSource.Recordset, DataView)
                                                                     rv.Close()
                                                                     Return True
                                                                 End Function
                                                     Dim f As New frmBangDiemChiTietSinhVien
                                                     f.Show()
                                                     Chon_lop(f.HeKhoaKhoaLop1, d)
                                                     ' Index 2 is expected to pick the whole-course
                                                     ' layout, which the report name asserted below
                                                     ' confirms.
                                                     f.cmbBangdiem.SelectedIndex = 2
                                                     f.cmbMau.SelectedIndex = 0
                                                     ' Unticked so that the report window appears for the
                                                     ' handler to catch; the report name check fails
                                                     ' otherwise.
                                                     f.chkIn_truc_tiep.Checked = False
                                                     ' The student must be current before printing, since
                                                     ' the transcript is built for that student.
                                                     Chon_sv(f.grdViewDanhSachSinhVien, d.ID_sv(0))
                                                     f.cmdPrint.PerformClick()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        Assert.True(ten = "BangDiemToanKhoaNienChe", "printed: '" & ten & "' " & String.Join("; ", msgs))
        ' One data row per subject entered.
        Assert.Equal(2, rows.Count)
        Dim diem As New Dictionary(Of Integer, Double)
        ' Keyed by ID_mon so that the checks do not depend on row order.
        For Each r As DataRowView In rows
            diem(CInt(r("ID_mon"))) = CDbl(r("TBCHP"))
        Next
        ' The subjects' marks: 6.5*0.4 + exam*0.6.
        Assert.Equal(6.8, diem(d.ID_mon(0)), 2)
        ' The second subject has exam 9: 6.5*0.4 + 9*0.6 = 2.6 + 5.4 = 8.0; the first, with exam
        ' 7, gives 2.6 + 4.2 = 6.8.
        Assert.Equal(8.0, diem(d.ID_mon(1)), 2)
        ' Every row carries the student's average over the credits: (6.8*3 + 8*2) / 5 = 7.28.
        Assert.Equal(7.28, CDbl(rows(0)("TBCHT10")), 2)
    End Sub
    <Fact>
    Public Sub DetailedMarksOfAStudentShowHisClassAndACoursesMarks()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TTD", 1, 3, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 6, 7)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 8, 6, 9)
        Dim nhan As String = "", mon As New List(Of String), tp As New List(Of String), thi As New List(Of String)
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     Dim f As New frmThongTinDiemChiTietSinhVien
                                                     f.Show()
                                                     ' The user clicks the code box, types the code and leaves the box.
                                                     BanPhim.Nhan(f.txtMa_sv, 5, 5)
                                                     BanPhim.Danh(f.txtMa_sv, "TTD01")
                                                     BanPhim.Nhan(f.txtTen_mon, 5, 5)
                                                     ' Lets the events queued by the clicks and typing
                                                     ' run before the label and grid are read.
                                                     Application.DoEvents()
                                                     nhan = f.lblThong_tin.Text
                                                     ' TryCast leaves dv Nothing when the grid has no
                                                     ' DataView; the lists then stay empty and the
                                                     ' assertions report the gap.
                                                     Dim dv As DataView = TryCast(f.grdViewDiem.DataSource, DataView)
                                                     If dv IsNot Nothing Then
                                                         For Each r As DataRowView In dv
                                                             mon.Add(r("Ten_mon").ToString())
                                                         Next
                                                     End If
                                                     ' Then he clicks the first course's row.
                                                     Dim g As DataGridView = f.grdViewDiem
                                                     ' Centre of the first row's Ten_mon cell in grid
                                                     ' coordinates, where the click lands.
                                                     Dim o As Rectangle = g.GetCellDisplayRectangle(g.Columns("Ten_mon").Index, 0, False)
                                                     BanPhim.Nhan(g, o.X + o.Width \ 2, o.Y + o.Height \ 2)
                                                     Application.DoEvents()
                                                     ' The component and exam grids are read only after
                                                     ' the row click has been processed.
                                                     Dim v As DataView = TryCast(f.grdDiemThanhPhan.DataSource, DataView)
                                                     If v IsNot Nothing Then
                                                         For Each x As DataRowView In v
                                                             ' Each component as its name and mark; the list is
                                                             ' sorted before comparing, so row order does not
                                                             ' matter.
                                                             tp.Add(x("Ten_thanh_phan").ToString() & " " & CDbl(x("Diem")).ToString())
                                                         Next
                                                     End If
                                                     v = TryCast(f.grdDiemThi.DataSource, DataView)
                                                     If v IsNot Nothing Then
                                                         For Each x As DataRowView In v
                                                             thi.Add(CDbl(x("Diem_thi")).ToString())
                                                         Next
                                                     End If
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' No dialog may appear during the lookup.
        Assert.True(msgs.Count = 0, String.Join("; ", msgs))
        Assert.Equal("Sinh viên TTD 1 - Lớp: Lớp TTD", nhan)
        mon.Sort()
        Assert.Equal(New String() {"Môn 1 TTD", "Môn 2 TTD"}, mon.ToArray())
        tp.Sort()
        Assert.Equal(New String() {"Chuyên cần 8", "Giữa kỳ 6"}, tp.ToArray())
        ' Exam 7 belongs to the first subject, not the second's 9, so row 0 must be the first
        ' subject.
        Assert.Equal(New String() {"7"}, thi.ToArray())
    End Sub
    <Fact>
    Public Sub DeleteOnTheNextCourseAfterADeleteRemovesAllItsComponentMarks()
        MarkEntryTests.DangNhap()
        Dim d As New MarkData("TTX", 1, 3, 2)
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(0), 8, 6, 7)
        d.Nhap_diem(d.ID_mon(1), d.ID_sv(0), 8, 6, 9)
        ' The second course has a component mark the first has not.
        Dim id2 As Integer = CInt(Db.Scalar("SELECT ID_diem FROM svDiem WHERE ID_sv=@S AND ID_mon=@M", Db.P("@S", d.ID_sv(0)), Db.P("@M", d.ID_mon(1))))
        ' MAX(ID_thanh_phan) + 1000 gives a component ID above every one in svThanhPhanMon, so the
        ' first subject cannot share it.
        Db.Exec("INSERT INTO svDiemThanhPhan (ID_diem, ID_thanh_phan, Lan_kiem_tra, Lan_hoc, Hoc_ky, Nam_hoc, Diem, Ty_le) " &
            "SELECT @D, MAX(ID_thanh_phan) + 1000, 1, 1, 1, @NH, 9, 0 FROM svThanhPhanMon", Db.P("@D", id2), Db.P("@NH", d.Nam_hoc))
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 ' Constructed with MsgBoxResult.Yes, the answer the
                                                 ' deletes' confirmations receive.
                                                 Using dc As New DialogCloser(MsgBoxResult.Yes)
                                                     Dim f As New frmThongTinDiemChiTietSinhVien
                                                     f.Show()
                                                     BanPhim.Nhan(f.txtMa_sv, 5, 5)
                                                     BanPhim.Danh(f.txtMa_sv, "TTX01")
                                                     BanPhim.Nhan(f.txtTen_mon, 5, 5)
                                                     ' The user clicks the first course and deletes it, then deletes the next one.
                                                     Dim g As DataGridView = f.grdViewDiem
                                                     Dim r As Rectangle = g.GetCellDisplayRectangle(g.Columns("Ten_mon").Index, 0, False)
                                                     BanPhim.Nhan(g, r.X + r.Width \ 2, r.Y + r.Height \ 2)
                                                     ' The first delete removes the clicked first
                                                     ' subject.
                                                     f.cmdDeleteDiem.PerformClick()
                                                     Application.DoEvents()
                                                     ' The second click acts on the row that is current
                                                     ' after the first delete, expected to be the second
                                                     ' subject.
                                                     f.cmdDeleteDiem.PerformClick()
                                                     Application.DoEvents()
                                                     f.Close()
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        ' Two 'Đã xóa' messages, one per delete.
        Assert.True(msgs.FindAll(Function(m) m.StartsWith("Đã xóa")).Count = 2, String.Join("; ", msgs))
        ' None of the second subject's components may remain, including the extra one only it had.
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM svDiemThanhPhan WHERE ID_diem=@D", Db.P("@D", id2))))
    End Sub
End Class
