Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.Globalization
Imports System.Text
Imports System.Security.Cryptography
Public Class frmUserGiaoVienList

#Region "Member Declare"

    ''' <summary>
    ''' Stays False until the Load handler has bound the data and applied access rights. The grid
    ''' and combo handlers check it, so they do nothing while the combos are being filled and the
    ''' grid is first bound.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Holds the teacher ID taken from the current teacher row by CheckSelectedGiangVien;
    ''' cmdAddMon_Click uses it as the ID_cb of each new subject assignment.
    ''' </summary>
    Private mID_cb As Integer = 0
    Private mID_mon As Integer = 0
    ''' <summary>
    ''' Business object shared by the load methods and the add and save actions.
    ''' LoadDanhSachGiaoVien replaces it with a new instance on each load, and some handlers declare
    ''' a local of the same name that shadows it.
    ''' </summary>
    Private objGiangVien_bll As GiangVien_BLL = New GiangVien_BLL

#End Region

#Region "Design Code"
    ''' <summary>
    ''' Strips accents by decomposing the text and dropping the combining marks. The result keeps
    ''' the same letters in base form, so "Nguyễn" becomes "Nguyen".
    ''' </summary>
    Public Shared Function RemoveDiacritics(ByVal inputString As String) As String
        ' FormD splits each accented letter into a base letter plus combining marks; for example,
        ' "ễ" becomes "e" followed by two marks, and the loop keeps only the non-mark characters.
        Dim normalizedText As String = inputString.Normalize(NormalizationForm.FormD)
        Dim builder As StringBuilder = New StringBuilder()
        For Each Character As Char In normalizedText
            If (CharUnicodeInfo.GetUnicodeCategory(Character) <> UnicodeCategory.NonSpacingMark) Then
                builder.Append(Character)
            End If
        Next
        ' Uppercase Đ has no Unicode decomposition, so normalization leaves it intact and it is
        ' mapped to D explicitly.
        Return builder.ToString.Replace("Đ", "D")
    End Function

    ''' <summary>
    ''' Collects the initials of every word except the last. It takes the first character, plus each
    ''' character that follows a space, hyphen or opening parenthesis (unless that character is
    ''' itself a parenthesis or hyphen), then drops the last initial. For "Nguyễn Văn An" it gathers
    ''' "NVA" and returns "NV"; a single word such as "An" gives "A" and then an empty string.
    ''' </summary>
    Private Function GetKytuDauHoDem(ByVal Ho_ten As String) As String
        Dim strTaoTenDangNhap As String = ""
        strTaoTenDangNhap = Mid(Ho_ten, 1, 1)
        Dim intPositionAfterFirtName As Integer = 1
        Dim inti As Integer
        For inti = 1 To Ho_ten.Length

            ' A separator in the last position adds nothing, because no character follows it.
            If (Mid(Ho_ten, inti, 1) = " " Or Mid(Ho_ten, inti, 1) = "-" Or Mid(Ho_ten, inti, 1) = "(") And inti < Ho_ten.Length Then
                If Not Mid(Ho_ten, inti + 1, 1) = "(" And Not Mid(Ho_ten, inti + 1, 1) = "-" Then
                    strTaoTenDangNhap += Mid(Ho_ten, inti + 1, 1)
                End If
            End If
        Next
        If strTaoTenDangNhap.ToString() <> "" Then
            ' Removes the last initial, which belongs to the final word that GetTen returns
            ' separately.
            strTaoTenDangNhap = Mid(strTaoTenDangNhap.Trim(), 1, Len(strTaoTenDangNhap.Trim()) - 1)
        End If
        Return strTaoTenDangNhap.Trim()

    End Function

    ''' <summary>
    ''' Returns the text after the last space of the trimmed name, that is, its final word; a name
    ''' with no space yields an empty string. For "Trần Thị Bình" the backward scan stops at the
    ''' space before "Bình".
    ''' </summary>
    Private Function GetTen(ByVal Ho_ten As String) As String
        Dim strTaoTenDangNhap As String = ""
        Ho_ten = Ho_ten.Trim()
        Dim inti As Integer
        For inti = Ho_ten.Length To 1 Step -1


            If Mid(Ho_ten, inti, 1) = " " Then
                strTaoTenDangNhap = Mid(Ho_ten, inti + 1)
                Exit For
            End If
        Next

        Return strTaoTenDangNhap
    End Function

    ''' <summary>
    ''' Builds a random string of doDai characters from a 57-character alphabet without I, O, l, 0
    ''' or 1. Each random byte below gioiHan is kept and mapped with Mod. Since 256 Mod 57 is 28,
    ''' gioiHan is 228 and bytes 228 to 255 are discarded, which leaves every character exactly four
    ''' byte values and so an equal chance.
    ''' </summary>
    Private Shared Function TaoMatKhau(ByVal doDai As Integer) As String
        Const KyTu As String = "ABCDEFGHJKLMNPQRSTUVWXYZabcdefghijkmnopqrstuvwxyz23456789"
        Dim builder As New StringBuilder(doDai)
        Dim b(0) As Byte
        Dim gioiHan As Integer = 256 - (256 Mod KyTu.Length)
        Using rng As New RNGCryptoServiceProvider()
            ' Draws until enough bytes have been accepted, so the number of draws varies; a doDai
            ' of zero returns an empty string.
            While builder.Length < doDai
                rng.GetBytes(b)
                If b(0) < gioiHan Then
                    builder.Append(KyTu(b(0) Mod KyTu.Length))
                End If
            End While
        End Using
        Return builder.ToString()
    End Function

    ''' <summary>
    ''' Builds the login name as the final word followed by the initials of the earlier words, with
    ''' accents removed. For example, "Nguyễn Văn An" gives "An" + "NV" = "AnNV".
    ''' </summary>
    Private Function TaoTenDangNhap(ByVal Ho_ten As String) As String
        Dim Ten_dang_nhap As String = ""
        Ten_dang_nhap = GetTen(Ho_ten) + GetKytuDauHoDem(Ho_ten)
        Ten_dang_nhap = RemoveDiacritics(Ten_dang_nhap)
        Return Ten_dang_nhap.Trim()
    End Function

    ''' <summary>
    ''' Compares the candidate with the Ten_dang_nhap of every row currently visible in the grid's
    ''' view, so rows hidden by the filter are not checked. On the first match it shows a message
    ''' naming the duplicate and returns True.
    ''' </summary>
    Private Function KiemTraTrungTenDangNhap(ByVal Ten_dang_nhap As String) As Boolean
        Dim dv As DataView = grdViewGiangVien.DataSource
        Dim inti As Integer
        For inti = 0 To dv.Count - 1

            If Ten_dang_nhap = dv(inti)("Ten_dang_nhap").ToString() Then
                mdlMsg.Thongbao("Bị trùng tên đăng nhập " & dv(inti)("Ten_dang_nhap").ToString() & " bạn phải nhập lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Checks every pair of visible rows for the same non-empty login name and stops with a message
    ''' at the first duplicate. For n rows the pairwise scan makes n*(n-1)/2 comparisons.
    ''' </summary>
    Private Function KiemTraTrungTenDangNhap() As Boolean
        Dim dv As DataView = grdViewGiangVien.DataSource

        Dim inti As Integer
        Dim intj As Integer
        For inti = 0 To dv.Count - 1
            For intj = inti + 1 To dv.Count - 1

                ' Empty names are skipped, so teachers without a login never count as duplicates
                ' of each other.
                If dv(inti)("Ten_dang_nhap").ToString() <> "" And dv(inti)("Ten_dang_nhap").ToString() = dv(intj)("Ten_dang_nhap").ToString() Then
                    mdlMsg.Thongbao("Bị trùng tên đăng nhập " & dv(inti)("Ten_dang_nhap").ToString() & " bạn phải nhập lại !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                    Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Makes the login and password cells read-only on rows whose Locked value is true, while rows
    ''' with an empty Locked value stay editable. Grid row index and view index are used
    ''' interchangeably because the grid is bound directly to this view. It runs after each load and
    ''' each filter change.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Dim dv As DataView = grdViewGiangVien.DataSource

        Dim inti As Integer

        For inti = 0 To dv.Count - 1


            '======== KHÓA TẤT CẢ CÁC DÒNG ĐÃ KHÓA =======
            If dv(inti)("Locked").ToString() <> "" AndAlso CBool(dv(inti)("Locked").ToString()) Then
                grdViewGiangVien.Rows(inti).Cells("Ten_dang_nhap").ReadOnly = True
                grdViewGiangVien.Rows(inti).Cells("Mat_khau").ReadOnly = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills cmbKhoa and cmbBoMon from the svKhoa and tkbBoMon tables through mdlCommon.FillCombo.
    ''' </summary>
    Private Sub FillComboBox()
        'DataTable
        Dim objDanhMuc_BLL As New DanhMuc_BLL
        Dim objDanhMuc As DataTable
        Dim objBoMon_BLL As BoMon_BLL

        ''----------------Load dữ liệu cho cmbKhoa----------------
        objDanhMuc = objDanhMuc_BLL.DanhMuc_Load("SELECT ID_khoa, Ten_khoa FROM svKhoa")
        mdlCommon.FillCombo(cmbKhoa, objDanhMuc)
        ''----------------Load dữ liệu cho cmbBoMon----------------
        objBoMon_BLL = New BoMon_BLL
        objDanhMuc = objDanhMuc_BLL.DanhMuc_Load("SELECT ID_bm, Bo_mon FROM tkbBoMon")
        mdlCommon.FillCombo(cmbBoMon, objDanhMuc)

    End Sub

#End Region

#Region "Event Form"
    ''' <summary>
    ''' Sets up the three grids, fills the combos and the semester and year lists, binds the teacher
    ''' list and applies access rights before Loader is set. This order makes the handlers guarded
    ''' by Loader ignore the events raised during setup.
    ''' </summary>
    Private Sub frmGiaoVienList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mdlCommon.SetUpDataGridView(grdViewGiangVien)
            mdlCommon.SetUpDataGridView(grdViewMon)
            mdlCommon.SetUpDataGridView(grdViewLop)
            FillComboBox()
            mdlCommon.Add_Hocky(cmbHoc_ky)
            mdlCommon.Add_Namhoc(cmbNam_hoc)
            LoadDanhSachGiaoVien()

            ''Phân quyền truy cập dữ liệu
            mdlCommon.SetQuyenTruyCap(Nothing, cmdLuu, Nothing, Nothing)
            mdlCommon.SetQuyenTruyCap(Nothing, cmdAddLop, Nothing, cmdDeleteLop)
            mdlCommon.SetQuyenTruyCap(Nothing, cmdAddMon, Nothing, cmdDeleteMon)
            'Phân quyền truy cập dữ liệu
            Loader = True
            ' A user tied to a faculty or department cannot change the filters. Setting cmbKhoa
            ' after Loader is True fires cmb_SelectedIndexChanged, so the list is filtered to the
            ' user's ID_khoa at once.
            If gobjUser.ID_khoa > 0 Or gobjUser.ID_Bomon > 0 Then
                cmbKhoa.Enabled = False
                cmbBoMon.Enabled = False
                cmbKhoa.SelectedValue = gobjUser.ID_khoa
            Else
                cmbKhoa.Enabled = True
                cmbBoMon.Enabled = True
            End If


        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAddMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddMon.Click
        Try
            ' CheckSelectedGiangVien stores the current teacher in mID_cb, which the loop below
            ' uses; with no current row the handler returns without a message.
            If Not CheckSelectedGiangVien() Then Exit Sub
            Dim frm As New frmBoMonChonMonHoc()
            Dim objGiangVienMonDay_bll = New GiangVienMonDay_BLL()
            Dim objGiangVienMonDay = New GiangVienMonDay()
            frm.ShowDialog()
            ' Nothing is inserted when the picker reports Thoat or no subject was chosen; the
            ' subject list is reloaded either way.
            If Not frm.Thoat And frm.MonHoc.Count > 0 Then
                Dim inti As Integer
                For inti = 0 To frm.MonHoc.Count - 1
                    objGiangVienMonDay.ID_mon = CType(frm.MonHoc(inti), MonHoc).ID_mon
                    ' The department comes from cmbBoMon. Subjects already assigned to this
                    ' teacher are skipped, so adding the same subject twice creates no duplicate
                    ' row.
                    objGiangVienMonDay.ID_bm = cmbBoMon.SelectedValue
                    objGiangVienMonDay.ID_cb = Me.mID_cb
                    If Not objGiangVienMonDay_bll.CheckExist_GiangVienMonDay(objGiangVienMonDay.ID_cb, objGiangVienMonDay.ID_mon) Then
                        objGiangVienMonDay_bll.Insert_GiangVienMonDay(objGiangVienMonDay)
                    End If
                Next
            End If
            LoadGiaoVienMonDay()

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDeleteMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteMon.Click
        Try
            Dim objGiangVienMonDay_bll As New GiangVienMonDay_BLL
            Dim objGiangVien_bll As New GiangVien_BLL
            Dim dvGiangVien As DataView = grdViewGiangVien.DataSource
            Dim dv As DataView = grdViewMon.DataSource
            Dim ID_cb As Integer = 0

            ' After confirmation, every subject row with Chon ticked is removed from the current
            ' teacher, together with that teacher's class assignments for the subject.
            If mdlMsg.Thongbao("Bạn có muốn xóa môn học này ra khỏi giáo viên này không ?", MsgBoxStyle.YesNo, CStr(16), ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                'Delete
                Dim inti As Integer

                ' ID_cb stays 0 if the teacher grid has no valid current index.
                If grdViewGiangVien.CurrentRow.Index >= 0 Then
                    ID_cb = dvGiangVien(grdViewGiangVien.CurrentRow.Index)("ID_cb")
                End If
                For inti = 0 To dv.Count - 1
                    If CBool(dv(inti)("Chon")) Then
                        objGiangVienMonDay_bll.Delete_GiangVienMonDay(ID_cb, dv(inti)("ID_mon"))
                        'Xóa luôn lớp dậy của môn đó
                        objGiangVien_bll.Delete_GiangVienMonLop_Mon(ID_cb, dv(inti)("ID_mon"))
                    End If

                Next
                mdlMsg.Thongbao("Đã xóa môn thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                LoadGiaoVienMonDay()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the display text of column index 5 with as many asterisks as it has characters.
    ''' Only the formatted value changes; the bound data keeps the real text.
    ''' </summary>
    Private Sub grdViewGiangVien_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdViewGiangVien.CellFormatting
        If e.ColumnIndex = 5 AndAlso Not e.Value.ToString() = "" Then
            e.Value = New String("*"c, e.Value.ToString().Length)
        End If
    End Sub
    ''' <summary>
    ''' Runs on a click or any current-cell change in the teacher grid, so the subject grid follows
    ''' the selected teacher.
    ''' </summary>
    Private Sub dgvGiangVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewGiangVien.Click, grdViewGiangVien.CurrentCellChanged
        Try
            If Not Loader Then Exit Sub
            LoadGiaoVienMonDay()

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the classes for the current teacher and current subject. When the subject grid is
    ''' unbound or has no current row, the class grid is cleared instead.
    ''' </summary>
    Private Sub grdViewMon_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
     grdViewMon.CurrentCellChanged, grdViewMon.Click
        Try
            If Not grdViewMon.DataSource Is Nothing And Not grdViewMon.CurrentRow Is Nothing Then
                Dim dv As DataView = grdViewGiangVien.DataSource
                Dim dvMon As DataView = grdViewMon.DataSource
                Dim ID_cb As Integer
                Dim ID_mon As Integer

                If grdViewGiangVien.CurrentRow.Index >= 0 Then
                    ID_cb = dv(grdViewGiangVien.CurrentRow.Index)("ID_cb")
                End If

                If grdViewMon.CurrentRow.Index >= 0 Then
                    ID_mon = dvMon(grdViewMon.CurrentRow.Index)("ID_mon")
                End If

                Load_Mon_Lop(ID_cb, ID_mon)
            Else
                grdViewLop.DataSource = Nothing

            End If

        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the teacher view's filter from cmbKhoa, cmbBoMon and the name box. Starting with
    ''' "1=1" lets each clause be appended with AND: faculty 3, department 7 and text "An" give "1=1
    ''' AND ID_khoa=3 AND ID_bm=7 AND Ho_ten LIKE '%An%'". A combo with no selection adds no clause.
    ''' </summary>
    Private Sub cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa.SelectedIndexChanged, txtHo_ten.TextChanged, cmbBoMon.SelectedIndexChanged
        Try
            If Not Loader Then Exit Sub
            Dim dv As DataView = grdViewGiangVien.DataSource
            Dim strRowFilter As String = "1=1"
            If cmbKhoa.SelectedIndex >= 0 Then
                strRowFilter += " AND ID_khoa=" + cmbKhoa.SelectedValue.ToString()
            End If
            If cmbBoMon.SelectedIndex >= 0 Then
                strRowFilter += " AND ID_bm=" + cmbBoMon.SelectedValue.ToString()
            End If

            ' Single quotes in the typed name are doubled so they stay inside the LIKE string
            ' literal.
            strRowFilter += " AND Ho_ten LIKE '%" + txtHo_ten.Text.Replace("'", "''") + "%'"

            dv.RowFilter = strRowFilter
            ' Locks are reapplied to the newly filtered rows, and the count box shows how many
            ' teachers pass the filter.
            KhoaDuLieu()
            txtSo_sv.Text = dv.Count()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region


#Region "Loaddata"
    ''' <summary>
    ''' Binds the grid to the DefaultView of the teacher table, so the filtering, locking,
    ''' generating and saving code all work on that one view.
    ''' </summary>
    Private Sub LoadDanhSachGiaoVien()
        Try
            objGiangVien_bll = New GiangVien_BLL
            Dim dv As DataView = objGiangVien_bll.DanhSachGiaoVienList.DefaultView
            grdViewGiangVien.DataSource = dv
            KhoaDuLieu()
            txtSo_sv.Text = dv.Count()
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the subjects assigned to the current teacher into the subject grid. It does nothing
    ''' before loading completes or when there is no current row. It rethrows errors so the calling
    ''' handler shows them, and a Nothing result leaves the previous subject list in place.
    ''' </summary>
    Private Sub LoadGiaoVienMonDay()
        Try
            If Not Loader Then Exit Sub
            If Not grdViewGiangVien.DataSource Is Nothing Then
                Dim dv As DataView = grdViewGiangVien.DataSource
                Dim ID_giao_vien As Integer = 0
                'Không có dữ liệu thì không chạy
                If grdViewGiangVien.CurrentRow Is Nothing Then Exit Sub
                If grdViewGiangVien.CurrentRow.Index >= 0 Then
                    If grdViewGiangVien.CurrentRow.Index >= 0 Then
                        ID_giao_vien = dv(grdViewGiangVien.CurrentRow.Index)("ID_cb")
                    End If
                    Dim dt As DataTable = objGiangVien_bll.Load_GiangVienMonDay(ID_giao_vien)
                    If Not dt Is Nothing Then
                        grdViewMon.DataSource = dt.DefaultView()
                    End If
                Else
                    mdlMsg.Thongbao("Bạn chưa chọn giảng viên !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Binds the class grid to the teacher's classes for that subject; callers pass IDs that
    ''' default to 0 when no row is current.
    ''' </summary>
    Private Sub Load_Mon_Lop(ByVal ID_cb As Integer, ByVal ID_mon As Integer)
        Dim dv As DataView
        dv = objGiangVien_bll.Load_GiangVienMonLop(ID_cb, ID_mon)

        grdViewLop.DataSource = dv
    End Sub


#End Region

#Region "Function"

    ''' <summary>
    ''' Returns False without a message when no teacher row is current; otherwise it also saves the
    ''' row's ID_cb into mID_cb.
    ''' </summary>
    Private Function CheckSelectedGiangVien() As Boolean
        Dim currentRow As DataGridViewRow = grdViewGiangVien.CurrentRow

        If currentRow Is Nothing Then
            Return False
        End If
        mID_cb = currentRow.Cells("ID_cb").Value
        Return True
    End Function
    ''' <summary>
    ''' Works like CheckSelectedGiangVien but for the subject grid, showing a message when no
    ''' subject is current and storing the ID in mID_mon.
    ''' </summary>
    Private Function CheckSelectedMonDay() As Boolean
        Dim currentRow As DataGridViewRow = grdViewMon.CurrentRow

        If currentRow Is Nothing Then
            mdlMsg.Thongbao("Bạn chưa chọn môn dậy !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
        mID_mon = currentRow.Cells("ID_mon").Value
        Return True
    End Function
#End Region

#Region "Button"


    ''' <summary>
    ''' Generates login names only for visible rows that have none, writing them into the view so
    ''' the rows become Modified and are stored by cmdLuu_Click. On a clash a digit is appended and
    ''' the name rechecked, up to five times, each digit added to the previous result: if "AnNV" and
    ''' "AnNV1" both exist, the result is "AnNV12". Each clash also shows a message.
    ''' </summary>
    Private Sub cmdCreateTenDangNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateTenDangNhap.Click
        Dim dv As DataView = grdViewGiangVien.DataSource
        Dim Log As String = ""
        Dim inti As Integer
        For inti = 0 To dv.Count - 1
            If dv(inti)("Ten_dang_nhap").ToString = "" Then
                Dim Ten_dang_nhap As String = TaoTenDangNhap(dv(inti)("Ho_ten").ToString()).Trim
                If KiemTraTrungTenDangNhap(Ten_dang_nhap) Then Ten_dang_nhap = Ten_dang_nhap & "1"
                If KiemTraTrungTenDangNhap(Ten_dang_nhap) Then Ten_dang_nhap = Ten_dang_nhap & "2"
                If KiemTraTrungTenDangNhap(Ten_dang_nhap) Then Ten_dang_nhap = Ten_dang_nhap & "3"
                If KiemTraTrungTenDangNhap(Ten_dang_nhap) Then Ten_dang_nhap = Ten_dang_nhap & "4"
                If KiemTraTrungTenDangNhap(Ten_dang_nhap) Then Ten_dang_nhap = Ten_dang_nhap & "5"
                dv(inti)("Ten_dang_nhap") = Ten_dang_nhap
            End If
        Next
        ''Thực hiện công tác ghi Log
        Log = "Tạo tên đăng nhập của giảng viên "
        mdlCommon.SaveLog(LoaiSuKien.Them, Log)
    End Sub

    ''' <summary>
    ''' Gives each visible row with a blank or whitespace-only password a new 10-character random
    ''' password; as with login names, nothing is stored until cmdLuu_Click.
    ''' </summary>
    Private Sub cmdCreateMatKhau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateMatKhau.Click
        Dim dv As DataView = grdViewGiangVien.DataSource
        Dim Log As String = ""
        Dim inti As Integer
        For inti = 0 To dv.Count - 1
            If dv(inti)("Mat_khau").ToString.Trim() = "" Then
                dv(inti)("Mat_khau") = TaoMatKhau(10)
            End If
        Next
        ''Thực hiện công tác ghi Log
        Log = "Tạo mật khẩu của giảng viên "
        mdlCommon.SaveLog(LoaiSuKien.Them, Log)
    End Sub

    ''' <summary>
    ''' Exports the teacher grid through the ExportToExcel helper; an unbound grid only shows a
    ''' message.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewGiangVien.DataSource Is Nothing Then
                mdlMsg.Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExportToExcel As New GarviLin.UniLibrary.ExportToExcel
            objExportToExcel.ExportFromDataGridViewToExcel(grdViewGiangVien, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the login name and password of each visible row in Modified state. Before each save
    ''' the whole view is rescanned for duplicate names. At the first duplicate the loop stops, so
    ''' rows saved earlier stay saved and later rows are not saved. The count of saved rows drives
    ''' the result message and the log entry.
    ''' </summary>
    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        Dim dv As DataView = grdViewGiangVien.DataSource
        Dim inti As Integer
        Dim soLuongSuaTenDangNhapMatKhau As Integer = 0
        Dim Log As String = ""
        For inti = 0 To dv.Count - 1
            ' Only rows the filter currently shows are examined, so edits on hidden rows are saved
            ' only once those rows are visible again.
            If dv(inti).Row.RowState = DataRowState.Modified Then
                If Not KiemTraTrungTenDangNhap() Then
                    soLuongSuaTenDangNhapMatKhau += 1
                    objGiangVien_bll.Update_GiangVien_User(dv(inti)("ID_cb"), dv(inti)("Ten_dang_nhap").ToString(), dv(inti)("Mat_khau").ToString())
                Else
                    Exit For
                End If

            End If
        Next

        If soLuongSuaTenDangNhapMatKhau > 0 Then
            mdlMsg.Thongbao("Đã cập nhật lại tên đăng nhập và mật khẩu cho " + soLuongSuaTenDangNhapMatKhau.ToString() + " giảng viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            ''lưu lại hoạt động của user và ghi nhận lại hoạt động trong FileLog
            ''***********************************************************************
            Log = "Cập nhật thông tin tài khoản của " + soLuongSuaTenDangNhapMatKhau.ToString() + " giảng viên"
            mdlCommon.SaveLog(LoaiSuKien.Them, Log)
            ''***********************************************************************
        Else
            mdlMsg.Thongbao("Không có giảng viên nào đượch thay đổi, Bạn nhập lại tên đăng nhập, mật khẩu cho giảng viên để thay đổi !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Sets Chon on every subject row in the view to match the check box; the subject grid must
    ''' already be bound.
    ''' </summary>
    Private Sub chkMonAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMonAll.CheckedChanged
        Dim dv As DataView = grdViewMon.DataSource

        Dim inti As Integer
        For inti = 0 To dv.Count - 1
            dv(inti)("Chon") = chkMonAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Does the same as chkMonAll_CheckedChanged, but for the class grid.
    ''' </summary>
    Private Sub chkLopAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLopAll.CheckedChanged
        Dim dv As DataView = grdViewLop.DataSource

        Dim inti As Integer
        For inti = 0 To dv.Count - 1
            dv(inti)("Chon") = chkLopAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Assigns the classes chosen in frmGiaoVienGanMonLop to the current teacher, for the ticked
    ''' subject rows or, if none is ticked, for the current subject. For each subject and class
    ''' pair, the old assignment is deleted before one is inserted with the chosen semester and
    ''' year, so repeating an assignment replaces it. Two subjects and three classes make six
    ''' delete/insert pairs.
    ''' </summary>
    Private Sub cmdAddLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLop.Click
        If Not grdViewLop.DataSource Is Nothing Then
            Dim frm As New frmGiaoVienGanMonLop
            Dim dv As DataView = grdViewGiangVien.DataSource
            Dim dvMon As DataView = grdViewMon.DataSource
            Dim dsID_lop As String = ""
            frm.ShowDialog()

            Dim inti As Integer
            For inti = 0 To dvMon.Count - 1
                If CBool(dvMon(inti)("Chon")) Then
                    ' Collects the ticked subject IDs as a comma list: IDs 4 and 9 give "4,9,",
                    ' and the trailing comma is then cut to leave "4,9".
                    dsID_lop &= dvMon(inti)("ID_mon").ToString() & ","
                End If
            Next
            If Not dsID_lop = "" Then dsID_lop = Mid(dsID_lop, 1, Len(dsID_lop) - 1)
            Dim ID_cb As Integer
            If grdViewGiangVien.CurrentRow.Index >= 0 Then
                ID_cb = dv(grdViewGiangVien.CurrentRow.Index)("ID_cb")
            End If

            Dim ID_mon As Integer
            If grdViewMon.CurrentRow.Index >= 0 Then
                ID_mon = dvMon(grdViewMon.CurrentRow.Index)("ID_mon")
            End If
            If dsID_lop = "" Then dsID_lop = ID_mon
            ' An empty class list from the dialog means nothing is written or reloaded.
            If frm.dsID_lop <> "" Then

                Dim listLop() As String = Split(frm.dsID_lop, ",")
                Dim listMon() As String = Split(dsID_lop, ",")
                Dim intj As Integer


                For inti = 0 To listMon.Length - 1
                    For intj = 0 To listLop.Length - 1
                        objGiangVien_bll.Delete_GiangVienMonLop_lop(ID_cb, listMon(inti), listLop(intj))
                        objGiangVien_bll.Insert_GiangVienMonLop(ID_cb, listMon(inti), listLop(intj), cmbHoc_ky.SelectedValue, cmbNam_hoc.Text)
                    Next
                Next

                ' Only the classes of the current subject are reloaded, even when several subjects
                ' were assigned.
                Load_Mon_Lop(ID_cb, ID_mon)
            End If

        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes each ticked class from the current teacher for the current
    ''' subject, then reloads that subject's classes.
    ''' </summary>
    Private Sub cmdDeleteLop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteLop.Click
        Try
            Dim ID_cb, ID_mon As Integer
            If Not grdViewLop.DataSource Is Nothing Then
                Dim objGiangVien_bll As New GiangVien_BLL
                Dim dvGiangVien As DataView = grdViewGiangVien.DataSource
                Dim dvMon As DataView = grdViewMon.DataSource
                Dim dv As DataView = grdViewLop.DataSource
                Dim ID_lop As Integer = 0
                Dim inti As Integer

                If mdlMsg.Thongbao("Bạn có muốn xóa lớp học này ra khỏi giáo viên này không ?", MsgBoxStyle.YesNo, CStr(16), ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then

                    'Delete
                    If grdViewGiangVien.CurrentRow.Index >= 0 Then
                        ID_cb = dvGiangVien(grdViewGiangVien.CurrentRow.Index)("ID_cb")
                    End If
                    If grdViewMon.CurrentRow.Index >= 0 Then
                        ID_mon = dvMon(grdViewMon.CurrentRow.Index)("ID_mon")
                    End If
                    For inti = 0 To dv.Count - 1
                        If CBool(dv(inti)("Chon")) Then
                            objGiangVien_bll.Delete_GiangVienMonLop_lop(ID_cb, ID_mon, dv(inti)("ID_lop"))
                        End If

                    Next
                    mdlMsg.Thongbao("Đã xóa lớp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Load_Mon_Lop(ID_cb, ID_mon)
                End If
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message(), MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmUsersCoVanHocTap with the current teacher's login name and full name, but only when
    ''' the view has at least one row; errors are rethrown to the caller.
    ''' </summary>
    Private Sub cmdCoVan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCoVan.Click
        Try
            Dim dv As DataView = grdViewGiangVien.DataSource
            If dv.Count > 0 Then
                Dim frm As New frmUsersCoVanHocTap
                frm.ShowDialog(dv(grdViewGiangVien.CurrentRow.Index)("Ten_dang_nhap").ToString().Trim(), dv(grdViewGiangVien.CurrentRow.Index)("Ho_ten").ToString().Trim())
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
