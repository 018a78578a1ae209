' Builds C1Report reports from XML templates stored by name, then widens them with columns
' generated at run time from lookup tables. TaoBaoCaoMau loads the template, binds the DataView
' and fills the subtitle, heading and signature fields. The two builders call it first, then
' append columns into sections 3 and 0 of the loaded layout, starting from a fixed left offset.
' Each generated column is a rotated title in section 3, a calculated value in section 0 that
' names a data column built from a prefix plus the lookup row's ID, and a thin ruled field on its
' right edge. One running left position is carried across all groups, so columns appear in loop
' order, and their width comes from dividing a fixed span by the total column count.
Imports GarviLin.BLL.Business
Imports C1.C1Report
Imports System.Xml
Module mdlBaoCaoTongHop
    Private Const gDonvi_do As Double = 567
    Private Const gPointToCm As Double = 28.3

    Private Const PageWidthA4 As Double = 11907      'Width 
    Private Const PageHeightA4 As Double = 16839.9      'Height 
    Private Const PageWidthA3 As Double = 16839.9      'Width 
    Private Const PageHeightA3 As Double = 23814      'Height 

    ''' <summary>
    ''' Passed with the current user's ID to BaoCaoTieuDe_BLL, so the heading and signature texts
    ''' are looked up for that pair on every call; it is never reassigned in this module.
    ''' </summary>
    Private ID_dv As String = "P1"

    ''' <summary>
    ''' Loads the template text for ReportName into c1r, binds DataReport, and writes text into
    ''' named fields that the template may or may not define. Both builders below depend on this
    ''' running first, because the sections they index come from the loaded layout. When no template
    ''' text is found, c1r is left exactly as it was: no layout is loaded, nothing is bound and no
    ''' title is written.
    ''' </summary>
    Public Sub TaoBaoCaoMau(ByVal c1r As C1Report, _
                           ByVal ReportName As String, _
                           ByVal DataReport As DataView, _
                           ByVal Tieu_de1 As String, _
                           ByVal Tieu_de2 As String, _
                           ByVal Tieu_de3 As String, _
                           ByVal Tieu_de4 As String _
                           )
        Dim ReportView_BLL As New ReportView_BLL
        ' The first record of this collection supplies the heading and signature texts below. It
        ' is built before the template check, so it is created even when no template is found.
        Dim dtBaoCaoTieuDe As New BaoCaoTieuDe_BLL(ID_dv, gobjUser.UserID)

        ' The template is stored as XML text keyed by ReportName. An empty result skips the whole
        ' body, which is the only guard against a missing template.
        Dim reportText As String = ReportView_BLL.LoadReportNote(ReportName)
        If (reportText <> "") Then
            'load mẫu báo cáo
            Dim xmlToLoad As XmlDocument = New XmlDocument()
            ' LoadXml throws XmlException on malformed text, and nothing here catches it, so a
            ' corrupt stored template fails in the caller.
            xmlToLoad.LoadXml(reportText)
            ' Loads the report definition named ReportName from the parsed document into c1r,
            ' replacing whatever layout c1r held before.
            c1r.Load(xmlToLoad, ReportName)

            ' Binds the caller's DataView itself, so the calculated fields the builders add later
            ' read their values from its columns, row by row.
            c1r.DataSource.Recordset = DataReport

            'gán tiêu đề phụ
            If c1r.Fields.Contains("Tieu_de1") Then c1r.Fields("Tieu_de1").Text = Tieu_de1
            ' The four subtitle writes are independent of each other. A template that defines only
            ' some Tieu_de fields gets those, the rest are skipped, and an empty argument blanks
            ' its field.
            If c1r.Fields.Contains("Tieu_de2") Then c1r.Fields("Tieu_de2").Text = Tieu_de2
            If c1r.Fields.Contains("Tieu_de3") Then c1r.Fields("Tieu_de3").Text = Tieu_de3
            If c1r.Fields.Contains("Tieu_de4") Then c1r.Fields("Tieu_de4").Text = Tieu_de4

            'gán tiêu đề và chức danh cuối mẫu báo cáo
            If dtBaoCaoTieuDe.Count > 0 Then
                ' Only record 0 is read; any further records in the collection are ignored.
                If c1r.Fields.Contains("Tieu_de_ten_bo") Then c1r.Fields("Tieu_de_ten_bo").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_ten_bo
                If c1r.Fields.Contains("Tieu_de_Ten_truong") Then c1r.Fields("Tieu_de_Ten_truong").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                If c1r.Fields.Contains("Tieu_de_chuc_danh1") Then c1r.Fields("Tieu_de_chuc_danh1").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                If c1r.Fields.Contains("Tieu_de_chuc_danh2") Then c1r.Fields("Tieu_de_chuc_danh2").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                If c1r.Fields.Contains("Tieu_de_chuc_danh3") Then c1r.Fields("Tieu_de_chuc_danh3").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                If c1r.Fields.Contains("Tieu_de_chuc_danh4") Then c1r.Fields("Tieu_de_chuc_danh4").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                If c1r.Fields.Contains("Tieu_de_nguoi_ky1") Then c1r.Fields("Tieu_de_nguoi_ky1").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                If c1r.Fields.Contains("Tieu_de_nguoi_ky2") Then c1r.Fields("Tieu_de_nguoi_ky2").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                If c1r.Fields.Contains("Tieu_de_nguoi_ky3") Then c1r.Fields("Tieu_de_nguoi_ky3").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                If c1r.Fields.Contains("Tieu_de_nguoi_ky4") Then c1r.Fields("Tieu_de_nguoi_ky4").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4
                ' Appends today's date from the local clock at build time, without zero padding.
                ' On day 5 of month 3, the text becomes the stored place name followed by ", Ngày
                ' 5 tháng 3 năm " and the four-digit year.
                If c1r.Fields.Contains("Tieu_de_noi_ky") Then c1r.Fields("Tieu_de_noi_ky").Text = dtBaoCaoTieuDe.BaoCaoTieuDe(0).Tieu_de_noi_ky & _
                        ", Ngày " + Now.Day.ToString + _
                        " tháng " + Now.Month.ToString + _
                        " năm " + Now.Year.ToString
            Else
                ' With no record, each of these fields that exists is set to an empty string, so
                ' any text stored for them in the template does not print.
                If c1r.Fields.Contains("Tieu_de_ten_bo") Then c1r.Fields("Tieu_de_ten_bo").Text = ""
                If c1r.Fields.Contains("Tieu_de_Ten_truong") Then c1r.Fields("Tieu_de_Ten_truong").Text = ""
                If c1r.Fields.Contains("Tieu_de_chuc_danh1") Then c1r.Fields("Tieu_de_chuc_danh1").Text = ""
                If c1r.Fields.Contains("Tieu_de_chuc_danh2") Then c1r.Fields("Tieu_de_chuc_danh2").Text = ""
                If c1r.Fields.Contains("Tieu_de_chuc_danh3") Then c1r.Fields("Tieu_de_chuc_danh3").Text = ""
                If c1r.Fields.Contains("Tieu_de_chuc_danh4") Then c1r.Fields("Tieu_de_chuc_danh4").Text = ""
                If c1r.Fields.Contains("Tieu_de_nguoi_ky1") Then c1r.Fields("Tieu_de_nguoi_ky1").Text = ""
                If c1r.Fields.Contains("Tieu_de_nguoi_ky2") Then c1r.Fields("Tieu_de_nguoi_ky2").Text = ""
                If c1r.Fields.Contains("Tieu_de_nguoi_ky3") Then c1r.Fields("Tieu_de_nguoi_ky3").Text = ""
                If c1r.Fields.Contains("Tieu_de_nguoi_ky4") Then c1r.Fields("Tieu_de_nguoi_ky4").Text = ""
                If c1r.Fields.Contains("Tieu_de_noi_ky") Then c1r.Fields("Tieu_de_noi_ky").Text = ""
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds three kinds of column groups after the template's fixed columns: one per salary grade,
    ''' one per training level, and one per matching certificate type, the last split into five
    ''' keyword groups. The groups are placed in that order. Every group gets a title band spanning
    ''' its columns, drawn once its last column is placed, which is when its width is known.
    ''' DataReport must hold a column for every generated value field, otherwise the calculated
    ''' fields have nothing to read.
    ''' </summary>
    Public Sub BaoCao_SoLuong_ChatLuong_CongChuc(ByVal c1r As C1Report, _
                           ByVal ReportName As String, _
                           ByVal DataReport As DataView, _
                           ByVal dtLoaiNgachLuong As DataTable, _
                           ByVal dtTrinhDoChuyenMon As DataTable, _
                           ByVal dtLoaiVanBangDaoTaoBoiDuong As DataTable, _
                           ByVal Tieu_de1 As String, _
                           ByVal Tieu_de2 As String, _
                           ByVal Tieu_de3 As String, _
                           ByVal Tieu_de4 As String)

        Dim dtHienThi As DataTable = DataReport.Table.Copy
        ' The template must be loaded before any field is added, because the loops below index
        ' c1r.Sections(3) and c1r.Sections(0) of that layout. The template therefore needs at
        ' least four sections.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        'Tạo cột Ngạch lương
        'Kiem tra co bao nhieu cot du lieu thi se co bay nhieu cot tiêu ma
        ' Kiem tra độ rộng của cột ngạch lương
        Dim intsoluong As Integer
        Dim inpCol2M As Integer ' Độ rộng của cột sắp tạo
        Dim inpLeft As Integer  ' Cột sắp tạo sẽ bắt đầu từ đó (cách lề bên trái)

        Dim objLine As Field              ' Xẻ dòng tạo bảng B
        Dim objField As Field
        Dim objSec As Section
        ' A copy is filtered here only to count the certificate columns, so the caller's
        ' DefaultView is not touched by this count.
        Dim dtLocVanBang As DataTable = dtLoaiVanBangDaoTaoBoiDuong.Copy
        ' LIKE with % on both sides matches the keyword anywhere in Loai_boi_duong. The five
        ' keywords are the same ones the five group blocks further down filter on one at a time.
        dtLocVanBang.DefaultView.RowFilter = "(Loai_boi_duong like '%Chính trị%') or (Loai_boi_duong like '%Tin học%') or (Loai_boi_duong like '%Ngoại ngữ%') or (Loai_boi_duong like '%Dân tộc%') or (Loai_boi_duong like '%Nhà nước%')"
        ' Total number of generated columns across all groups, used once to size every column
        ' equally.
        Dim tongsoluong As Integer = dtLoaiNgachLuong.Rows.Count + dtTrinhDoChuyenMon.Rows.Count + dtLocVanBang.DefaultView.Count
        ' Assigning to Integer rounds the Double quotient half to even, so the columns can end
        ' slightly past or short of 8445. For example, 12 columns give 8445 / 12 = 703.75, stored
        ' as 704, so they end at 4800 + 12 * 704 = 13248 instead of 13245. With no rows in any of
        ' the three tables no columns are drawn, so the split is skipped.
        If tongsoluong > 0 Then intsoluong = 8445 / tongsoluong
        ' Generated columns begin at 4800 report units; this method adds nothing to the left of
        ' that position.
        inpCol2M = 4800
        inpLeft = 4800
        ' Tạo Hàng ngạch lương
        Dim dolarB As Double
        Dim dolarB1 As Double
        dolarB = 4800
        dolarB1 = 0

        Dim intloai As Integer
        Dim tongloai As Double
        Dim Sumtongloai As Double = 0
        ' Example: with 2 grades, 2 training levels and 1 certificate column, intsoluong is 8445 /
        ' 5 = 1689. The grades then sit at 4800 and 6489, with their right rules at 6489 and 8178,
        ' and the training group starts at 8178.
        For i As Integer = 0 To dtLoaiNgachLuong.Rows.Count - 1
            objSec = c1r.Sections(3)
            ' Column title below the group band: top 885, height 2415, so it ends at 3300. It is
            ' inset 30 units from the rule on its left, and its text runs downward so that long
            ' names fit a narrow column.
            objField = objSec.Fields.Add("2M" & dtLoaiNgachLuong.Rows(i)("ID_loai_ngach_luong").ToString(), dtLoaiNgachLuong.Rows(i)("Loai_ngach_luong").ToString(), inpLeft + 30, 885, intsoluong, 2415)
            objField.Align = FieldAlignEnum.RightMiddle
            objField.Font.Name = "Times New Roman"
            objField.Font.Size = 10
            objField.Font.Bold = False
            objField.TextDirection = TextDirectionEnum.Down
            ' A 15-unit-wide field with a slanted line draws a vertical rule at the column's right
            ' edge, spanning the same 885-to-3300 height as the title.
            objField = objSec.Fields.Add("M" & dtLoaiNgachLuong.Rows(i)("ID_loai_ngach_luong").ToString(), "", inpLeft + intsoluong, 885, 15, 2415)
            objField.LineSlant = LineSlantEnum.Up
            objField.LineWidth = 15
            objField.BorderStyle = BorderStyleEnum.Solid
            objField.BorderColor = Color.Black
            objSec = Nothing
            'tạo dưới
            objSec = c1r.Sections(0)
            ' Calculated makes the text an expression, so each detail row shows DataReport's
            ' column So_luong_ngach_luong_ followed by this grade's ID. That column has to exist
            ' in DataReport for every grade row.
            objField = objSec.Fields.Add("1M" & dtLoaiNgachLuong.Rows(i)("ID_loai_ngach_luong").ToString(), "So_luong_ngach_luong_" & dtLoaiNgachLuong.Rows(i)("ID_loai_ngach_luong").ToString(), inpLeft + 30, 0, intsoluong, 495)
            objField.Calculated = True
            objField.Align = FieldAlignEnum.RightMiddle
            objField.Font.Name = "Times New Roman"
            objField.Font.Size = 10
            objField.Font.Bold = False
            ' Matching rule for the detail row, 495 high like the value field, named by the bare
            ' ID.
            objField = objSec.Fields.Add(dtLoaiNgachLuong.Rows(i)("ID_loai_ngach_luong").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
            objField.LineSlant = LineSlantEnum.Up
            objField.BorderStyle = BorderStyleEnum.Solid
            objField.LineWidth = 15
            objField.BorderColor = Color.Black
            objSec = Nothing
            ' Moves the cursor one column right; the next group continues from wherever this loop
            ' stops.
            inpLeft = inpLeft + intsoluong
            dolarB1 = dolarB1 + intsoluong
            'tạo cột tổng trên
            If i = dtLoaiNgachLuong.Rows.Count - 1 Then
                ' Reached only on the last grade, when dolarB1 holds the full group width. In the
                ' example above the title spans from 4800 with width 3378, in the band from 0 to
                ' 885.
                objSec = c1r.Sections(3)
                objField = objSec.Fields.Add("2M" & dtLoaiNgachLuong.Rows(i)("ID_loai_ngach_luong").ToString(), "Chia theo ngạch công chức", dolarB, 0, dolarB1, 885)
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                ' Closing rule for the title band, placed at inpLeft, which at this point is the
                ' group's right edge.
                objField = objSec.Fields.Add("M" & dtLoaiNgachLuong.Rows(i)("ID_loai_ngach_luong").ToString(), "", inpLeft, 0, 15, 885)
                objField.LineSlant = LineSlantEnum.Up
                objField.LineWidth = 15
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.BorderColor = Color.Black
                objSec = Nothing
            End If
        Next
        ' Left edge of the training-level group. With no salary grades it stays at 4800.
        tongloai = inpLeft

        ' Tạo trình độ chuyên môn
        intloai = 0
        ' Same four-field pattern as the salary grades, with Sumtongloai as the width accumulator.
        ' An empty table skips the loop and draws no title band.
        For i As Integer = 0 To dtTrinhDoChuyenMon.Rows.Count - 1
            objSec = c1r.Sections(3)
            objField = objSec.Fields.Add("2M" & dtTrinhDoChuyenMon.Rows(i)("ID_trinh_do_dao_tao").ToString(), dtTrinhDoChuyenMon.Rows(i)("Trinh_do_dao_tao").ToString(), inpLeft + 30, 885, intsoluong, 2415)
            objField.Align = FieldAlignEnum.RightMiddle
            objField.Font.Name = "Times New Roman"
            objField.Font.Size = 10
            objField.Font.Bold = False
            objField.TextDirection = TextDirectionEnum.Down
            objField = objSec.Fields.Add("M" & dtTrinhDoChuyenMon.Rows(i)("ID_trinh_do_dao_tao").ToString(), "", inpLeft + intsoluong, 885, 15, 2415)
            objField.LineSlant = LineSlantEnum.Up
            objField.LineWidth = 15
            objField.BorderStyle = BorderStyleEnum.Solid
            objField.BorderColor = Color.Black
            objSec = Nothing
            'tạo dưới
            objSec = c1r.Sections(0)
            ' Reads DataReport's column So_luong_trinh_do_cm_ followed by the training level's ID.
            objField = objSec.Fields.Add("1M" & dtTrinhDoChuyenMon.Rows(i)("ID_trinh_do_dao_tao").ToString(), "So_luong_trinh_do_cm_" & dtTrinhDoChuyenMon.Rows(i)("ID_trinh_do_dao_tao").ToString(), inpLeft + 30, 0, intsoluong, 495)
            objField.Calculated = True
            objField.Align = FieldAlignEnum.RightMiddle
            objField.Font.Name = "Times New Roman"
            objField.Font.Size = 10
            objField.Font.Bold = False
            objField = objSec.Fields.Add(dtTrinhDoChuyenMon.Rows(i)("ID_trinh_do_dao_tao").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
            objField.LineSlant = LineSlantEnum.Up
            objField.BorderStyle = BorderStyleEnum.Solid
            objField.LineWidth = 15
            objField.BorderColor = Color.Black
            objSec = Nothing
            inpLeft = inpLeft + intsoluong
            Sumtongloai = Sumtongloai + intsoluong
            If i = dtTrinhDoChuyenMon.Rows.Count - 1 Then
                objSec = c1r.Sections(3)
                ' The title band spans from tongloai across the accumulated width of this group
                ' only.
                objField = objSec.Fields.Add("2M" & dtTrinhDoChuyenMon.Rows(i)("ID_trinh_do_dao_tao").ToString(), "Trình độ chuyên môn", tongloai, 0, Sumtongloai, 885)
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField = objSec.Fields.Add("M" & dtTrinhDoChuyenMon.Rows(i)("ID_trinh_do_dao_tao").ToString(), "", inpLeft, 0, 15, 885)
                objField.LineSlant = LineSlantEnum.Up
                objField.LineWidth = 15
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.BorderColor = Color.Black
                objSec = Nothing
            End If
        Next i


        ' Tạo Loại văn bằng, đào tạo: chính trị tin học ngoại ngữ

        '-- Tạo LOẠI VĂN BẰNG - Chính trị ---------------------

        Dim Tongloai1 As Double
        ' Each of the five blocks below replaces the RowFilter on the caller's own table view.
        ' After this method returns, that DefaultView keeps the last filter applied.
        Dim Sumtongloai1 As Double = 0
        dtLoaiVanBangDaoTaoBoiDuong.DefaultView.RowFilter = "Loai_boi_duong like '%Chính trị%'"

        ' An empty group is skipped entirely, including its title band, and takes no horizontal
        ' space. Its start position is captured only when it has rows.
        If dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count > 0 Then
            Tongloai1 = inpLeft
            Sumtongloai1 = 0
            For i As Integer = 0 To dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1
                objSec = c1r.Sections(3)
                ' Certificate columns are titled with Ten_loai_van_bang and keyed by
                ' ID_loai_van_bang.
                objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Ten_loai_van_bang").ToString(), inpLeft + 30, 885, intsoluong, 2415)
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField.TextDirection = TextDirectionEnum.Down
                objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 885, 15, 2415)
                objField.LineSlant = LineSlantEnum.Up
                objField.LineWidth = 15
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.BorderColor = Color.Black
                objSec = Nothing
                'tạo dưới
                objSec = c1r.Sections(0)
                ' All five certificate groups share the value prefix
                ' So_luong_theo_trinh_do_daotao_boiduong_, so DataReport needs one such column per
                ' certificate ID.
                objField = objSec.Fields.Add("1M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "So_luong_theo_trinh_do_daotao_boiduong_" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), inpLeft + 30, 0, intsoluong, 495)
                objField.Calculated = True
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField = objSec.Fields.Add(dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
                objField.LineSlant = LineSlantEnum.Up
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.LineWidth = 15
                objField.BorderColor = Color.Black
                objSec = Nothing
                inpLeft = inpLeft + intsoluong
                Sumtongloai1 = Sumtongloai1 + intsoluong
                If i = dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1 Then
                    objSec = c1r.Sections(3)
                    ' The band text is the Loai_boi_duong of the last row in the filtered view
                    ' rather than a fixed caption. If matching rows word it differently, the last
                    ' row's wording is the one shown.
                    objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Loai_boi_duong").ToString(), Tongloai1, 0, Sumtongloai1, 885)
                    objField.Align = FieldAlignEnum.RightMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 10
                    objField.Font.Bold = False
                    objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft, 0, 15, 885)
                    objField.LineSlant = LineSlantEnum.Up
                    objField.LineWidth = 15
                    objField.BorderStyle = BorderStyleEnum.Solid
                    objField.BorderColor = Color.Black
                    objSec = Nothing
                End If
            Next i
        End If


        '-- Tạo LOẠI VĂN BẰNG - Tin học ---------------------

        Dim Tongloai2 As Double
        Dim Sumtongloai2 As Double = 0
        ' Second keyword group; it starts at the inpLeft reached after the first group, or after
        ' the training levels if the first group was empty.
        dtLoaiVanBangDaoTaoBoiDuong.DefaultView.RowFilter = "Loai_boi_duong like '%Tin học%'"

        If dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count > 0 Then
            Tongloai2 = inpLeft
            Sumtongloai2 = 0
            For i As Integer = 0 To dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1
                objSec = c1r.Sections(3)
                objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Ten_loai_van_bang").ToString(), inpLeft + 30, 885, intsoluong, 2415)
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField.TextDirection = TextDirectionEnum.Down
                objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 885, 15, 2415)
                objField.LineSlant = LineSlantEnum.Up
                objField.LineWidth = 15
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.BorderColor = Color.Black
                objSec = Nothing
                'tạo dưới
                objSec = c1r.Sections(0)
                objField = objSec.Fields.Add("1M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "So_luong_theo_trinh_do_daotao_boiduong_" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), inpLeft + 30, 0, intsoluong, 495)
                objField.Calculated = True
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField = objSec.Fields.Add(dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
                objField.LineSlant = LineSlantEnum.Up
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.LineWidth = 15
                objField.BorderColor = Color.Black
                objSec = Nothing
                inpLeft = inpLeft + intsoluong
                Sumtongloai2 = Sumtongloai2 + intsoluong
                If i = dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1 Then
                    objSec = c1r.Sections(3)
                    objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Loai_boi_duong").ToString(), Tongloai2, 0, Sumtongloai2, 885)
                    objField.Align = FieldAlignEnum.RightMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 10
                    objField.Font.Bold = False
                    objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft, 0, 15, 885)
                    objField.LineSlant = LineSlantEnum.Up
                    objField.LineWidth = 15
                    objField.BorderStyle = BorderStyleEnum.Solid
                    objField.BorderColor = Color.Black
                    objSec = Nothing
                End If
            Next i
        End If


        '-- Tạo LOẠI VĂN BẰNG - Ngoại Ngữ ---------------------

        Dim Tongloai3 As Double
        Dim Sumtongloai3 As Double = 0
        ' Third keyword group, following the same pattern and using its own start and width
        ' variables.
        dtLoaiVanBangDaoTaoBoiDuong.DefaultView.RowFilter = "Loai_boi_duong like '%Ngoại ngữ%'"

        If dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count > 0 Then
            Tongloai3 = inpLeft
            Sumtongloai3 = 0
            For i As Integer = 0 To dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1
                objSec = c1r.Sections(3)
                objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Ten_loai_van_bang").ToString(), inpLeft + 30, 885, intsoluong, 2415)
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField.TextDirection = TextDirectionEnum.Down
                objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 885, 15, 2415)
                objField.LineSlant = LineSlantEnum.Up
                objField.LineWidth = 15
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.BorderColor = Color.Black
                objSec = Nothing
                'tạo dưới
                objSec = c1r.Sections(0)
                objField = objSec.Fields.Add("1M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "So_luong_theo_trinh_do_daotao_boiduong_" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), inpLeft + 30, 0, intsoluong, 495)
                objField.Calculated = True
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField = objSec.Fields.Add(dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
                objField.LineSlant = LineSlantEnum.Up
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.LineWidth = 15
                objField.BorderColor = Color.Black
                objSec = Nothing
                inpLeft = inpLeft + intsoluong
                Sumtongloai3 = Sumtongloai3 + intsoluong
                If i = dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1 Then
                    objSec = c1r.Sections(3)
                    objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Loai_boi_duong").ToString(), Tongloai3, 0, Sumtongloai3, 885)
                    objField.Align = FieldAlignEnum.RightMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 10
                    objField.Font.Bold = False
                    objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft, 0, 15, 885)
                    objField.LineSlant = LineSlantEnum.Up
                    objField.LineWidth = 15
                    objField.BorderStyle = BorderStyleEnum.Solid
                    objField.BorderColor = Color.Black
                    objSec = Nothing
                End If
            Next i
        End If

        '-- Tạo LOẠI VĂN BẰNG - Dân tộc ---------------------

        Dim Tongloai4 As Double
        Dim Sumtongloai4 As Double = 0
        ' Fourth keyword group; its columns and title band follow directly after whichever earlier
        ' groups had rows.
        dtLoaiVanBangDaoTaoBoiDuong.DefaultView.RowFilter = "Loai_boi_duong like '%Dân tộc%'"

        If dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count > 0 Then
            Tongloai4 = inpLeft
            Sumtongloai4 = 0
            For i As Integer = 0 To dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1
                objSec = c1r.Sections(3)
                objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Ten_loai_van_bang").ToString(), inpLeft + 30, 885, intsoluong, 2415)
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField.TextDirection = TextDirectionEnum.Down
                objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 885, 15, 2415)
                objField.LineSlant = LineSlantEnum.Up
                objField.LineWidth = 15
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.BorderColor = Color.Black
                objSec = Nothing
                'tạo dưới
                objSec = c1r.Sections(0)
                objField = objSec.Fields.Add("1M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "So_luong_theo_trinh_do_daotao_boiduong_" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), inpLeft + 30, 0, intsoluong, 495)
                objField.Calculated = True
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField = objSec.Fields.Add(dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
                objField.LineSlant = LineSlantEnum.Up
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.LineWidth = 15
                objField.BorderColor = Color.Black
                objSec = Nothing
                inpLeft = inpLeft + intsoluong
                Sumtongloai4 = Sumtongloai4 + intsoluong
                If i = dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1 Then
                    objSec = c1r.Sections(3)
                    objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Loai_boi_duong").ToString(), Tongloai4, 0, Sumtongloai4, 885)
                    objField.Align = FieldAlignEnum.RightMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 10
                    objField.Font.Bold = False
                    objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft, 0, 15, 885)
                    objField.LineSlant = LineSlantEnum.Up
                    objField.LineWidth = 15
                    objField.BorderStyle = BorderStyleEnum.Solid
                    objField.BorderColor = Color.Black
                    objSec = Nothing
                End If
            Next i
        End If

        '-- Tạo LOẠI VĂN BẰNG - Nhà nước---------------------

        Dim Tongloai5 As Double
        Dim Sumtongloai5 As Double = 0
        ' Fifth and last keyword group. This filter is the one left on the caller's DefaultView
        ' when the method ends.
        dtLoaiVanBangDaoTaoBoiDuong.DefaultView.RowFilter = "Loai_boi_duong like '%nhà nước%'"

        If dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count > 0 Then
            Tongloai5 = inpLeft
            Sumtongloai5 = 0
            For i As Integer = 0 To dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1
                objSec = c1r.Sections(3)
                objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Ten_loai_van_bang").ToString(), inpLeft + 30, 885, intsoluong, 2415)
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField.TextDirection = TextDirectionEnum.Down
                objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 885, 15, 2415)
                objField.LineSlant = LineSlantEnum.Up
                objField.LineWidth = 15
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.BorderColor = Color.Black
                objSec = Nothing
                'tạo dưới
                objSec = c1r.Sections(0)
                objField = objSec.Fields.Add("1M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "So_luong_theo_trinh_do_daotao_boiduong_" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), inpLeft + 30, 0, intsoluong, 495)
                objField.Calculated = True
                objField.Align = FieldAlignEnum.RightMiddle
                objField.Font.Name = "Times New Roman"
                objField.Font.Size = 10
                objField.Font.Bold = False
                objField = objSec.Fields.Add(dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
                objField.LineSlant = LineSlantEnum.Up
                objField.BorderStyle = BorderStyleEnum.Solid
                objField.LineWidth = 15
                objField.BorderColor = Color.Black
                objSec = Nothing
                inpLeft = inpLeft + intsoluong
                Sumtongloai5 = Sumtongloai5 + intsoluong
                If i = dtLoaiVanBangDaoTaoBoiDuong.DefaultView.Count - 1 Then
                    objSec = c1r.Sections(3)
                    objField = objSec.Fields.Add("2M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("Loai_boi_duong").ToString(), Tongloai5, 0, Sumtongloai5, 885)
                    objField.Align = FieldAlignEnum.RightMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 10
                    objField.Font.Bold = False
                    objField = objSec.Fields.Add("M" & dtLoaiVanBangDaoTaoBoiDuong.DefaultView(i)("ID_loai_van_bang").ToString(), "", inpLeft, 0, 15, 885)
                    objField.LineSlant = LineSlantEnum.Up
                    objField.LineWidth = 15
                    objField.BorderStyle = BorderStyleEnum.Solid
                    objField.BorderColor = Color.Black
                    objSec = Nothing
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Adds one column per allowance type after the template's fixed columns, using the same title,
    ''' rule and calculated-value fields as the other builder. It draws no group title band. Each
    ''' detail value reads DataReport's column Phu_cap_ followed by the allowance ID, so those
    ''' columns must exist.
    ''' </summary>
    Public Sub BaoCao_DanhSach_Va_TienLuong_CongChuc(ByVal c1r As C1Report, _
                           ByVal ReportName As String, _
                           ByVal DataReport As DataView, _
                           ByVal dtLoaiPhuCap As DataTable, _
                           ByVal Tieu_de1 As String, _
                           ByVal Tieu_de2 As String, _
                           ByVal Tieu_de3 As String, _
                           ByVal Tieu_de4 As String)

        Dim dtHienThi As DataTable = DataReport.Table.Copy
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        'Tạo cột Phụ cấp
        'Kiem tra co bao nhieu cot du lieu thi se co bay nhieu cot tiêu ma
        ' Kiem tra độ rộng của cột phụ cấp
        Dim intsoluong As Integer
        Dim inpCol2M As Integer ' Độ rộng của cột sắp tạo
        Dim inpLeft As Integer  ' Cột sắp tạo sẽ bắt đầu từ đó (cách lề bên trái)

        Dim objLine As Field              ' Xẻ dòng tạo bảng B
        Dim objField As Field
        Dim objSec As Section
        ' Only the allowance types are counted, and they share the 4410-unit span.
        Dim tongsoluong As Integer = dtLoaiPhuCap.Rows.Count
        ' This is the same split for allowances. For example, 4 types give 4410 / 4 = 1102.5,
        ' which rounds to even as 1102, so the columns end at 10785 + 4 * 1102 = 15193. An empty
        ' dtLoaiPhuCap draws no columns, so the split is skipped.
        If tongsoluong > 0 Then intsoluong = 4410 / tongsoluong
        ' Generated allowance columns begin at 10785 report units; the area to the left is left to
        ' the template.
        inpCol2M = 10785
        inpLeft = 10785
        ' Tạo Hàng Phụ Cấp
        For i As Integer = 0 To dtLoaiPhuCap.Rows.Count - 1
            ' Example: 3 types give 4410 / 3 = 1470 per column. The titles then start at 10815,
            ' 12285 and 13755, and the rules fall at 12255, 13725 and 15195.
            objSec = c1r.Sections(3)
            ' Starts at 645 rather than 885 because there is no group band above it; with height
            ' 2655 it still ends at 3300.
            objField = objSec.Fields.Add("2M" & dtLoaiPhuCap.Rows(i)("ID_loai_phu_cap").ToString(), dtLoaiPhuCap.Rows(i)("Ten_phu_cap").ToString(), inpLeft + 30, 645, intsoluong, 2655)
            objField.Align = FieldAlignEnum.RightMiddle
            objField.Font.Name = "Times New Roman"
            objField.Font.Size = 10
            objField.Font.Bold = False
            objField.TextDirection = TextDirectionEnum.Down
            objField = objSec.Fields.Add("M" & dtLoaiPhuCap.Rows(i)("ID_loai_phu_cap").ToString(), "", inpLeft + intsoluong, 645, 15, 2655)
            objField.LineSlant = LineSlantEnum.Up
            objField.LineWidth = 15
            objField.BorderStyle = BorderStyleEnum.Solid
            objField.BorderColor = Color.Black
            objSec = Nothing
            'tạo dưới
            objSec = c1r.Sections(0)
            ' Calculated expression naming DataReport's column Phu_cap_ followed by this allowance
            ' ID.
            objField = objSec.Fields.Add("1M" & dtLoaiPhuCap.Rows(i)("ID_loai_phu_cap").ToString(), "Phu_cap_" & dtLoaiPhuCap.Rows(i)("ID_loai_phu_cap").ToString(), inpLeft + 30, 0, intsoluong, 495)
            objField.Calculated = True
            objField.Align = FieldAlignEnum.RightMiddle
            objField.Font.Name = "Times New Roman"
            objField.Font.Size = 10
            objField.Font.Bold = False
            objField = objSec.Fields.Add(dtLoaiPhuCap.Rows(i)("ID_loai_phu_cap").ToString(), "", inpLeft + intsoluong, 0, 15, 495)
            objField.LineSlant = LineSlantEnum.Up
            objField.BorderStyle = BorderStyleEnum.Solid
            objField.LineWidth = 15
            objField.BorderColor = Color.Black
            objSec = Nothing
            ' After the last type, inpLeft marks the right edge of the generated area; no closing
            ' band is drawn here.
            inpLeft = inpLeft + intsoluong
        Next

    End Sub
End Module
