''' <summary>
''' Stored dates kept by the tick-box date pickers of the dossier's tabs, and
''' the session (who is logged in, which departments he sees) kept while windows are used.
''' </summary>
Public Class SessionAndDateTests
    ''' <summary>A click on a date box's tick, as a user ticks it.</summary>
    Private Shared Sub Tick(ByVal dtp As DateTimePicker)
        UserInput.Click(dtp, New Point(10, dtp.Height \ 2))
    End Sub

    ''' <summary>The date of joining the Party, saved, is kept when the tab is opened again and saved unchanged.</summary>
    <Fact>
    Public Sub PartyDateStaysWhenThePoliticalTabIsSavedAgain()
        Dim id As Integer = HrTestData.CanBo("DV6T01", "Lê Văn Đảng", New Date(1978, 3, 3), 0)
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = StaffRecordTests.Dossier(id, Function(f) f.Tab2ThongChinhTri)
                                        With frm.HoSoChinhTri
                                            UserInput.Click(.chkDang_vien, New Point(6, .chkDang_vien.Height \ 2))
                                            Tick(.dtpNgay_vao_dang)
                                            .dtpNgay_vao_dang.Value = New Date(2005, 5, 19)
                                            .cmdSave.PerformClick()
                                        End With
                                        frm.Close()
                                        frm = StaffRecordTests.Dossier(id, Function(f) f.Tab2ThongChinhTri)
                                        d.Messages.Add(frm.HoSoChinhTri.dtpNgay_vao_dang.Checked.ToString)
                                        frm.HoSoChinhTri.cmdSave.PerformClick()
                                        frm.Close()
                                    End Sub)
        Dim ok As String = "Bạn đã cập nhật thành công thông tin nhân sự !"
        Assert.Equal(ok & "|True|" & ok, String.Join("|", msgs))
        Assert.Equal(New Date(2005, 5, 19), CDate(Db.Scalar("SELECT Ngay_vao_dang FROM hrHoSoChinhTri WHERE ID_can_bo = @ID", Db.P("@ID", id))).Date)
    End Sub

    ''' <summary>A department added from CYRITOR's menu (Danh sách phòng ban) leaves the admin seeing every department: Kê khai tài sản still lists the unit's people.</summary>
    <Fact>
    Public Sub AdminSeesEveryDepartmentAfterAddingOne()
        HrTestData.CanBo("PB6T01", "Ngô Văn Tài", New Date(1983, 3, 3), 0)
        ' The new department goes to another unit than the person's.
        Db.Exec("INSERT INTO hrDonVi (ID_don_vi, Ma_don_vi, Ten_don_vi) VALUES (9621, 'ZZ6T', 'Đơn vị mới 6t') ON CONFLICT DO NOTHING")
        Dim list As String = Nothing, ma As New List(Of String)
        Dim msgs As New List(Of String)
        Ui.Run(Sub()
                   Dim main As frmMain = StartTests.OpenMain(msgs)
                   Dim menu = Function(id As String) main.mnuHoSoNhanSu.DropDownItems.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = id)
                   Using d As New DialogCloser()
                       menu("4201").PerformClick()
                       Dim pb As Form = main.MdiChildren.First(Function(f) TypeOf f Is UniSystem.frmDanhSachPhongBan)
                       ' UniSystem's window keeps its controls to itself (Friend).
                       Dim c = Function(n As String) pb.GetType().GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pb)
                       CType(c("cmdAdd"), ToolStripButton).PerformClick()
                       CType(c("txtMa_phong_ban"), TextBox).Focus()
                       UserInput.Type(pb, "PB6T")
                       CType(c("txtTen_phong_ban"), TextBox).Focus()
                       UserInput.Type(pb, "Phong moi 6t")
                       CType(c("cmbDon_vi"), ComboBox).SelectedValue = 9621
                       CType(c("cmdSave"), ToolStripButton).PerformClick()
                       pb.Close()
                       list = mdlCommon.gobjUser.ID_phong_ban_access_list
                       menu("4217").PerformClick()
                       Dim kk As frmDanhSachKeKhaiTaiSan = main.MdiChildren.OfType(Of frmDanhSachKeKhaiTaiSan)().First()
                       HrTestData.ChonDonVi(kk.DonViPhongBan)
                       ma = CType(kk.grdViewDanhSachCanBo.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("Ma_can_bo").ToString).ToList()
                       msgs.AddRange(d.Messages)
                   End Using
                   main.Close()
               End Sub)
        Assert.Equal("Bạn đã cập nhật thành công phòng ban !", String.Join("|", msgs))
        Assert.Contains("PB6T01", ma)
        Assert.Equal("", list)
    End Sub

    ''' <summary>Opening the recruitment tab of a person never recruited leaves the admin logged in; a decision saved next is his.</summary>
    <Fact>
    Public Sub RecruitmentTabLeavesTheUserLoggedIn()
        Dim id As Integer = HrTestData.CanBo("TD6T01", "Phan Văn Mới", New Date(1990, 9, 9), 0)
        Dim user As String = Nothing
        Dim msgs = DossierTests.Run(Sub(d)
                                        Dim frm = StaffRecordTests.Dossier(id, Function(f) f.Tab2TuyenDung)
                                        frm.Close()
                                        user = mdlCommon.gobjUser.UserName
                                        Dim qd As New frmQuanlyQuyetDinh
                                        qd.Show()
                                        Dim dv As DataView = CType(qd.DonViCanBo1.grdViewDanhSachNhanSu.DataSource, DataView)
                                        UserInput.ClickCell(qd.DonViCanBo1.grdViewDanhSachNhanSu, "Ho_ten", dv.Cast(Of DataRowView).ToList().FindIndex(Function(r) r("Ma_can_bo").ToString = "TD6T01"))
                                        Dim c As Quyet_Dinh = CType(qd.TabQuaTrinh.TabPages(0).Controls(0), Quyet_Dinh)
                                        c.cmdAdd.PerformClick()
                                        c.cmbLoai_quyet_dinh.SelectedIndex = 4
                                        c.cmbPhong_ban_moi.SelectedValue = HrTestData.ID_phong_ban
                                        c.txtSo_quyet_dinh.Focus()
                                        UserInput.Type(qd, "TD6T/QD")
                                        Tick(c.dtpNgay_quyet_dinh)
                                        c.cmdSave.PerformClick()
                                        qd.Close()
                                    End Sub)
        Assert.Equal("Bạn đã thêm mới thành công!", String.Join("|", msgs))
        Assert.Equal("admin", user)
        Assert.Equal("admin", Db.Scalar("SELECT CreateUserName FROM hrQuyetDinh WHERE ID_can_bo = @ID", Db.P("@ID", id)).ToString)
    End Sub
End Class
