Imports UniMark

''' <summary>Marks entered by class of the teaching plan (the menus of the credit-class forms, when the
''' system parameter Nhap_diem_lop_ke_hoach is 1).</summary>
Public Class PlanClassTests
    ''' <summary>Picks a subject of a class in the plan tree, as a click on its node does.</summary>
    Private Shared Sub Chon(ByVal tv As TreeViewLopKeHoach, ByVal d As MarkData)
        tv.cmbHoc_ky.SelectedIndex = 0
        tv.cmbNam_hoc.Text = d.Nam_hoc
        Dim tat As New List(Of TreeNode)
        Dim q As New Queue(Of TreeNode)(tv.trvLop.Nodes.Cast(Of TreeNode)())
        While q.Count > 0
            Dim n As TreeNode = q.Dequeue() : tat.Add(n)
            For Each c As TreeNode In n.Nodes : q.Enqueue(c) : Next
        End While
        tv.trvLop.Focus()
        tv.trvLop.SelectedNode = tat.First(Function(n) n.Level = 4 AndAlso CType(n.Tag, GarviLin.Entity.Entity.LopKeHoach).ID_lop = d.ID_lop AndAlso CType(n.Tag, GarviLin.Entity.Entity.LopKeHoach).ID_mon = d.ID_mon(0))
    End Sub

    <Fact>
    Public Sub MarksByPlanClassGiveTheSubjectMark()
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri='1' WHERE ID_tham_so='Nhap_diem_lop_ke_hoach'")
        Dim d As New MarkData("LKH", 3, 3)
        ' The class studies the subject of its teaching plan in a credit class of the term.
        d.Lop_tin_chi(d.ID_mon(0))
        ' Component marks 8, then exam marks 7, 8, 9: subject marks 8*0.4 + exam*0.6, shown again.
        Dim tp As frmNhapDiemThanhPhanLopKeHoach = UniMarkApp.Mo(Of frmNhapDiemThanhPhanLopKeHoach)("334")
        Dim kq() As String = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            Chon(tp.trvLopKeHoach, d)
                                            Ghi(tp.grdViewDiem, Function(x) 8, Cot_thanh_phan(tp.grdViewDiem))
                                            tp.cmdSave.PerformClick()
                                            Return {Hien(tp.grdViewDiem, "TBCBP"), String.Join("; ", dc.Messages)}
                                        End Using
                                    End Function)
        UniMarkApp.Dong(tp)
        Assert.True(kq(0) = "8.0 8.0 8.0", kq(0) & " | " & kq(1))
        Dim f As frmNhapDiemThiLopKeHoach = UniMarkApp.Mo(Of frmNhapDiemThiLopKeHoach)("336")
        kq = Ui.Run(Function()
                        Using dc As New DialogCloser()
                            Chon(f.trvLopKeHoach, d)
                            Ghi(f.grdViewDiem, Function(x) 7 + d.ID_sv.IndexOf(CInt(x("ID_sv"))), "Diem_thi")
                            f.cmdSave.PerformClick()
                            Return {Hien(f.grdViewDiem, "TBCMH"), String.Join("; ", dc.Messages)}
                        End Using
                    End Function)
        UniMarkApp.Dong(f)
        Assert.True(kq(0) = "7.4 8.0 8.6", kq(0) & " | " & kq(1))
        Assert.Equal(3L, CLng(Db.Scalar("SELECT COUNT(*) FROM svDiemHocPhan h JOIN svDiem d ON d.ID_diem=h.ID_diem WHERE d.ID_mon=@M AND h.TBCHP>=7.4", Db.P("@M", d.ID_mon(0)))))
        ' Both windows log the saves under the name of the subject picked in the tree.
        Assert.Equal(2, UniMarkApp.Dem("SELECT COUNT(*) FROM htSuKienNguoiDung WHERE Noi_dung LIKE '%hoc phần ' || (SELECT Ten_mon FROM svMonHoc WHERE ID_mon=@M) || ' gồm%'", Db.P("@M", d.ID_mon(0))))
    End Sub

    <Fact>
    Public Sub PickedClassIsKeptWhenTheTreeIsBuiltAgain()
        Db.Exec("UPDATE htThamSoHeThong SET Gia_tri='1' WHERE ID_tham_so='Nhap_diem_lop_ke_hoach'")
        Dim d As New MarkData("LKA", 1, 3)
        Dim d2 As New MarkData("LKB", 1, 3)
        d.Lop_tin_chi(d.ID_mon(0))
        d2.Lop_tin_chi(d2.ID_mon(0))
        Dim f As frmNhapDiemThiLopKeHoach = UniMarkApp.Mo(Of frmNhapDiemThiLopKeHoach)("336")
        Dim lop As Integer = Ui.Run(Function()
                                        Using dc As New DialogCloser()
                                            Chon(f.trvLopKeHoach, d)
                                            ' Term 2, then term 1 again: the tree is built anew, with the other class last.
                                            f.trvLopKeHoach.cmbHoc_ky.SelectedIndex = 1
                                            f.trvLopKeHoach.cmbHoc_ky.SelectedIndex = 0
                                            Return f.trvLopKeHoach.ID_lop
                                        End Using
                                    End Function)
        UniMarkApp.Dong(f)
        Assert.Equal(d.ID_lop, lop)
    End Sub
End Class
