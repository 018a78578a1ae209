Imports CYRITOR

''' <summary>
''' Retirement (frmQuanlyNghiHuu): people who reach the retirement age by the end date and have
''' paid social insurance long enough, their review list, the retirement decision, the lists printed
''' and exported.
''' </summary>
Public Class RetirementTests
    ''' <summary>
    ''' The end date by which a candidate must reach retirement age; it is also used to work out
    ''' ages.
    ''' </summary>
    Private Shared ReadOnly DenNgay As New Date(2025, 12, 31)

    ''' <summary>Four people: a man and a woman who qualify, a man too young, a man with too few months of insurance.</summary>
    Private Shared Function Seed(ByVal Prefix As String) As Dictionary(Of String, Integer)
        Dim ids As New Dictionary(Of String, Integer)
        ' The last argument is the sex, 0 for a man and 1 for a woman. The prefix keeps each
        ' test's codes apart in the shared database.
        ids("1") = HrTestData.CanBo(Prefix & "1", "Trần Văn Hưu", New Date(1960, 3, 10), 0)
        ids("2") = HrTestData.CanBo(Prefix & "2", "Lê Thị Hưu", New Date(1968, 5, 20), 1)
        ids("3") = HrTestData.CanBo(Prefix & "3", "Phạm Văn Trẻ", New Date(1980, 1, 1), 0)
        ids("4") = HrTestData.CanBo(Prefix & "4", "Đỗ Văn Thiếu", New Date(1959, 8, 1), 0)
        ' Insurance months per person: 300 (25 years), 240 (20), 300, and 120 (10).
        For Each kv In {New KeyValuePair(Of String, Integer)("1", 300), New KeyValuePair(Of String, Integer)("2", 240), _
                        New KeyValuePair(Of String, Integer)("3", 300), New KeyValuePair(Of String, Integer)("4", 120)}
            Db.Exec("INSERT INTO hrBaoHiemQuanTrinh (ID_can_bo, So_thang_dong_bao_hiem) VALUES (@ID, @So)", Db.P("@ID", ids(kv.Key)), Db.P("@So", kv.Value))
        Next
        Return ids
    End Function

    ''' <summary>Opens the form on the test unit, sets the rule boxes and searches the candidates.</summary>
    Private Shared Function Search(ByVal frm As frmQuanlyNghiHuu, ByVal TuoiNam As String, ByVal TuoiNu As String, ByVal NamBHXH As String) As List(Of DataRowView)
        ' Selects the review tab, fills the man's age, woman's age and insurance-years boxes, and
        ' ticks the end date so it is applied.
        frm.TabControl1.SelectedTab = frm.TabXetVeHuu
        frm.txtTuoi_nam.Text = TuoiNam
        frm.txtTuoiNu.Text = TuoiNu
        frm.txtNamDongBHXH.Text = NamBHXH
        frm.dtpDen_ngay_canh_bao.Checked = True
        frm.dtpDen_ngay_canh_bao.Value = DenNgay
        frm.cmdSearch.PerformClick()
        Return HrTestData.Rows(frm.grdViewDanhSachDuKienXet, "")
    End Function

    Private Shared Function Codes(ByVal rows As List(Of DataRowView), ByVal Prefix As String) As String
        ' Keeps only codes with the prefix, sorted and joined by commas, for example "NHA1,NHA2".
        Return String.Join(",", rows.Select(Function(r) r("Ma_can_bo").ToString).Where(Function(m) m.StartsWith(Prefix)).OrderBy(Function(m) m))
    End Function

    <Fact>
    Public Sub CandidatesByAgeAndInsuranceMonths()
        Seed("NHA")
        HrTestData.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As New frmQuanlyNghiHuu
                       frm.Show()
                       HrTestData.ChonDonVi(frm.DonViToChuc)
                       ' With 60/55/20, NHA1 turns 60 in 2020 and NHA2 turns 55 in 2023. NHA3
                       ' turns 60 only in 2040, and NHA4 has 10 years of insurance, below 20.
                       Dim rows = Search(frm, "60", "55", "20")
                       Assert.Equal("NHA1,NHA2", Codes(rows, "NHA"))
                       Dim r1 = rows.First(Function(r) r("Ma_can_bo").ToString = "NHA1")
                       ' The birthday is 10/03/1960, so 60 is reached on 10/03/2020. The expected
                       ' date is the first day of the next month, 01/04/2020.
                       Assert.Equal(New Date(2020, 4, 1), CDate(r1("Ngay_nghi_huu_du_kien")))
                       Assert.Equal("25 năm", r1("So_nam_dong_BHXH").ToString)
                       ' 2025 - 1960 = 65, so this is the age at DenNgay (31/12/2025).
                       Assert.Equal(65, CInt(r1("Tuoi_xet_nghi_huu")))
                       frm.Close()
                       Assert.Empty(d.Messages)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AgeAndInsuranceRulesComeFromTheBoxes()
        Seed("NHB")
        HrTestData.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As New frmQuanlyNghiHuu
                       frm.Show()
                       HrTestData.ChonDonVi(frm.DonViToChuc)
                       ' 21 years need 252 months: the woman with 240 drops out.
                       Assert.Equal("NHB1", Codes(Search(frm, "60", "55", "21"), "NHB"))
                       ' A man retiring at 66 reaches it only in 2026.
                       Assert.Equal("NHB2", Codes(Search(frm, "66", "55", "20"), "NHB"))
                       ' A woman retiring at 58 reaches it only in 2026.
                       Assert.Equal("NHB1", Codes(Search(frm, "60", "58", "20"), "NHB"))
                       ' 10 years of insurance let the man with 120 months in.
                       Assert.Equal("NHB1,NHB2,NHB4", Codes(Search(frm, "60", "55", "10"), "NHB"))
                       frm.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ReviewListThenRetirementDecision()
        Dim ids = Seed("NHC")
        HrTestData.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As New frmQuanlyNghiHuu
                       frm.Show()
                       HrTestData.ChonDonVi(frm.DonViToChuc)
                       Search(frm, "60", "55", "20")
                       ' The review is filed under year 2025, month 12, round 1.
                       HrTestData.Chon(frm.cmbNam_xet, 2025)
                       HrTestData.Chon(frm.cmbThang_xet, 12)
                       HrTestData.Chon(frm.cmbDot_xet, 1)
                       frm.txtLy_do.Text = "Đủ tuổi nghỉ hưu"
                       ' Each person ticked and added in turn, in the same list.
                       For Each ma As String In {"NHC1", "NHC2"}
                           HrTestData.Tick(frm.grdViewDanhSachDuKienXet, ma)
                           ' Add is pressed after each tick, so the two people go into the same
                           ' review list one at a time.
                           frm.btnAdd.PerformClick()
                       Next
                       Assert.Contains("Bạn đã thêm thành công danh sách xét nghỉ hưu !", d.Messages)
                       Assert.Equal(2, HrTestData.Rows(frm.grdDanhSachDaXet, "NHC").Count)

                       ' The decision for the people ticked in the review list.
                       d.OnForm = Function(f As Form)
                                      Dim qd As frmQuyetDinhNghiHuu = TryCast(f, frmQuyetDinhNghiHuu)
                                      If qd Is Nothing Then Return False
                                      qd.txtSo_quyet_dinh_nghi_huu.Text = "NHC/QĐ-NH"
                                      qd.dtpNgay_quyet_dinh.Checked = True
                                      qd.dtpNgay_quyet_dinh.Value = New Date(2025, 11, 20)
                                      qd.txtNoi_dung_quyet_dinh.Text = "Nghỉ hưu theo chế độ"
                                      ' Saving and closing are deferred until the decision form's
                                      ' own message loop runs. The callback can then return while
                                      ' the modal form is shown, and cmdSave is pressed on a live
                                      ' dialog.
                                      qd.BeginInvoke(New MethodInvoker(Sub()
                                                                           qd.cmdSave.PerformClick()
                                                                           qd.Close()
                                                                       End Sub))
                                      Return True
                                  End Function
                       HrTestData.Tick(frm.grdDanhSachDaXet, "NHC1")
                       HrTestData.Tick(frm.grdDanhSachDaXet, "NHC2")
                       frm.cmdAddQDNghiHuu.PerformClick()
                       ' d.Last is the last message, the confirmation of the saved decision.
                       Assert.Equal("Bạn đã nhập quyết định nghỉ hưu thành công !", d.Last)
                       frm.Close()
                   End Using
               End Sub)
        ' NHC1's review row keeps the chosen year and the expected date 01/04/2020.
        Dim xet = Db.Table("SELECT Nam_xet_nghi_huu, Thang_xet_nghi_huu, Dot_xet_nghi_huu, Ngay_du_kien_nghi_huu, So_nam_dong_BHXH FROM hrXetNghiHuu WHERE ID_can_bo = @ID", Db.P("@ID", ids("1")))
        Assert.Equal(1, xet.Rows.Count)
        Assert.Equal(2025, CInt(xet.Rows(0)("Nam_xet_nghi_huu")))
        Assert.Equal(New Date(2020, 4, 1), CDate(xet.Rows(0)("Ngay_du_kien_nghi_huu")))
        Dim nh = Db.Table("SELECT n.Ngay_nghi_huu, q.So_quyet_dinh, q.Loai_quyet_dinh, hs.ID_trang_thai_lam_viec FROM hrNghiHuu n " & _
                          "JOIN hrQuyetDinh q ON q.ID_quyet_dinh = n.ID_quyet_dinh_nghi_huu JOIN hrHoSoChinh hs ON hs.ID_can_bo = n.ID_can_bo WHERE n.ID_can_bo = @ID", Db.P("@ID", ids("2")))
        Assert.Equal(1, nh.Rows.Count)
        Assert.Equal("NHC/QĐ-NH", nh.Rows(0)("So_quyet_dinh").ToString)
        Assert.Equal(0, CInt(nh.Rows(0)("Loai_quyet_dinh")))
        ' NHC2 was born on 20/05/1968, so 55 is reached on 20/05/2023. The retirement date is
        ' expected on 01/06/2023.
        Assert.Equal(New Date(2023, 6, 1), CDate(nh.Rows(0)("Ngay_nghi_huu")))
        Assert.Equal("Nghỉ hưu", Db.Scalar("SELECT Trang_thai_lam_viec FROM hrTrangThaiLamViec WHERE ID_trang_thai_lam_viec = @ID", Db.P("@ID", nh.Rows(0)("ID_trang_thai_lam_viec"))).ToString)
        ' NHC3 and NHC4 were never candidates, so no retirement row may exist for them.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM hrNghiHuu WHERE ID_can_bo IN (@A, @B)", Db.P("@A", ids("3")), Db.P("@B", ids("4")))))
    End Sub

    ''' <summary>A name that matches nobody reviewed empties the review list; once the name is cleared the list shows its people again.</summary>
    <Fact>
    Public Sub ReviewListComesBackWhenTheNameIsCleared()
        Seed("NHE")
        Dim counts = HrTestData.Run(Function()
                                        Using d As New DialogCloser()
                                            Dim frm As New frmQuanlyNghiHuu
                                            frm.Show()
                                            HrTestData.ChonDonVi(frm.DonViToChuc)
                                            Search(frm, "60", "55", "20")
                                            HrTestData.Chon(frm.cmbNam_xet, 2025)
                                            HrTestData.Chon(frm.cmbThang_xet, 12)
                                            HrTestData.Chon(frm.cmbDot_xet, 1)
                                            HrTestData.Tick(frm.grdViewDanhSachDuKienXet, "NHE1")
                                            frm.btnAdd.PerformClick()
                                            ' The add messages are cleared, so the empty check
                                            ' covers only the name filter.
                                            d.Messages.Clear()
                                            ' "Lê Thị" matches only NHE2, who is a candidate but
                                            ' not reviewed, so the counts are reviewed 0 and
                                            ' candidates 1. After clearing, NHE1 is back in the
                                            ' reviewed list and both are candidates, giving
                                            ' "0,1,1,2".
                                            frm.txtHo_ten.Text = "Lê Thị"
                                            Dim c = HrTestData.Rows(frm.grdDanhSachDaXet, "NHE").Count & "," & HrTestData.Rows(frm.grdViewDanhSachDuKienXet, "NHE").Count
                                            frm.txtHo_ten.Text = ""
                                            c &= "," & HrTestData.Rows(frm.grdDanhSachDaXet, "NHE").Count & "," & HrTestData.Rows(frm.grdViewDanhSachDuKienXet, "NHE").Count
                                            frm.Close()
                                            Assert.Empty(d.Messages)
                                            Return c
                                        End Using
                                    End Function)
        Assert.Equal("0,1,1,2", counts)
    End Sub

    <Fact>
    Public Sub RetiredListSearchedPrintedAndExported()
        Dim ids = Seed("NHD")
        ' RETURNING hands back the new decision's ID, which links the retirement row inserted
        ' next.
        Dim q As Integer = CInt(Db.Scalar("INSERT INTO hrQuyetDinh (ID_can_bo, Loai_quyet_dinh, So_quyet_dinh) VALUES (@ID, 0, 'NHD/QĐ') RETURNING ID_quyet_dinh", Db.P("@ID", ids("1"))))
        ' NHD1 is recorded as retired on 01/06/2024 in the test department, with decision NHD/QĐ.
        Db.Exec("INSERT INTO hrNghiHuu (ID_can_bo, ID_quyet_dinh_nghi_huu, Nam_nghi_huu, Thang_nghi_huu, Dot_nghi_huu, Ngay_nghi_huu, ID_phong_ban_nghi_huu) " & _
                "VALUES (@ID, @Q, 2024, 5, 1, '2024-06-01', @PB)", Db.P("@ID", ids("1")), Db.P("@Q", q), Db.P("@PB", HrTestData.ID_phong_ban))
        HrTestData.Run(Sub()
                   Using d As New DialogCloser()
                       Dim frm As New frmQuanlyNghiHuu
                       frm.Show()
                       HrTestData.ChonDonVi(frm.DonViToChuc)
                       frm.TabControl1.SelectedTab = frm.TabDaVeHuu
                       ' Filters the retired tab by year 2024, the year of the inserted row.
                       HrTestData.Chon(frm.cmbNam_nghi_huu, 2024)
                       frm.cmdSearch.PerformClick()
                       Dim rows = HrTestData.Rows(frm.grdDanhSachNghiHuu, "NHD")
                       Assert.Single(rows)
                       Assert.Equal("NHD/QĐ", rows(0)("So_quyet_dinh").ToString)
                       ' The retired person is no longer a candidate.
                       Assert.DoesNotContain("NHD1", Codes(Search(frm, "60", "55", "20"), "NHD"))
                       ' Both lists printed: the preview lists the people shown.
                       Dim shown As New List(Of String)
                       ' Every dialog here is taken to be a report preview. Its report lines are
                       ' kept, and the preview is closed.
                       d.OnForm = Function(f As Form)
                                      shown.AddRange(CvPrintTests.Lines(CType(f, frmReportView).C1Report1))
                                      f.Close()
                                      Return True
                                  End Function
                       ' Each button shows one preview, so shown gathers the lines of both lists.
                       frm.cmdPrint_DSCB_ChuanbiVehuu.PerformClick()
                       frm.cmdPrint_DSCB_DaVehuu.PerformClick()
                       Assert.Empty(d.Messages)
                       Assert.Contains(shown, Function(l) l.StartsWith("NHD2 | Lê Thị Hưu | 20/05/1968"))
                       ' The retired list's line for NHD1 ends with its decision number.
                       Assert.Contains(shown, Function(l) l.StartsWith("NHD1 | Trần Văn Hưu | 10/03/1960") AndAlso l.EndsWith("NHD/QĐ"))
                       ' The list exported: a workbook with the people shown.
                       Dim before As String = GarviLin.UniLibrary.ExportToExcel.LastFile
                       frm.cmdExcel.PerformClick()
                       Assert.NotEqual(before, GarviLin.UniLibrary.ExportToExcel.LastFile)
                       Using wb As New ClosedXML.Excel.XLWorkbook(GarviLin.UniLibrary.ExportToExcel.LastFile)
                           ' The exported sheet must hold the candidate NHD2.
                           Assert.Contains(wb.Worksheet(1).CellsUsed(), Function(c) c.GetString() = "NHD2")
                       End Using
                       frm.Close()
                   End Using
               End Sub)
    End Sub
End Class
