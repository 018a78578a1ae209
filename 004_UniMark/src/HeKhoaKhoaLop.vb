' Drives a cascade of five combo boxes (cmbID_he, cmbID_khoa, cmbKhoa_hoc, cmbID_chuyen_nganh,
' cmbID_lop) over class data from Lop_BLL, and turns the current choice into filters for other
' code. Load_HeKhoaKhoa must run first: it builds clsLop, loads mdtLop, fills the combos, restores
' the g-prefixed global selections and sets flag. After that, each combo change refills the next
' combo down, copies the selections into the globals and the m-fields, rebuilds the class and
' ID_dt lists, and raises HeKhoaKhoaChuyenNganhLop_Selected_. The filter is exposed two ways: as
' comma-separated ID lists built from mdtLop, and as SQL SELECT text that callers can nest as a
' subquery. Lop entities and caption strings are built from the same state.
Imports GarviLin.Entity.Entity
Imports GarviLin.MarkCore.Entity
Imports GarviLin.BLL.Business
Public Class HeKhoaKhoaLop
    Dim mdtLop As DataTable
    Dim mID_he As Integer = 0
    Dim mID_khoa As Integer = 0
    Dim mKhoa_hoc As Integer = 0
    Dim mID_chuyen_nganh As Integer = 0
    Dim mNien_khoa As String = ""
    ''' <summary>
    ''' The ID lists start at "0" and grow as ",id" entries, e.g. "0,5,9", so they are never empty
    ''' and each real ID has a comma before it.
    ''' </summary>
    Dim mID_lop_list As String = "0"
    Dim mID_dt_list As String = "0"
    Dim mdsID_lop As String = "0"
    ''' <summary>
    ''' The _new fields hold SQL query text, not ID lists.
    ''' </summary>
    Dim mID_lop_list_new As String = "SELECT DISTINCT ID_LOP FROM SVLOP WHERE 1 = 1 "
    Dim mID_dt_list_new As String = "SELECT DISTINCT ID_DT FROM SVLOP WHERE 1 = 1 "
    ''' <summary>
    ''' flag gates the cascade handlers, so combos refilled during setup or inside another handler
    ''' do not trigger a full rebuild.
    ''' </summary>
    Public flag As Boolean = False
    Dim clsLop As New Lop_BLL()

    ''' <summary>
    ''' Rebuilds both forms of the filter. The SQL text adds a condition for every level above zero,
    ''' including the selected class. The in-memory loop over mdtLop matches only he, khoa, Khoa_hoc
    ''' and chuyen_nganh, where a zero value means that level is not filtered.
    ''' </summary>
    Private Sub GetDanhSachID_lop()
        mID_lop_list_new = "SELECT DISTINCT ID_LOP FROM SVLOP WHERE 1=1 "
        mID_dt_list_new = "SELECT DISTINCT ID_DT FROM SVLOP WHERE 1 = 1 "
        'DANH SACH DOT
        If mID_he > 0 Then
            mID_lop_list_new = mID_lop_list_new & " AND ID_HE= " & mID_he.ToString
        End If

        If mID_khoa > 0 Then
            mID_lop_list_new = mID_lop_list_new & " AND ID_khoa= " & mID_khoa.ToString
        End If

        If mKhoa_hoc > 0 Then
            mID_lop_list_new = mID_lop_list_new & " AND Khoa_hoc= " & mKhoa_hoc.ToString
        End If

        If mID_chuyen_nganh > 0 Then
            mID_lop_list_new = mID_lop_list_new & " AND ID_chuyen_nganh= " & mID_chuyen_nganh.ToString
        End If

        If cmbID_lop.SelectedValue > 0 Then
            mID_lop_list_new = mID_lop_list_new & " AND ID_Lop= " & cmbID_lop.SelectedValue.ToString
        End If
        ' The ID_dt query nests the class query. For example, with mID_he = 2 and nothing else
        ' set, it ends in "And ID_LOP IN (SELECT DISTINCT ID_LOP FROM SVLOP WHERE 1=1  AND ID_HE=
        ' 2)".
        mID_dt_list_new = mID_dt_list_new & " And ID_LOP IN (" & mID_lop_list_new.ToString & ")"

        mID_lop_list = "0"
        mID_dt_list = "0"
        'DANH SACH LOP
        For i As Integer = 0 To mdtLop.Rows.Count - 1
            If (mdtLop.Rows(i)("ID_he") = mID_he Or mID_he = 0) _
            And (mdtLop.Rows(i)("ID_khoa") = mID_khoa Or mID_khoa = 0) _
            And (mdtLop.Rows(i)("Khoa_hoc") = mKhoa_hoc Or mKhoa_hoc = 0) _
            And (mdtLop.Rows(i)("ID_chuyen_nganh") = mID_chuyen_nganh Or mID_chuyen_nganh = 0) Then
                ' Wrapping both the list and the ID in commas skips duplicates without false hits
                ' on substrings. For list "0,15", ",5," is not found in "0,15,", so 5 is appended;
                ' ",15," is found, so 15 is skipped.
                If InStr(mID_lop_list & ",", "," & mdtLop.Rows(i)("ID_lop").ToString & ",") = 0 Then
                    mID_lop_list &= "," & mdtLop.Rows(i)("ID_lop").ToString
                End If
                If InStr(mID_dt_list & ",", "," & mdtLop.Rows(i)("ID_dt").ToString & ",") = 0 Then
                    mID_dt_list &= "," & mdtLop.Rows(i)("ID_dt").ToString
                End If
                ' mNien_khoa takes the value from the last matching row; if no row matches, it
                ' keeps its earlier value.
                mNien_khoa = mdtLop.Rows(i)("Nien_khoa").ToString
            End If
        Next
    End Sub


    Public Sub Load_HeKhoaKhoa()
        Try
            mdsID_lop = gobjUser.dsID_lop_sql
            ' Replaces the default Lop_BLL with one built from the user's dsID_lop_sql, so every
            ' later clsLop query uses that value.
            clsLop = New Lop_BLL(mdsID_lop)
            mdtLop = clsLop.Danh_sach_lop_dang_hoc()
            FillCombo(cmbID_he, clsLop.He_dao_tao().DefaultView, "ID_he", "Ten_he")
            FillCombo(cmbID_khoa, clsLop.Khoa().DefaultView, "ID_khoa", "Ten_khoa")
            Dim dvKhoa_hoc As DataView
            ' With an ID_he selected, Khoa_hoc values come from Khoa_hoc1 for that ID_he;
            ' otherwise from the full Khoa_hoc list. Both are sorted newest first.
            If cmbID_he.SelectedValue > 0 Then
                dvKhoa_hoc = clsLop.Khoa_hoc1(cmbID_he.SelectedValue, 0).DefaultView
            Else
                dvKhoa_hoc = clsLop.Khoa_hoc().DefaultView
            End If
            dvKhoa_hoc.Sort = "Khoa_hoc DESC"

            FillCombo(cmbKhoa_hoc, dvKhoa_hoc, "Khoa_hoc", "Khoa_hoc1")

            ' Setting SelectedValue can fire the SelectedIndexChanged handlers; the handlers
            ' guarded by flag act only if flag is already True.
            cmbID_he.SelectedValue = gID_he
            cmbID_khoa.SelectedValue = gID_khoa
            cmbKhoa_hoc.SelectedValue = gKhoa_hoc
            ' A user bound to one ID_khoa gets that value forced and the combo locked, overriding
            ' the restored global.
            If gobjUser.ID_khoa > 0 Then
                cmbID_khoa.SelectedValue = gobjUser.ID_khoa
                cmbID_khoa.Enabled = False
            End If

            mID_he = cmbID_he.SelectedValue
            mID_khoa = cmbID_khoa.SelectedValue
            mKhoa_hoc = cmbKhoa_hoc.SelectedValue
            Dim DK As String = "1=1"
            If mID_he > 0 Then
                DK &= " AND ID_he=" & mID_he.ToString
            End If

            If mID_khoa > 0 Then
                DK &= " AND ID_khoa=" & mID_khoa.ToString
            End If

            ' The chuyen_nganh combo is narrowed only if it is already bound; its DataSource is
            ' used late-bound as a DataView for RowFilter.
            If Not cmbID_chuyen_nganh.DataSource Is Nothing Then
                cmbID_chuyen_nganh.DataSource.RowFilter = DK
                cmbID_chuyen_nganh.SelectedValue = gID_chuyen_nganh
            End If
            flag = True
            ' Replays the cascade handler by hand so that, when a Khoa_hoc was restored,
            ' chuyen_nganh and the ID lists are rebuilt before the caller continues.
            If gKhoa_hoc > 0 Then
                cmbHeKhoaKhoaHoc_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Rethrows with the original stack, so the caller sees the failure from
            ' Load_HeKhoaKhoa.
            Throw
        End Try
    End Sub

    Public Sub HeKhoaKhoaLop_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub

    ''' <summary>
    ''' Refills Khoa_hoc from Khoa_hoc_By_He filtered to the chosen ID_he, with flag cleared so the
    ''' refill does not drive the cascade handler. flag is always True on exit, whatever it was
    ''' before.
    ''' </summary>
    Private Sub cmbID_he1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        flag = False
        Dim dvKhoa_hoc As DataView
        If cmbID_he.SelectedValue > 0 Then
            dvKhoa_hoc = clsLop.Khoa_hoc_By_He().DefaultView
            dvKhoa_hoc.RowFilter = "ID_he=" & cmbID_he.SelectedValue.ToString
        Else
            dvKhoa_hoc = clsLop.Khoa_hoc().DefaultView
        End If
        dvKhoa_hoc.Sort = "Khoa_hoc DESC"
        FillCombo(cmbKhoa_hoc, dvKhoa_hoc, "Khoa_hoc", "Khoa_hoc1")

        flag = True

    End Sub
    Public Event HeKhoaKhoaChuyenNganhLop_Selected_()
    ''' <summary>
    ''' One handler for the top three combos: it refills chuyen_nganh, saves all selections to the
    ''' globals and m-fields, and rebuilds the lists.
    ''' </summary>
    Private Sub cmbHeKhoaKhoaHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged, _
     cmbKhoa_hoc.SelectedIndexChanged, cmbID_he.SelectedIndexChanged
        If flag = True Then

            FillCombo(cmbID_chuyen_nganh, clsLop.Chuyen_nganh_dao_tao(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc.SelectedValue).DefaultView, "ID_chuyen_nganh", "Ten_chuyen_nganh")
            gID_he = cmbID_he.SelectedValue
            gID_khoa = cmbID_khoa.SelectedValue
            gKhoa_hoc = cmbKhoa_hoc.SelectedValue
            gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            gID_lop = cmbID_lop.SelectedValue
            mID_he = cmbID_he.SelectedValue
            mID_khoa = cmbID_khoa.SelectedValue
            mKhoa_hoc = cmbKhoa_hoc.SelectedValue
            mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            mID_lop_list = cmbID_lop.SelectedValue
            Dim DK As String = "1=1"
            If mID_he > 0 Then
                DK &= " AND ID_he=" & mID_he.ToString
            End If

            If mID_khoa > 0 Then
                DK &= " AND ID_khoa=" & mID_khoa.ToString
            End If

            ' The filter only ever uses he and khoa, e.g. "1=1 AND ID_he=2 AND ID_khoa=3"; a zero
            ' value leaves that level out.
            cmbID_chuyen_nganh.DataSource.RowFilter = DK
            ' Clears the chuyen_nganh selection, so the lists rebuilt next are not narrowed by
            ' chuyen_nganh.
            cmbID_chuyen_nganh.SelectedIndex = -1
            GetDanhSachID_lop()
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
        End If
    End Sub

    ''' <summary>
    ''' With flag True, the class list follows the live combos. With flag False, it is built from
    ''' the globals, and the saved gID_lop is restored after the event is raised.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        If flag = True Then
            FillCombo(cmbID_lop, clsLop.Lop_hoc(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, cmbKhoa_hoc.SelectedValue, cmbID_chuyen_nganh.SelectedValue), "ID_lop", "Ten_lop")
            mID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
            GetDanhSachID_lop()
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
        Else
            FillCombo(cmbID_lop, clsLop.Lop_hoc(gID_he, gID_khoa, gKhoa_hoc, gID_chuyen_nganh), "ID_lop", "Ten_lop")
            GetDanhSachID_lop()
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
            cmbID_lop.SelectedValue = gID_lop
        End If
    End Sub

    ''' <summary>
    ''' Picking a class narrows both SQL strings and mID_lop_list to that class alone. Clearing it
    ''' rebuilds the wider lists from the upper combos.
    ''' </summary>
    Private Sub cmbID_lop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_lop.SelectedIndexChanged
        If cmbID_lop.SelectedValue > 0 Then
            mID_lop_list_new = "SELECT ID_LOP FROM SVLOP WHERE 1=1 "
            mID_lop_list_new = mID_lop_list_new & " AND ID_Lop= " & cmbID_lop.SelectedValue.ToString
            mID_lop_list = cmbID_lop.SelectedValue
            gID_lop = cmbID_lop.SelectedValue
            mID_lop_list = gID_lop
            'Tim ID_dt nua
            'Lop hanh chinh tuong ung voi nhieu dot
            mID_dt_list_new = "SELECT DISTINCT ID_DT FROM SVLOP WHERE 1=1 "
            mID_dt_list_new = mID_dt_list_new & " AND ID_Lop= " & cmbID_lop.SelectedValue.ToString
            ' This RowFilter stays on mdtLop.DefaultView afterwards, so anyone reading
            ' dtLop.DefaultView sees only this class. mNien_khoa comes from the first matching
            ' row.
            mdtLop.DefaultView.RowFilter = "ID_lop=" & gID_lop.ToString
            If mdtLop.DefaultView.Count > 0 Then
                mNien_khoa = mdtLop.DefaultView(0)("Nien_khoa").ToString
            End If
        Else
            GetDanhSachID_lop()
        End If
        ' The event is raised only when a class is selected; clearing the class rebuilds the lists
        ' without notifying listeners.
        If cmbID_lop.SelectedValue > 0 Then
            RaiseEvent HeKhoaKhoaChuyenNganhLop_Selected_()
        End If
    End Sub
    ''' <summary>
    ''' Builds a new snapshot on each read from the current m-fields; ID_chuyen_nganh is not copied.
    ''' objLop1 fills the same fields into the Lop type from the other namespace.
    ''' </summary>
    Public ReadOnly Property objLop() As GarviLin.MarkCore.Entity.Lop
        Get
            Dim objResult As New GarviLin.MarkCore.Entity.Lop
            objResult.ID_he = ID_he
            objResult.ID_khoa = ID_khoa
            objResult.Khoa_hoc = Khoa_hoc
            objResult.dsID_lop = ID_lop_list
            objResult.Nien_khoa = Nien_khoa
            Return objResult
        End Get
    End Property

    Public ReadOnly Property objLop1() As GarviLin.Entity.Entity.Lop
        Get
            Dim objResult As New GarviLin.Entity.Entity.Lop
            objResult.ID_he = ID_he
            objResult.ID_khoa = ID_khoa
            objResult.Khoa_hoc = Khoa_hoc
            objResult.dsID_lop = ID_lop_list
            objResult.Nien_khoa = Nien_khoa
            Return objResult
        End Get
    End Property
    Public ReadOnly Property ID_dt_list_new() As String
        Get
            Return mID_dt_list_new
        End Get
    End Property
    ''' <summary>
    ''' Setting this replaces the table that GetDanhSachID_lop and the class handler scan; the next
    ''' Load_HeKhoaKhoa reloads it.
    ''' </summary>
    Public Property dtLop() As DataTable
        Get
            Return mdtLop
        End Get
        Set(ByVal value As DataTable)
            mdtLop = value
        End Set
    End Property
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
    Public ReadOnly Property ID_chuyen_nganh() As Integer
        Get
            Return mID_chuyen_nganh
        End Get
    End Property

    Public ReadOnly Property Nien_khoa() As String
        Get
            Return mNien_khoa
        End Get
    End Property

    Public ReadOnly Property ID_lop_list() As String
        Get
            Return mID_lop_list
        End Get
    End Property

    Public ReadOnly Property ID_dt_list() As String
        Get
            Return mID_dt_list
        End Get
    End Property
    Public ReadOnly Property ID_lop_list_new() As String
        Get
            Return mID_lop_list_new
        End Get
    End Property

    ''' <summary>
    ''' Joins a resource label and the combo text for each selected level, with " - " between parts.
    ''' For example, ID_he and ID_khoa selected give He+text - Khoa+text. If ID_he is unset, Trim
    ''' removes only the leading space, so the result starts with "-".
    ''' </summary>
    Public ReadOnly Property Tieu_de() As String
        Get
            Dim strTieu_de As String = ""
            If cmbID_he.SelectedValue > 0 Then
                strTieu_de = My.Resources.He & cmbID_he.Text
            End If
            If cmbID_khoa.SelectedValue > 0 Then
                strTieu_de &= " - " & My.Resources.Khoa & cmbID_khoa.Text
            End If
            If cmbKhoa_hoc.SelectedValue > 0 Then
                strTieu_de &= " - " & My.Resources.Khoa_hoc & cmbKhoa_hoc.Text
            End If
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                strTieu_de &= " - " & My.Resources.Chuyen_nganh_viet_tat & cmbID_chuyen_nganh.Text
            End If
            If cmbID_lop.SelectedValue > 0 Then
                strTieu_de &= " - " & My.Resources.Lop & cmbID_lop.Text
            End If
            Return strTieu_de.Trim
        End Get
    End Property
    ''' <summary>
    ''' These single-level captions return an empty string when their combo has no positive
    ''' selection.
    ''' </summary>
    Public ReadOnly Property Tieu_de_he() As String
        Get
            Dim strTieu_de As String = ""
            If cmbID_he.SelectedValue > 0 Then
                strTieu_de = My.Resources.He & cmbID_he.Text
            End If
            Return strTieu_de.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_khoa() As String
        Get
            Dim strTieu_de As String = ""
            If cmbID_khoa.SelectedValue > 0 Then
                strTieu_de &= My.Resources.Khoa & cmbID_khoa.Text
            End If
            Return strTieu_de.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_khoa_hoc() As String
        Get
            Dim strTieu_de As String = ""
            If cmbKhoa_hoc.SelectedValue > 0 Then
                strTieu_de &= My.Resources.Khoa_hoc & cmbKhoa_hoc.Text
            End If
            Return strTieu_de.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_chuyen_nganh() As String
        Get
            Dim strTieu_de As String = ""
            If cmbID_chuyen_nganh.SelectedValue > 0 Then
                strTieu_de &= My.Resources.Chuyen_nganh_viet_tat & cmbID_chuyen_nganh.Text
            End If
            Return strTieu_de.Trim
        End Get
    End Property
    Public ReadOnly Property Tieu_de_lop() As String
        Get
            Dim strTieu_de As String = ""
            If cmbID_lop.SelectedValue > 0 Then
                strTieu_de &= My.Resources.Lop & cmbID_lop.Text
            End If
            Return strTieu_de.Trim
        End Get
    End Property
End Class
