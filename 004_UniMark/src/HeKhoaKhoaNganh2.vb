' Links five filter combo boxes (cmbID_he, cmbID_khoa, cmbKhoa_hoc, cmbID_nganh,
' cmbID_chuyen_nganh) whose selections narrow a program table from DanhSachNganh2_BLL down to a
' comma-separated list of ID_dt values. Load_HeKhoaKhoa must run first. It fills every combo,
' restores earlier selections from the gID_ globals and sets flag, and until flag is set both
' selection handlers do nothing. After that, each change copies combo values into the private
' fields and the matching globals, rebuilds the list with GetDanhSachID_dt and raises
' HeKhoaKhoaNganh2_Selected_. Listeners should therefore read the properties, objLop or the
' Tieu_de titles in response to that event.
Imports GarviLin.MarkCore
Public Class HeKhoaKhoaNganh2
    ''' <summary>
    ''' Row source scanned by GetDanhSachID_dt; it is loaded in Load_HeKhoaKhoa and reloaded on
    ''' every change of the upper three combos.
    ''' </summary>
    Private mdtNganh2 As DataTable
    ''' <summary>
    ''' Each of these five filters uses 0 to mean "match any value" for its column in
    ''' GetDanhSachID_dt.
    ''' </summary>
    Private mID_he As Integer = 0
    Private mID_khoa As Integer = 0
    Private mKhoa_hoc As Integer = 0
    Private mID_nganh As Integer = 0
    Private mID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Always begins with "0" and grows by appending, e.g. "0,12,7".
    ''' </summary>
    Private mID_dt_list As String = "0"
    ''' <summary>
    ''' Stays False while Load_HeKhoaKhoa fills and preselects combos, so the SelectedIndexChanged
    ''' events fired during loading are ignored.
    ''' </summary>
    Private flag As Boolean = False
    ''' <summary>
    ''' Rebuilds mID_dt_list from scratch by keeping the ID_dt of every row that passes all five
    ''' filters, adding each value once in row order.
    ''' </summary>
    Private Sub GetDanhSachID_dt()
        mID_dt_list = "0"
        For i As Integer = 0 To mdtNganh2.Rows.Count - 1
            ' Rows with an empty ID_nganh are skipped whatever the filters are.
            If mdtNganh2.Rows(i).Item("ID_nganh").ToString <> "" Then
                ' The column text is compared with an Integer field, so the values are compared as
                ' numbers. Example: mID_khoa = 3 keeps rows whose ID_khoa is "3", while mID_khoa =
                ' 0 keeps every row.
                If (mdtNganh2.Rows(i).Item("ID_he").ToString = mID_he Or mID_he = 0) And (mdtNganh2.Rows(i).Item("ID_khoa").ToString = mID_khoa Or mID_khoa = 0) And (mdtNganh2.Rows(i).Item("Khoa_hoc").ToString = mKhoa_hoc Or mKhoa_hoc = 0) And (mdtNganh2.Rows(i).Item("ID_nganh").ToString = mID_nganh Or mID_nganh = 0) And (mdtNganh2.Rows(i).Item("ID_chuyen_nganh").ToString = mID_chuyen_nganh Or mID_chuyen_nganh = 0) Then
                    ' Wrapping both sides in commas stops partial matches. With the list "0,12",
                    ' the search text "0,12," holds ",12," (skipped) but not ",1," (appended,
                    ' giving "0,12,1").
                    If InStr(mID_dt_list & ",", "," & mdtNganh2.Rows(i).Item("ID_dt").ToString & ",") = 0 Then
                        mID_dt_list &= "," & mdtNganh2.Rows(i).Item("ID_dt").ToString
                    End If
                End If
            End If
        Next
    End Sub
    Public Sub Load_HeKhoaKhoa()
        Try
            Dim oDanhSachNganh2_BLL As New GarviLin.BLL.Business.DanhSachNganh2_BLL
            ' One table is loaded and passed to every lookup loader, so all five combos are built
            ' from the same rows.
            mdtNganh2 = oDanhSachNganh2_BLL.Load_ChuongTrinhNganh2_List()
            Dim dtHeDaoTao As DataTable = oDanhSachNganh2_BLL.Load_HeDaoTaoNganh2(mdtNganh2)
            Dim dtKhoaDaoTao As DataTable = oDanhSachNganh2_BLL.Load_KhoaDaoTaoNganh2(mdtNganh2)
            Dim dtKhoahoc As DataTable = oDanhSachNganh2_BLL.Load_KhoaHocNganh2(mdtNganh2)
            Dim dtNganhDaoTao As DataTable = oDanhSachNganh2_BLL.Load_NganhDaoTaoNganh2(mdtNganh2)
            Dim dtChuyenNganhDaoTao As DataTable = oDanhSachNganh2_BLL.Load_ChuyenNganhDaoTaoNganh2(mdtNganh2)
            FillCombo(cmbID_he, dtHeDaoTao.DefaultView, "ID_he", "Ten_he")
            FillCombo(cmbID_khoa, dtKhoaDaoTao.DefaultView, "ID_khoa", "Ten_khoa")

            FillCombo(cmbKhoa_hoc, dtKhoahoc.DefaultView, "Khoa_hoc", "Ten_khoa_hoc")
            FillCombo(cmbID_nganh, dtNganhDaoTao.DefaultView, "ID_nganh", "Ten_nganh")
            FillCombo(cmbID_chuyen_nganh, dtChuyenNganhDaoTao.DefaultView, "ID_chuyen_nganh", "Chuyen_nganh")

            ' Restores the selections last stored in the globals, so the control reopens on the
            ' previous filter.
            cmbID_he.SelectedValue = gID_he
            cmbID_khoa.SelectedValue = gID_khoa
            cmbKhoa_hoc.SelectedValue = gKhoa_hoc


            ' A user with an ID_khoa above 0 is pinned to that value and cannot change it, which
            ' overrides the restored gID_khoa.
            If gobjUser.ID_khoa > 0 Then
                cmbID_khoa.SelectedValue = gobjUser.ID_khoa
                cmbID_khoa.Enabled = False
            End If
            ' The fields are copied here because flag is still False, so the handlers have not
            ' copied them.
            mID_he = cmbID_he.SelectedValue
            mID_khoa = cmbID_khoa.SelectedValue
            mKhoa_hoc = cmbKhoa_hoc.SelectedValue
            mID_nganh = cmbID_nganh.SelectedValue
            mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            GetDanhSachID_dt()
            ' This is set last, so any exception above leaves flag False and the selection
            ' handlers stay inactive.
            flag = True
        Catch ex As Exception

        End Try
    End Sub
    Public Sub HeKhoaKhoaLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Delete is passed on to HandleCombo_Delkey with this control as the argument.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    ''' <summary>
    ''' Shared by the he, khoa and Khoa_hoc combos. It reloads the rows and refills the nganh and
    ''' chuyen nganh combos to match the current khoa.
    ''' </summary>
    Public Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged, cmbID_khoa.SelectedIndexChanged, cmbKhoa_hoc.SelectedIndexChanged
        If flag = True Then
            Dim oDanhSachNganh2_BLL As New GarviLin.BLL.Business.DanhSachNganh2_BLL
            mdtNganh2 = oDanhSachNganh2_BLL.Load_ChuongTrinhNganh2_List()
            Dim dtNganhDaoTao, dtChuyenNganhDaoTao As DataTable
            ' SelectedValue is converted to Boolean here, so any nonzero khoa restricts both lists
            ' to that khoa, and 0 loads the lists without that restriction.
            If cmbID_khoa.SelectedValue Then
                dtNganhDaoTao = oDanhSachNganh2_BLL.Load_NganhDaoTaoNganh2(mdtNganh2, cmbID_khoa.SelectedValue)
                dtChuyenNganhDaoTao = oDanhSachNganh2_BLL.Load_ChuyenNganhDaoTaoNganh2(mdtNganh2, cmbID_khoa.SelectedValue)
            Else
                dtNganhDaoTao = oDanhSachNganh2_BLL.Load_NganhDaoTaoNganh2(mdtNganh2)
                dtChuyenNganhDaoTao = oDanhSachNganh2_BLL.Load_ChuyenNganhDaoTaoNganh2(mdtNganh2)
            End If
            FillCombo(cmbID_nganh, dtNganhDaoTao.DefaultView, "ID_nganh", "Ten_nganh")
            FillCombo(cmbID_chuyen_nganh, dtChuyenNganhDaoTao.DefaultView, "ID_chuyen_nganh", "Chuyen_nganh")
            gID_he = cmbID_he.SelectedValue
            gID_khoa = cmbID_khoa.SelectedValue
            gKhoa_hoc = cmbKhoa_hoc.SelectedValue
            ' Only the upper three fields are refreshed here. mID_nganh and mID_chuyen_nganh keep
            ' their last copied values before the list is rebuilt.
            mID_he = cmbID_he.SelectedValue
            mID_khoa = cmbID_khoa.SelectedValue
            mKhoa_hoc = cmbKhoa_hoc.SelectedValue
            GetDanhSachID_dt()
            ' The event is raised after the list is rebuilt, so subscribers see the updated
            ' ID_dt_list.
            RaiseEvent HeKhoaKhoaNganh2_Selected_()
        End If
    End Sub
    ''' <summary>
    ''' Shared by the nganh and chuyen nganh combos. These only narrow the ID_dt list and do not
    ''' reload or refill any combo.
    ''' </summary>
    Public Sub cmbID_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nganh.SelectedIndexChanged, cmbID_chuyen_nganh.SelectedIndexChanged
        If flag = True Then
            gID_nganh = cmbID_nganh.SelectedValue
            gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            mID_nganh = cmbID_nganh.SelectedValue
            mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            GetDanhSachID_dt()
            RaiseEvent HeKhoaKhoaNganh2_Selected_()
        End If
    End Sub
    ''' <summary>
    ''' Builds a new Lop from the stored he, khoa and Khoa_hoc fields and the current ID_dt list.
    ''' Each read returns a fresh object.
    ''' </summary>
    Public ReadOnly Property objLop() As Entity.Lop
        Get
            Dim oLop As New Entity.Lop
            oLop.ID_he = ID_he
            oLop.ID_khoa = ID_khoa
            oLop.Khoa_hoc = Khoa_hoc
            oLop.dsID_dt = ID_dt_list
            oLop.Nien_khoa = ""
            Return oLop

        End Get
    End Property
    ''' <summary>
    ''' Carries the same values as objLop, but uses the fully qualified Lop type.
    ''' </summary>
    Public ReadOnly Property objLop1() As GarviLin.Entity.Entity.Lop
        Get
            Dim oLop As New GarviLin.Entity.Entity.Lop
            oLop.ID_he = ID_he
            oLop.ID_khoa = ID_khoa
            oLop.Khoa_hoc = Khoa_hoc
            oLop.dsID_dt = ID_dt_list
            oLop.Nien_khoa = ""
            Return oLop

        End Get
    End Property
    ''' <summary>
    ''' These return the values last copied into the fields by loading or by a handler, not the live
    ''' combo selection.
    ''' </summary>
    Public ReadOnly Property ID_he() As Integer
        Get
            Return mID_he
        End Get
        
    End Property
    Public ReadOnly Property ID_khoa() As Integer
        Get
            Return mID_khoa
        End Get
        
    End Property
    Public ReadOnly Property Khoa_hoc() As Integer
        Get
            Return mKhoa_hoc
        End Get
        
    End Property
    Public ReadOnly Property ID_nganh() As Integer
        Get
            Return mID_nganh
        End Get
        
    End Property
    Public ReadOnly Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
        
    End Property
    Public ReadOnly Property ID_dt_list() As String
        Get
            Return mID_dt_list
        End Get
        
    End Property
    ''' <summary>
    ''' Builds a title from the visible text of each combo whose selected value is above 0, joining
    ''' the parts with " - ". Example: he 1, khoa 0, Khoa_hoc 5 gives "Hệ: &lt;he text&gt; - Khóa:
    ''' &lt;Khoa_hoc text&gt;".
    ''' </summary>
    Public ReadOnly Property Tieu_de() As String
        Get
            Dim strTieuDe As String = ""
            If cmbID_he.SelectedValue > 0 Then
                strTieuDe = "Hệ: " & cmbID_he.Text
            End If
            If cmbID_khoa.SelectedValue > 0 Then
                strTieuDe &= " - Khoa: " & cmbID_khoa.Text
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                strTieuDe &= " - Khóa: " & cmbKhoa_hoc.Text
            End If
            If cmbID_nganh.SelectedValue > 0 Then
                strTieuDe &= " - Ngành: " & cmbID_nganh.Text
            End If
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                strTieuDe &= " - CN: " & cmbID_chuyen_nganh.Text
            End If
            ' Trim removes only surrounding whitespace, such as the space before " - " when it
            ' leads.
            Return strTieuDe.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_he() As String
        Get
            Dim strTieuDe As String = ""
            If cmbID_he.SelectedValue > 0 Then
                strTieuDe = "Hệ: " & cmbID_he.Text
            End If
            Return strTieuDe.Trim
        End Get
    End Property
    ''' <summary>
    ''' This and the next titles return an empty string when the combo value is 0, and Trim drops
    ''' the leading space otherwise.
    ''' </summary>
    Public ReadOnly Property Tieu_de_khoa() As String
        Get
            Dim strTieuDe As String = ""
            If cmbID_khoa.SelectedValue > 0 Then
                strTieuDe &= " Khoa: " & cmbID_khoa.Text
            End If
            Return strTieuDe.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_khoa_hoc() As String
        Get
            Dim strTieuDe As String = ""
            If cmbKhoa_hoc.SelectedValue > 0 Then
                strTieuDe &= " Khóa: " & cmbKhoa_hoc.Text
            End If
            Return strTieuDe.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_Nganh() As String
        Get
            Dim strTieuDe As String = ""
            If cmbID_nganh.SelectedValue > 0 Then
                strTieuDe &= " Ngành: " & cmbID_nganh.Text
            End If
            Return strTieuDe.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_chuyen_nganh() As String
        Get
            Dim strTieuDe As String = ""
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                strTieuDe &= " CN: " & cmbID_chuyen_nganh.Text
            End If
            Return strTieuDe.Trim
        End Get
    End Property
    ''' <summary>
    ''' Raised by both selection handlers only after flag is True and the ID_dt list has been
    ''' rebuilt.
    ''' </summary>
    Public Event HeKhoaKhoaNganh2_Selected_()
End Class
