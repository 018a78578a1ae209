Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports System


''' <summary>
''' Lists staff records so that login names and passwords can be filled in, filtered by department,
''' exported and saved. Load fills the department combo (every unit for ADMIN, otherwise the user's
''' access list), loads all records into dtHoSoChinh and binds its DefaultView. Changing the
''' department swaps in a filtered DataView over the same table. The generate buttons write into the
''' rows of whatever view is bound, and those edits land in dtHoSoChinh. Saving then pushes each
''' bound row's credentials back one by one.
''' </summary>
Public Class frmCanBoListUser
    ''' <summary>
    ''' Full, unfiltered record table; because every view is built over it, duplicate-name checks
    ''' also see rows hidden by the current filter.
    ''' </summary>
    Private dtHoSoChinh As New DataTable
    ''' <summary>
    ''' Stays False until the table is bound, so SelectedIndexChanged events raised while FillCombo
    ''' populates the combo are ignored.
    ''' </summary>
    Private loader As Boolean = False
    Private Sub frmCanBoListUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Tìm kiếm theo phòng ban
            Call SetUpDataGridView(Me.grdViewUser)
            Dim objPhongBan As New PhongBan_BLL
            Dim dtPhongBan As DataTable
            ' ToUpper makes the ADMIN check case-insensitive.
            If gobjUser.UserName.ToUpper = "ADMIN" Then
                dtPhongBan = objPhongBan.Load_DonViPhongBan_List()
            Else
                dtPhongBan = objPhongBan.Load_PhongBan_List(gobjUser.ID_phong_ban_access_list)
            End If
            Call FillCombo(Me.cmbPhong_ban, dtPhongBan.DefaultView, "ID_phong_ban", "Ten_phong_ban")
            Dim objHoSoChinh As New HoSoChinh_BLL
            dtHoSoChinh = objHoSoChinh.Load_HoSoChinh_List(0)
            Me.grdViewUser.DataSource = dtHoSoChinh.DefaultView
            loader = True
            txtSo_nguoi_dung.Text = dtHoSoChinh.Rows.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbPhong_ban_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPhong_ban.SelectedIndexChanged
        Try
            If loader = False Then Exit Sub
            If Me.cmbPhong_ban.SelectedIndex < 0 Then Exit Sub

            Dim objDTV As DataView = New DataView(dtHoSoChinh)
            ' The selected value is inserted unquoted, e.g. ID 5 gives the filter "ID_phong_ban =
            ' 5".
            objDTV.RowFilter = "ID_phong_ban = " & Me.cmbPhong_ban.SelectedValue.ToString
            Me.grdViewUser.DataSource = objDTV
            txtSo_nguoi_dung.Text = objDTV.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The login is the last word of the name followed by the initials of the earlier words,
    ''' without accents; e.g. "Trần Đức Hùng" gives "Hùng" &amp; "TĐ", then "HungTD".
    ''' </summary>
    Private Function TaoTenDangNhap(ByVal Ho_ten As String) As String
        Dim Ten_dang_nhap As String = ""
        Ten_dang_nhap = GetTen(Ho_ten) & GetKytuDauHoDem(Ho_ten)
        'Loại dấu
        Ten_dang_nhap = RemoveDiacritics(Ten_dang_nhap)
        Return Ten_dang_nhap.Trim
    End Function


    ''' <summary>
    ''' FormD splits accented letters into a base letter plus combining marks, and the loop drops
    ''' the marks; e.g. "ù" becomes "u".
    ''' </summary>
    Public Shared Function RemoveDiacritics(ByVal inputString As String) As String
        Dim NormalizedString As String = _
        inputString.Normalize(System.Text.NormalizationForm.FormD)

        Dim result As New System.Text.StringBuilder()

        For i As Integer = 0 To NormalizedString.Length - 1
            Dim c As Char = NormalizedString(i)

            If System.Globalization.CharUnicodeInfo.GetUnicodeCategory(c) <> _
            Globalization.UnicodeCategory.NonSpacingMark Then


                result.Append(c)

            End If
        Next

        ' Đ has no canonical decomposition, so it survives the loop and is replaced explicitly.
        Return (result.ToString.Replace("Đ", "D"))
    End Function
    Private Function GetKytuDauHoDem(ByVal Ho_ten As String) As String
        Dim Ket_qua As String = ""
        'Đầu tiên,có đúng lấy chữ cái đầu tiên là kí tự đầu họ đệm

        Ket_qua = Mid(Ho_ten, 1, 1)
        ' A space, hyphen or "(" that is not the last character adds the character after it,
        ' unless that character is itself "(" or "-".
        For i As Integer = 1 To Ho_ten.Length
            If (Mid(Ho_ten, i, 1) = " " Or Mid(Ho_ten, i, 1) = "-" Or Mid(Ho_ten, i, 1) = "(") And i < Ho_ten.Length Then
                If Mid(Ho_ten, i + 1, 1) <> "(" And Mid(Ho_ten, i + 1, 1) <> "-" Then
                    Ket_qua = Ket_qua & Mid(Ho_ten, i + 1, 1)
                End If
            End If
        Next
        ' The last initial collected belongs to the given name, which GetTen already returns
        ' whole, so it is cut off; e.g. "NVA" from "Nguyễn Văn An" becomes "NV", and a one-word
        ' name yields "".
        If Ket_qua.ToString <> "" Then
            Ket_qua = Mid(Ket_qua.Trim, 1, Len(Ket_qua.Trim) - 1)
        End If

        Return Ket_qua.Trim
    End Function
    Private Function GetTen(ByVal Ho_ten As String) As String
        Dim Ket_qua As String = ""
        Ho_ten = Ho_ten.Trim
        Ket_qua = Ho_ten
        ' Scans backward to the last space; a name without spaces is returned whole after
        ' trimming.
        For i As Integer = Ho_ten.Length To 1 Step -1
            If Mid(Ho_ten, i, 1) = " " Then
                Ket_qua = Mid(Ho_ten, i + 1)
                Exit For
            End If
        Next
        Return Ket_qua
    End Function
    ''' <summary>
    ''' Exact, case-sensitive match against every row of the full table, including names assigned
    ''' earlier in the same generation pass.
    ''' </summary>
    Private Function KiemTraTrungTenDangNhap(ByVal Ten_dang_nhap As String) As Boolean
        For Each row As DataRow In dtHoSoChinh.Rows
            If Ten_dang_nhap = row.Item("UserName").ToString Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub cmdCreateTenDangNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateTenDangNhap.Click
        Try
            ' Works for both the DefaultView and a filtered view, since both are DataViews.
            Dim dtv As DataView = Me.grdViewUser.DataSource
            Dim Ten_dang_nhap As String
            ' Only rows visible under the current filter and with an empty UserName are given a
            ' name.
            For idx As Integer = 0 To dtv.Count - 1
                If dtv.Item(idx).Item("UserName").ToString = "" Then
                    Ten_dang_nhap = TaoTenDangNhap(dtv.Item(idx).Item("Ho_ten").ToString).Trim
                    ' Suffixes are appended cumulatively rather than swapped: if "HungTD" is taken
                    ' it tries "HungTD1", then "HungTD12", and so on.
                    If KiemTraTrungTenDangNhap(Ten_dang_nhap) = True Then Ten_dang_nhap = Ten_dang_nhap & "1"
                    If KiemTraTrungTenDangNhap(Ten_dang_nhap) = True Then Ten_dang_nhap = Ten_dang_nhap & "2"
                    If KiemTraTrungTenDangNhap(Ten_dang_nhap) = True Then Ten_dang_nhap = Ten_dang_nhap & "3"
                    If KiemTraTrungTenDangNhap(Ten_dang_nhap) = True Then Ten_dang_nhap = Ten_dang_nhap & "4"
                    If KiemTraTrungTenDangNhap(Ten_dang_nhap) = True Then Ten_dang_nhap = Ten_dang_nhap & "5"
                    Dim So_thu_tu As Integer = 6
                    Do While KiemTraTrungTenDangNhap(Ten_dang_nhap) = True
                        Ten_dang_nhap = Ten_dang_nhap & So_thu_tu.ToString
                        So_thu_tu += 1
                    Loop
                    ' Writing through the DataRowView updates dtHoSoChinh, so the next row's
                    ' duplicate check sees this name.
                    dtv.Item(idx).Item("UserName") = Ten_dang_nhap
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdCreateMatKhau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateMatKhau.Click
        Try
            Dim dtv As DataView = Me.grdViewUser.DataSource
            For idx As Integer = 0 To dtv.Count - 1
                ' A value that is blank after trimming counts as missing; passwords that already
                ' exist are kept.
                If dtv.Item(idx).Item("PassWord").ToString.Trim = "" Then
                    dtv.Item(idx).Item("PassWord") = TaoMatKhauNgauNhien()
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds 10 characters from a 55-character set that leaves out i, l, o, I, O, 0 and 1.
    ''' </summary>
    Private Shared Function TaoMatKhauNgauNhien() As String
        Const Ky_tu As String = "abcdefghjkmnpqrstuvwxyzABCDEFGHJKLMNPQRSTUVWXYZ23456789"
        Dim result As New System.Text.StringBuilder()
        Dim buffer(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            For i As Integer = 1 To 10
                rng.GetBytes(buffer)
                ' Four random bytes read as a UInt32, taken modulo 55, give the index into the
                ' character set.
                result.Append(Ky_tu(CInt(BitConverter.ToUInt32(buffer, 0) Mod CUInt(Ky_tu.Length))))
            Next
        End Using
        Return result.ToString
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewUser.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim objExcel As New ExportToExcel()
            objExcel.ExportFromDataGridViewToExcel(grdViewUser, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLuu.Click
        Try
            ' EndEdit commits a cell still being edited, so typed changes reach the rows before
            ' they are read.
            grdViewUser.EndEdit()
            cmdLuu.Select()
            Dim objHoSoChinh As New HoSoChinh_BLL
            Dim dtv As DataView = Me.grdViewUser.DataSource
            ' Every row in the bound view is sent, changed or not; rows hidden by the department
            ' filter are not saved.
            For idx As Integer = 0 To dtv.Count - 1
                objHoSoChinh.Update_TaiKhoanDangNhap(dtv.Item(idx).Item("ID_can_bo"), dtv.Item(idx).Item("UserName"), dtv.Item(idx).Item("PassWord"))
            Next
            Thongbao("Cập nhật thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
