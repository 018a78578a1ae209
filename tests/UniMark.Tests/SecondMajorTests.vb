Imports UniMark

''' <summary>Second-major students and their exam marks, entered on the second programme.</summary>
Public Class SecondMajorTests
    ''' <summary>Picks the second programme's major in a second-major tree, as a click on its node does.</summary>
    Friend Shared Sub Chon(ByVal tv As TreeViewNganh2, ByVal d2 As MarkData)
        Dim q As New Queue(Of TreeNode)(tv.trvNganh2.Nodes.Cast(Of TreeNode)())
        While q.Count > 0
            Dim n As TreeNode = q.Dequeue()
            For Each c As TreeNode In n.Nodes : q.Enqueue(c) : Next
            If n.Tag IsNot Nothing AndAlso n.Tag.ToString().EndsWith("#" & d2.ID_chuyen_nganh & "#" & d2.ID_dt) Then
                tv.trvNganh2.Focus()
                tv.trvNganh2.SelectedNode = n
                Return
            End If
        End While
    End Sub

    <Fact>
    Public Sub SecondMajorExamMarksGoToTheSecondProgramme()
        Dim d As New MarkData("NG1", 3, 3)
        Dim d2 As New MarkData("NG2", 0, 3)
        ' Two students of d's class study d2's programme as their second major.
        For Each sv As Integer In {d.ID_sv(0), d.ID_sv(1)}
            Db.Exec("INSERT INTO svDanhSachNganh2 (ID_sv, ID_dt2, Khoa_hoc2, Hoc_ky, Nam_hoc) VALUES (@S, @DT, 2024, 1, @NH)", Db.P("@S", sv), Db.P("@DT", d2.ID_dt), Db.P("@NH", d.Nam_hoc))
            d.Nhap_diem(d2.ID_mon(0), sv, 8, 6, -1, ID_dt:=d2.ID_dt)
        Next
        Dim f As frmNhapDiemThiNganh2 = UniMarkApp.Mo(Of frmNhapDiemThiNganh2)("383")
        Dim msgs As List(Of String) = Ui.Run(Function()
                                                 Using dc As New DialogCloser()
                                                     ' Term, year, the second programme's major and the subject; exam marks 7 and 9.
                                                     f.cmbHoc_ky.SelectedIndex = 0
                                                     f.cmbNam_hoc.Text = d.Nam_hoc
                                                     Chon(f.TreeViewNganh2, d2)
                                                     f.cmbID_mon.SelectedValue = d2.ID_mon(0)
                                                     Go(f.grdViewDiem, Function(r) If(CInt(r("ID_sv")) = d.ID_sv(0), 7, 9), "Diem_thi")
                                                     f.cmdSave.PerformClick()
                                                     dc.Messages.Add(Hien(f.grdViewDiem, "TBCMH"))
                                                     Return dc.Messages
                                                 End Using
                                             End Function)
        UniMarkApp.Dong(f)
        Assert.Contains("6.8 8.0", msgs)
        ' The exam marks sit on the second programme's mark records of the two students only, each
        ' giving the subject mark 6.5*0.4 + exam*0.6: the exam is sat in the form's exam term, a later
        ' year than the course, and the study attempt's component marks still count.
        Dim dt As DataTable = Db.Table("SELECT d.ID_sv, t.Diem_thi, h.TBCHP FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem " &
            "LEFT JOIN svDiemHocPhan h ON h.ID_diem=t.ID_diem AND h.Lan_thi=t.Lan_thi WHERE d.ID_mon=@M", Db.P("@M", d2.ID_mon(0)))
        Assert.True(dt.Rows.Count = 2, String.Join("; ", msgs))
        For Each r As DataRow In dt.Rows
            Assert.Contains(CInt(r("ID_sv")), {d.ID_sv(0), d.ID_sv(1)})
            Assert.True(Math.Abs(Math.Round(6.5 * 0.4 + CDbl(r("Diem_thi")) * 0.6, 1, MidpointRounding.AwayFromZero) - CDbl(r("TBCHP"))) < 0.01, String.Join("; ", msgs))
        Next
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemThi t JOIN svDiem d ON d.ID_diem=t.ID_diem WHERE d.ID_mon=@M AND d.ID_dt<>@DT",
            Db.P("@M", d2.ID_mon(0)), Db.P("@DT", d2.ID_dt))))
    End Sub
End Class
