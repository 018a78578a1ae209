Imports System.Globalization
Imports System.Threading
Imports CYRITOR

''' <summary>
''' Data of the salary, retirement and decision tests: one unit with one department of their own
''' (so other tests' people stay out of their lists), people in it, and the admin logged in.
''' </summary>
Public NotInheritable Class HrTestData
    Public Const ID_don_vi As Integer = 9601
    Public Const ID_phong_ban As Integer = 9611
    Public Const Ten_don_vi As String = "Đơn vị lương hưu 6b"
    Private Shared mReady As Boolean

    ''' <summary>The unit and department (once), the admin as the logged-in user.</summary>
    Public Shared Sub Prepare()
        If Not mReady Then
            mReady = True
            Db.Exec("INSERT INTO hrDonVi (ID_don_vi, Ma_don_vi, Ten_don_vi) VALUES (@ID, 'ZZ6B', @Ten) ON CONFLICT DO NOTHING", Db.P("@ID", ID_don_vi), Db.P("@Ten", Ten_don_vi))
            Db.Exec("INSERT INTO hrPhongBan (ID_phong_ban, Ma_phong_ban, Ten_phong_ban, ID_don_vi, ID_phong_ban_cha) VALUES (@ID, 'ZZ6B1', 'Phòng lương hưu 6b', @DV, 0) ON CONFLICT DO NOTHING", _
                    Db.P("@ID", ID_phong_ban), Db.P("@DV", ID_don_vi))
        End If
        Ui.Run(Sub() mdlCommon.AutoLogin("admin"))
    End Sub

    ''' <summary>Ui.Run (under the day-first culture of the users' machines, which tests/run gives the process).</summary>
    Public Shared Function Run(Of T)(ByVal fn As Func(Of T)) As T
        Return Ui.Run(Function()
                          Dim old As CultureInfo = Thread.CurrentThread.CurrentCulture
                          Try
                              Return fn()
                          Finally
                              Thread.CurrentThread.CurrentCulture = old
                          End Try
                      End Function)
    End Function

    Public Shared Sub Run(ByVal act As Action)
        Run(Function()
                act()
                Return 0
            End Function)
    End Sub

    ''' <summary>A person of the department; gives his ID.</summary>
    Public Shared Function CanBo(ByVal Ma As String, ByVal Ho_ten As String, ByVal Ngay_sinh As Date, ByVal ID_gioi_tinh As Integer) As Integer
        Prepare()
        Db.Exec("DELETE FROM hrHoSoChinh WHERE Ma_can_bo = @Ma", Db.P("@Ma", Ma))
        Return CInt(Db.Scalar("INSERT INTO hrHoSoChinh (Ma_can_bo, Ho_ten, Ngay_sinh, ID_gioi_tinh, ID_phong_ban, ID_trang_thai_lam_viec) " & _
            "VALUES (@Ma, @Ho_ten, @Ngay_sinh, @ID_gioi_tinh, @ID_phong_ban, 1) RETURNING ID_can_bo", Db.P("@Ma", Ma), Db.P("@Ho_ten", Ho_ten), _
            Db.P("@Ngay_sinh", Ngay_sinh), Db.P("@ID_gioi_tinh", ID_gioi_tinh), Db.P("@ID_phong_ban", ID_phong_ban)))
    End Function

    ''' <summary>Selects the test unit in a form's unit/department tree, as a user's click does.</summary>
    Public Shared Sub ChonDonVi(ByVal tree As DonViPhongBan)
        Dim trv As TreeView = CType(tree.Controls.Find("trvDonViPhongBan", True)(0), TreeView)
        For Each n As TreeNode In trv.Nodes
            If n.Text = Ten_don_vi Then trv.SelectedNode = n
        Next
    End Sub

    ''' <summary>Lương tháng opened on the test unit and the month Thang, its list searched, as the user does it.</summary>
    Public Shared Function LuongThang(ByVal Thang As Integer) As frmQuanLyLuongThang
        Dim frm As New frmQuanLyLuongThang
        frm.Show()
        ChonDonVi(frm.DonViPhongBan)
        Chon(frm.cmbThang, Thang)
        frm.cmdSearch.PerformClick()
        Return frm
    End Function

    ''' <summary>Picks Value in a combo, adding it where the combo holds plain items without it.</summary>
    Public Shared Sub Chon(ByVal cmb As ComboBox, ByVal Value As Object)
        If cmb.DataSource IsNot Nothing Then
            cmb.SelectedValue = Value
        Else
            If Not cmb.Items.Contains(Value.ToString) Then cmb.Items.Add(Value.ToString)
            cmb.SelectedItem = Value.ToString
        End If
    End Sub

    ''' <summary>The rows of a grid's view that belong to people whose code starts with Prefix.</summary>
    Public Shared Function Rows(ByVal grd As DataGridView, ByVal Prefix As String) As List(Of DataRowView)
        Dim dv As DataView = CType(grd.DataSource, DataView)
        If dv Is Nothing Then Return New List(Of DataRowView)
        Return dv.Cast(Of DataRowView)().Where(Function(r) r("Ma_can_bo").ToString.StartsWith(Prefix)).OrderBy(Function(r) r("Ma_can_bo").ToString).ToList()
    End Function

    ''' <summary>Clicks the tick of the person Ma_can_bo in a grid, as a user does.</summary>
    Public Shared Sub Tick(ByVal grd As DataGridView, ByVal Ma_can_bo As String)
        Dim chon As DataGridViewColumn = grd.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible AndAlso c.DataPropertyName = "Chon")
        Dim i As Integer = grd.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)("Ma_can_bo").ToString = Ma_can_bo).Index
        grd.FirstDisplayedScrollingRowIndex = i
        UserInput.ClickCell(grd, chon.Name, i)
    End Sub
End Class
