Imports System.Reflection
Imports UniMark

''' <summary>Exam marks entered per student, subject by subject, through frmNhapDiemTungSinhVien.</summary>
Public Class StudentEntryTests
    ''' <summary>
    ''' Invokes a non-public instance method by name with a Nothing sender and empty event
    ''' arguments, reaching an event handler without a real click. An unknown name makes GetMethod
    ''' return Nothing, and the Invoke call then fails.
    ''' </summary>
    Private Shared Sub Goi(ByVal f As Form, ByVal Ten As String)
        f.GetType().GetMethod(Ten, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ExamMarkOfOneStudentGivesHisSubjectMark()
        Dim d As New MarkData("TSV", 2, 3, 2)
        ' Only the second student has marks on this subject, with component marks 8 and 6 and -1
        ' as the third value.
        d.Nhap_diem(d.ID_mon(0), d.ID_sv(1), 8, 6, -1)
        Dim f As frmNhapDiemTungSinhVien = UniMarkApp.Mo(Of frmNhapDiemTungSinhVien)("3315")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' The class, as picked in the selector: system, faculty, intake, major, class.
                                                     With f.HeKhoaKhoaLop1
                                                         .cmbID_he.SelectedValue = d.ID_he
                                                         .cmbID_khoa.SelectedValue = d.ID_khoa
                                                         .cmbKhoa_hoc.SelectedValue = d.Khoa_hoc
                                                         .cmbID_chuyen_nganh.SelectedValue = d.ID_chuyen_nganh
                                                         .cmbID_lop.SelectedValue = d.ID_lop
                                                     End With
                                                     Dim sv As DataView = CType(f.grdViewDanhSachSinhVien.DataSource, DataView)
                                                     With f.HeKhoaKhoaLop1
                                                         ' If the student grid never bound, the exception
                                                         ' reports each picker combo's item count and current
                                                         ' value.
                                                         If sv Is Nothing Then Throw New Exception("he=" & .cmbID_he.Items.Count & "/" & .ID_he & " khoa=" & .cmbID_khoa.Items.Count & "/" & .ID_khoa & " kh=" & .cmbKhoa_hoc.Items.Count & "/" & .Khoa_hoc & " cn=" & .cmbID_chuyen_nganh.Items.Count & "/" & .ID_chuyen_nganh & " lop=" & .cmbID_lop.Items.Count & "/" & .ID_lop_list & " " & String.Join("; ", dc.Messages))
                                                     End With
                                                     Dim i As Integer
                                                     ' This finds the second student's row. If he is
                                                     ' missing, i ends equal to sv.Count, and the Rows(i)
                                                     ' access below fails.
                                                     For i = 0 To sv.Count - 1
                                                         If CInt(sv(i)("ID_sv")) = d.ID_sv(1) Then Exit For
                                                     Next
                                                     Dim g As DataGridView = f.grdViewDanhSachSinhVien
                                                     Dim c As Integer = -1
                                                     For Each col As DataGridViewColumn In g.Columns
                                                         ' The first visible column is used because a
                                                         ' DataGridView cannot make a hidden cell current.
                                                         If col.Visible Then c = col.Index : Exit For
                                                     Next
                                                     If c < 0 Then Throw New Exception("cols=" & g.Columns.Count & " rows=" & g.Rows.Count & " sv=" & sv.Count)
                                                     g.CurrentCell = g.Rows(i).Cells(c)
                                                     ' The handler is called directly so that it loads
                                                     ' the chosen student's marks into grdViewDiem.
                                                     Goi(f, "grdViewSinhVien_CellClick")
                                                     Dim dv As DataView = CType(f.grdViewDiem.DataSource, DataView)
                                                     If dv Is Nothing Then Throw New Exception("no marks: " & String.Join("; ", dc.Messages))
                                                     For j As Integer = 0 To dv.Count - 1
                                                         If CInt(dv(j)("ID_mon")) = d.ID_mon(0) Then
                                                             ' The exam is recorded as the first attempt, in term
                                                             ' 1 of the course's year.
                                                             dv(j)("Hoc_ky_thi") = 1
                                                             dv(j)("Nam_hoc_thi") = d.Nam_hoc
                                                             dv(j)("Lan_thi") = 1
                                                             dv(j)("Diem_thi") = 7
                                                             ' EndEdit commits the edited row so the save sees
                                                             ' the new values.
                                                             dv(j).EndEdit()
                                                         End If
                                                     Next
                                                     f.cmdSave.PerformClick()
                                                     ' Shown again with the subject mark.
                                                     dc.Messages.Add(String.Join(" ", f.grdViewDiem.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CInt(CType(r.DataBoundItem, DataRowView)("ID_mon")) = d.ID_mon(0)).Select(Function(r) CDbl(r.Cells("TBCMH").Value).ToString(Globalization.CultureInfo.InvariantCulture))))
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("6.8", msgs)
        ' The subject's mark: 6.5*0.4 + 7*0.6 = 6.8, on his programme's mark record; none for the other student.
        Dim dt As DataTable = Db.Table("SELECT d.ID_sv, h.TBCHP, d.TBCHP AS Diem FROM svDiemHocPhan h JOIN svDiem d ON d.ID_diem=h.ID_diem WHERE d.ID_mon=@M AND d.ID_dt=@DT",
            Db.P("@M", d.ID_mon(0)), Db.P("@DT", d.ID_dt))
        ' Only one mark record of this programme has a term mark for the subject, and it is the
        ' second student's.
        Assert.True(dt.Rows.Count = 1, String.Join("; ", msgs))
        Assert.Equal(d.ID_sv(1), CInt(dt.Rows(0)("ID_sv")))
        Assert.Equal(6.8, CDbl(dt.Rows(0)("TBCHP")), 2)
        ' Both the term-mark row and the mark record itself carry 6.8.
        Assert.Equal(6.8, CDbl(dt.Rows(0)("Diem")), 2)
    End Sub
End Class
