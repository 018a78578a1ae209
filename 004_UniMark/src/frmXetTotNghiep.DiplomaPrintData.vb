' Prepares the data behind diploma printing. It copies up to six graduation subjects into a
' transcript view and builds a grid table of graduates with bilingual salutations, unaccented
' names, birth dates in two formats and the graduation year. It also turns one chosen graduate row
' into a one-row table that carries the signing and school details typed on the form.
' TaoDuLieuInBang writes into columns that TaoDanhSachInBangTotNghiep adds, so its row must come
' from a table that has them.
Imports System.Globalization
Imports System.Data
Imports GarviLin.BLL
Imports GarviLin.UniLibrary
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    Private Sub TaoCotDiem3MonTotNghiepTHPT(ByVal dvBangDiem As DataView, ByVal dvMonTotNghiep As DataView)
        ' The caller's filter is saved here and put back at the end, so the narrowing to
        ' Mon_tot_nghiep=1 does not leak out of this method.
        Dim RowFilter As String = dvMonTotNghiep.RowFilter
        dvMonTotNghiep.RowFilter = "Mon_tot_nghiep=1"

        ' Each name/score column pair is added only when missing, so a second call on the same
        ' table does not fail on duplicate column names.
        If Not dvBangDiem.Table.Columns.Contains("Ten_mon_TN1") Then
            dvBangDiem.Table.Columns.Add("Ten_mon_TN1", GetType(String))
            dvBangDiem.Table.Columns.Add("TBCHP_Mon_TN1", GetType(Double))
        End If
        If Not dvBangDiem.Table.Columns.Contains("Ten_mon_TN2") Then
            dvBangDiem.Table.Columns.Add("Ten_mon_TN2", GetType(String))
            dvBangDiem.Table.Columns.Add("TBCHP_Mon_TN2", GetType(Double))
        End If
        If Not dvBangDiem.Table.Columns.Contains("Ten_mon_TN3") Then
            dvBangDiem.Table.Columns.Add("Ten_mon_TN3", GetType(String))
            dvBangDiem.Table.Columns.Add("TBCHP_Mon_TN3", GetType(Double))
        End If
        If Not dvBangDiem.Table.Columns.Contains("Ten_mon_TN4") Then
            dvBangDiem.Table.Columns.Add("Ten_mon_TN4", GetType(String))
            dvBangDiem.Table.Columns.Add("TBCHP_Mon_TN4", GetType(Double))
        End If
        If Not dvBangDiem.Table.Columns.Contains("Ten_mon_TN5") Then
            dvBangDiem.Table.Columns.Add("Ten_mon_TN5", GetType(String))
            dvBangDiem.Table.Columns.Add("TBCHP_Mon_TN5", GetType(Double))
        End If
        If Not dvBangDiem.Table.Columns.Contains("Ten_mon_TN6") Then
            dvBangDiem.Table.Columns.Add("Ten_mon_TN6", GetType(String))
            dvBangDiem.Table.Columns.Add("TBCHP_Mon_TN6", GetType(Double))
        End If

        Dim i As Int32
        For i = 0 To dvMonTotNghiep.Count - 1
            ' There are only six slot pairs, so only the first six filtered subjects are used and
            ' the rest are ignored; for example i = 2 fills Ten_mon_TN3 and TBCHP_Mon_TN3.
            If (i <= 5) Then
                If (dvBangDiem.Count > 0) Then
                    ' Only the first and last transcript rows get the values, and middle rows stay
                    ' empty. With a single row, both writes go to the same row.
                    dvBangDiem(0)("Ten_mon_TN" + (i + 1).ToString()) = dvMonTotNghiep(i)("Ten_mon").ToString()
                    dvBangDiem(0)("TBCHP_Mon_TN" + (i + 1).ToString()) = dvMonTotNghiep(i)("TBCHP")

                    dvBangDiem(dvBangDiem.Count - 1)("Ten_mon_TN" + (i + 1).ToString()) = dvMonTotNghiep(i)("Ten_mon").ToString()
                    dvBangDiem(dvBangDiem.Count - 1)("TBCHP_Mon_TN" + (i + 1).ToString()) = dvMonTotNghiep(i)("TBCHP")

                End If
            End If
        Next
        dvMonTotNghiep.RowFilter = RowFilter
    End Sub
    Private Sub TaoDanhSachInBangTotNghiep(ByVal dtDanhSachTotNghiep As DataTable)
        Dim i As Integer
        ' Works on a copy, so the caller's table never gains the extra print columns.
        Dim dtbTotNghiep As DataTable = dtDanhSachTotNghiep.Copy()
        dtbTotNghiep.Columns.Add("Hieu_truong")
        dtbTotNghiep.Columns.Add("Ten_truong")
        dtbTotNghiep.Columns.Add("Hieu_truong_en")
        dtbTotNghiep.Columns.Add("Ten_truong_en")
        dtbTotNghiep.Columns.Add("Hinh_thuc")
        dtbTotNghiep.Columns.Add("Hinh_thuc_en")
        dtbTotNghiep.Columns.Add("Phai")
        dtbTotNghiep.Columns.Add("Phai_en")
        dtbTotNghiep.Columns.Add("Ho_ten_vn")
        dtbTotNghiep.Columns.Add("Ho_ten_en")
        dtbTotNghiep.Columns.Add("Ngay_sinh_en")
        dtbTotNghiep.Columns.Add("Ngay_sinh_vn")
        dtbTotNghiep.Columns.Add("Nam_tot_nghiep")
        dtbTotNghiep.Columns.Add("Noi_ky")
        dtbTotNghiep.Columns.Add("Noi_ky_en")
        dtbTotNghiep.Columns.Add("Ngay_ky", GetType(DateTime))
        dtbTotNghiep.Columns.Add("Nguoi_ky")

        For i = 0 To dtbTotNghiep.Rows.Count - 1

            ' Any value other than "Nam", including an empty one, gets Bà and Ms.
            If dtbTotNghiep.Rows(i)("Gioi_tinh").ToString() = "Nam" Then
                dtbTotNghiep.Rows(i)("Phai") = "Ông"
                dtbTotNghiep.Rows(i)("Phai_en") = "Mr."
            Else
                dtbTotNghiep.Rows(i)("Phai") = "Bà"
                dtbTotNghiep.Rows(i)("Phai_en") = "Ms."
            End If

            dtbTotNghiep.Rows(i)("Ho_ten_en") = RemoveDiacritics(dtbTotNghiep.Rows(i)("Ho_ten").ToString())
            dtbTotNghiep.Rows(i)("Ho_ten_vn") = dtbTotNghiep.Rows(i)("Ho_ten").ToString()
            Dim ngay_sinh_vn, thang_sinh_vn, nam_sinh_vn As Int32
            ' When there is no birth date, all parts stay zero and the else branch below produces
            ' "00-00-0".
            If dtbTotNghiep.Rows(i)("Ngay_sinh").ToString() <> "" Then
                ngay_sinh_vn = CDate(dtbTotNghiep.Rows(i)("Ngay_sinh")).Day : thang_sinh_vn = CDate(dtbTotNghiep.Rows(i)("Ngay_sinh")).Month : nam_sinh_vn = CDate(dtbTotNghiep.Rows(i)("Ngay_sinh")).Year
            Else
                ngay_sinh_vn = 0 : thang_sinh_vn = 0 : nam_sinh_vn = 0
            End If

            ' From March onward the month is written unpadded, while January and February get two
            ' digits. For example, 5 July 1990 gives "05-7-1990" and 5 February 1990 gives
            ' "05-02-1990". The day is always cut to its last two digits, so day 15 gives "015"
            ' and then "15".
            If thang_sinh_vn >= 3 Then
                dtbTotNghiep.Rows(i)("Ngay_sinh_vn") = Strings.Right("0" + ngay_sinh_vn.ToString(), 2) + "-" + thang_sinh_vn.ToString() + "-" + nam_sinh_vn.ToString()
            Else
                dtbTotNghiep.Rows(i)("Ngay_sinh_vn") = Strings.Right(("0" + ngay_sinh_vn.ToString()).PadRight(2), 2) + "-" + Strings.Right("0" + thang_sinh_vn.ToString(), 2) + "-" + nam_sinh_vn.ToString()
            End If

            ' The day is not padded, and month names come from the invariant culture whatever the
            ' machine's culture is.
            If dtbTotNghiep.Rows(i)("Ngay_sinh").ToString() <> "" Then
                ' English month names, for example "5 July 1990".
                dtbTotNghiep.Rows(i)("Ngay_sinh_en") = CDate(dtbTotNghiep.Rows(i)("Ngay_sinh")).Day.ToString + " " + System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat.MonthNames(CDate(dtbTotNghiep.Rows(i)("Ngay_sinh")).Month - 1).ToString() + " " + CDate(dtbTotNghiep.Rows(i)("Ngay_sinh")).Year.ToString()
            Else
                dtbTotNghiep.Rows(i)("Ngay_sinh_en") = ""
            End If
            ' Takes four characters starting at position 6 of the school-year text, so "2019-2020"
            ' gives "2020".
            dtbTotNghiep.Rows(i)("Nam_tot_nghiep") = Mid(cmbNam_hoc.Text, 6, 4)
        Next

        grdViewTotNghiepInBang.DataSource = dtbTotNghiep.DefaultView

    End Sub


    ''' <summary>
    ''' The form's values are written into dr itself, which changes the source row. That row is then
    ''' copied into a clone of the passed table, so the result holds exactly one row.
    ''' </summary>
    Private Function TaoDuLieuInBang(ByVal dtDanhSachTotNghiep As DataTable, ByVal dr As DataRow) As DataTable
        Dim dr_moi As DataRow

        Dim dtbTotNghiep As DataTable = dtDanhSachTotNghiep.Clone()
        dr("Hieu_truong") = txtHieu_truong.Text
        dr("Ten_truong") = txtTen_truong.Text
        dr("Hieu_truong_en") = txtHieu_truong_en.Text
        dr("Ten_truong_en") = txtTen_truong_en.Text
        dr("Hinh_thuc_en") = txtHinh_thuc_dt_en.Text
        dr("Hinh_thuc") = txtHinh_thuc_dt.Text
        dr("Nguoi_ky") = txtNguoi_ky.Text
        dr("Ngay_ky") = dtpNgay_ky.Value
        dr("Noi_ky") = txtNoi_ky.Text
        ' Joins the English signing place with the signing date, for example ", 5 July 2020" after
        ' the place.
        dr("Noi_ky_en") = txtNoi_ky_en.Text + ", " + dtpNgay_ky.Value.Day.ToString + " " + System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat.MonthNames(dtpNgay_ky.Value.Month - 1).ToString() + " " + dtpNgay_ky.Value.Year.ToString()

        dr_moi = dtbTotNghiep.NewRow
        ' ItemArray is copied by position, so dr's table and dtDanhSachTotNghiep need the same
        ' columns in the same order.
        dr_moi.ItemArray = dr.ItemArray
        dtbTotNghiep.Rows.Add(dr_moi)
        Return dtbTotNghiep
    End Function
End Class
