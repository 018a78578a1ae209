Imports UniMark

''' <summary>Registration for the graduation review: the class's students not yet registered are ticked and registered for a round.</summary>
Public Class GraduationRegistrationTests
    <Fact>
    Public Sub TickedStudentIsRegisteredForTheRound()
        Dim d As New MarkData("GRDK", 2, 3)
        Dim m As frmMain = UniMarkApp.Main
        Dim msgs As List(Of String) = Nothing
        Dim chua As Integer = Ui.Run(Function()
                                         Dim f As frmDanhSachDangKyXetTotNghiep = Mo(d, 1)
                                         Using dc As New DialogCloser()
                                             dc.OnForm = Function(x)
                                                             ' The round is asked for in a prompt.
                                                             Dim t As TextBox = Tim(Of TextBox)(x).FirstOrDefault()
                                                             If t Is Nothing Then Return False
                                                             t.Text = "1"
                                                             Tim(Of Button)(x).First(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text.ToUpper().Contains("OK")).PerformClick()
                                                             Return True
                                                         End Function
                                             Dim dv As DataView = f.grdViewDangKyXetTotNghiep.DataSource
                                             Dim n As Integer = dv.Count
                                             Bam(f.grdViewDangKyXetTotNghiep, 0, "Chon")
                                             f.cmdAddDangKy.PerformClick()
                                             ' In › the detailed list.
                                             f.cmdPrintDanhSachDangKyXetTNChiTiet.PerformClick()
                                             msgs = dc.Messages
                                             f.Close()
                                             Return n
                                         End Using
                                     End Function)
        Assert.Equal(2, chua)
        Assert.Contains("Đã đăng ký 1 sinh viên xét tốt nghiệp thành công !", msgs)
        Assert.False(msgs.Any(Function(x) x.Contains("Column")), String.Join("; ", msgs))
        Assert.Equal(1, UniMarkApp.Dem("SELECT COUNT(*) FROM svDanhSachTotNghiepDangKy WHERE ID_sv = @S AND Dot_xet = 1 AND Nam_hoc = '2024-2025'", Db.P("@S", d.ID_sv(0))))
        ' Listed again: one registered, one not.
        For Each tt As Integer In {0, 1}
            Dim ma As List(Of String) = Ui.Run(Function()
                                                   Dim f As frmDanhSachDangKyXetTotNghiep = Mo(d, tt)
                                                   Dim l = CType(f.grdViewDangKyXetTotNghiep.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("Ma_sv").ToString).ToList()
                                                   f.Close()
                                                   Return l
                                               End Function)
            Assert.Equal({If(tt = 0, "GRDK01", "GRDK02")}, ma.ToArray())
        Next
    End Sub

    ''' <summary>The form listing the class for the year, on the status at index Trang_thai (0 registered, 1 not).</summary>
    Private Shared Function Mo(ByVal d As MarkData, ByVal Trang_thai As Integer) As frmDanhSachDangKyXetTotNghiep
        Dim f As New frmDanhSachDangKyXetTotNghiep
        f.Show()
        Application.DoEvents()
        Using dc As New DialogCloser()
            ' Class and status first; picking the year lists them. Under Mono, a status filter that empties the listed grid while its
            ' current cell is in edit mode (EditOnEnter) leaves the grid on a row it no longer has: it then shows no rows and the
            ' next listing fails with "Index was out of range" (Mono's DataGridView, not the form).
            TranscriptTests.Chon_lop(f.HeKhoaKhoaLop1, d)
            f.cmbTrang_thai.SelectedIndex = Trang_thai
            f.cmbNam_hoc.SelectedValue = 2024
            If dc.Messages.Count > 0 Then Throw New Exception(String.Join(" | ", dc.Messages))
        End Using
        Return f
    End Function

    Private Shared Function Tim(Of T As Control)(ByVal c As Control) As List(Of T)
        Dim l As New List(Of T)
        For Each x As Control In c.Controls
            If TypeOf x Is T Then l.Add(CType(x, T))
            l.AddRange(Tim(Of T)(x))
        Next
        Return l
    End Function
End Class
