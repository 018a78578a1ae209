' Builds two whole-course grade summary layouts on a C1Report by adding fields at run time, one
' column block for each course row in dtMonHoc whose data column exists. Each public Sub first
' calls TaoBaoCaoMau on c1r, then switches the text of a few existing score fields between "…10"
' and "…4" variants, then walks the course rows in order. For each course it adds a name or code
' cell, a credits cell and captioned sub-columns to the page header, and calculated cells bound to
' that course's keys to the detail section. A running left offset places each course after the
' previous one, thin slanted fields draw the grid lines, and the footer receives the
' classification text and, when only codes are shown, a legend of course names.
Partial Module mdlBaoCaoTongHop
#Region "New"

    ''' <summary>
    ''' Builds the three-caption layout: TBCHP, "Thang 4" and "Điểm chữ" over three detail cells per
    ''' course, or four when Don_vi_su_dung is "ZALRELIO", which adds a TBCHP1 caption and cell in
    ''' front. dtMonHoc must have ID_mon, So_hoc_trinh, Ky_hieu and Ten_mon columns. If dtMonHoc has
    ''' no rows, only TaoBaoCaoMau and the score-field text switches run, and the footer is not
    ''' touched.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A3_3ThangDiem(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, Optional ByVal Hien_thi_TBCHT_thang_diem As Integer = 0, Optional ByVal Don_vi_su_dung As String = "")
        Dim dt As DataTable = DataReport.Table.Copy
        ' Called before any field lookup, so every Contains check and every font copied from an
        ' existing field below sees c1r as this call leaves it.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        Dim fld As C1.C1Report.Field
        Dim courseWidth, subColumnLeft, courseLeft, subColumnWidth As Double
        Dim ghi_chu_ten_hp As String
        Dim headerHeight, soHocTrinh As Double
        Dim courseCount As Integer
        Dim ky_hieu_mon As String
        Dim col As Integer
        With c1r
            ' With a zero flag (the default), TBCHT and Xep_loai get their "10" texts and TBCHTTK
            ' is set to "TBCHTTK". With any other value, TBCHT and Xep_loai get their "4" texts
            ' and Xep_loai_tich_luy is set instead, while TBCHTTK keeps whatever text it had. Each
            ' change happens only if c1r has a field by that name.
            If .Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem = 0 Then
                c1r.Fields("TBCHT").Text = "TBCHT10"
            End If
            If .Fields.Contains("TBCHTTK") And Hien_thi_TBCHT_thang_diem = 0 Then
                c1r.Fields("TBCHTTK").Text = "TBCHTTK"
            End If
            If .Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then
                c1r.Fields("Xep_loai").Text = "Xep_loai10"
            End If

            If .Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem <> 0 Then
                c1r.Fields("TBCHT").Text = "TBCHT4"
            End If
            If .Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then
                c1r.Fields("Xep_loai").Text = "Xep_loai4"
            End If
            If .Fields.Contains("Xep_loai_tich_luy") And Hien_thi_TBCHT_thang_diem <> 0 Then
                c1r.Fields("Xep_loai_tich_luy").Text = "Xep_loai_tich_luy"
            End If
            If dtMonHoc.Rows.Count > 0 Then
                'Create Thang diem 10
                headerHeight = 885
                'suy ra kích thước chung đã trừ cột sbd,maSV,lop,ho ten  trước đó
                If .Fields.Contains("2LHo_ten") Then
                    headerHeight = .Fields("2LHo_ten").Height
                End If

                courseCount = dtMonHoc.Rows.Count
                ' The fixed width of 14895 is split evenly over every row of dtMonHoc. Rows
                ' skipped below because their column is missing still take a share, so their width
                ' stays empty at the right. Example: 5 courses give 2979 each, which is 993 per
                ' sub-column when divided by 3 and 744.75 when divided by 4. This is only reached
                ' with at least one row, so courseCount is never zero.
                courseWidth = 14895 / courseCount
                ' Fixed left offset where the first course block starts; it moves right by
                ' courseWidth only after a course has been drawn.
                courseLeft = 6034
                ' subColumnLeft is reset for the detail row only, not for the header. Each course's
                ' header sub-columns therefore start where the previous course's detail cells
                ' ended. That point equals the new courseLeft only while the detail cells per
                ' course, times subColumnWidth, add up to exactly courseWidth.
                subColumnLeft = courseLeft
                ' Only the exact value "ZALRELIO" selects four sub-columns per course. Any other
                ' value, including the default empty string, gives three, and the header captions
                ' and detail cells below follow the same choice so their counts match.
                If Don_vi_su_dung = "ZALRELIO" Then
                    subColumnWidth = courseWidth / 4
                Else
                    subColumnWidth = courseWidth / 3
                End If

                ghi_chu_ten_hp = ""
                ky_hieu_mon = ""
                ' The legend starts with its caption and a line break. Each drawn course then
                ' appends "Ky_hieu: Ten_mon" and a tab, so courses A and B give the caption, a new
                ' line, then "A: name of A<tab>B: name of B<tab>".
                ghi_chu_ten_hp = "Ghi chú tên học phần: " & vbCrLf
                For col = 0 To dtMonHoc.Rows.Count - 1
                    ' So_hoc_trinh must hold a number; a DBNull there fails the implicit
                    ' conversion to Double and stops the whole build.
                    soHocTrinh = dtMonHoc.Rows(col)("So_hoc_trinh")
                    ' The key is "M", the course ID, "_" and the credit count, with any decimal
                    ' separator turned into "_". ID_mon 12 with 2.5 credits gives "M12_2_5"
                    ' whether the current culture prints 2.5 or 2,5, and 3 credits give "M12_3".
                    ' The detail cells bind to this key and to the key with the suffixes Lan1, _4
                    ' and _C added.
                    ky_hieu_mon = "M" & dtMonHoc.Rows(col)("ID_mon").ToString & "_" & soHocTrinh.ToString.Replace(",", "_").Replace(".", "_")
                    ' A course whose key column is missing from DataReport's table gets no header
                    ' cells, no detail cells and no legend entry, and courseLeft does not advance
                    ' for it.
                    If DataReport.Table.Columns.Contains(ky_hieu_mon) Then
                        dt.DefaultView.RowFilter = ky_hieu_mon + "<>''"
                        ghi_chu_ten_hp += dtMonHoc.Rows(col)("Ky_hieu") & ": " & dtMonHoc.Rows(col)("Ten_mon") & vbTab

                        With .Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                            ' The header shows the full course name when Hien_thi_ten_hp is set,
                            ' and otherwise the short Ky_hieu code, which the footer legend then
                            ' explains. The cell spans the whole course width, from the section
                            ' top down to headerHeight.
                            If Hien_thi_ten_hp Then
                                fld = .Fields.Add("2" & ky_hieu_mon, dtMonHoc.Rows(col)("Ten_mon"), courseLeft, 0, courseWidth, headerHeight)
                                fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            Else
                                fld = .Fields.Add("2" & ky_hieu_mon, dtMonHoc.Rows(col)("Ky_hieu"), courseLeft, 0, courseWidth, headerHeight)
                                fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            End If
                            ' c1r.Fields is the report-wide collection, whereas .Fields here only
                            ' covers the page header, so the existing Ten_mon field is found
                            ' wherever it sits. Its font name, size, weight and text direction are
                            ' copied. Without it, the cell falls back to Times New Roman 11 bold.
                            If c1r.Fields.Contains("Ten_mon") Then
                                fld.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                fld.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                fld.Font.Bold = c1r.Fields("Ten_mon").Font.Bold

                                fld.TextDirection = c1r.Fields("Ten_mon").TextDirection
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 11
                                fld.Font.Bold = True
                            End If

                            ' The extra TBCHP1 caption takes the first sub-column, so the three
                            ' shared captions after it move one sub-column to the right. Its
                            ' separator is drawn at the advanced subColumnLeft.
                            If Don_vi_su_dung = "ZALRELIO" Then
                                fld = .Fields.Add("3TBCHP1", "TBCHP1", subColumnLeft, headerHeight + 465, subColumnWidth, 465)
                                fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 9.5
                                fld.Font.Bold = True
                                subColumnLeft = subColumnLeft + subColumnWidth
                                fld = .Fields.Add("M", "", subColumnLeft, headerHeight + 465, 15, 465)
                                fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                                fld.LineWidth = 15
                                fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                                fld.BorderColor = Color.Black
                            End If

                            ' Captions sit at headerHeight + 465 and are 465 high, and each one
                            ' moves subColumnLeft on by one subColumnWidth. A separator follows
                            ' every caption except the last, whose right edge is the course border
                            ' line added further down.
                            fld = .Fields.Add("3Thang10", "TBCHP", subColumnLeft, headerHeight + 465, subColumnWidth, 465)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            fld.Font.Name = "Times New Roman"
                            fld.Font.Size = 9.5
                            fld.Font.Bold = True
                            subColumnLeft = subColumnLeft + subColumnWidth
                            ' A 15-wide field with a forward slant draws the vertical separator at
                            ' the current subColumnLeft, the boundary just passed.
                            fld = .Fields.Add("M", "", subColumnLeft, headerHeight + 465, 15, 465)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.LineWidth = 15
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.BorderColor = Color.Black


                            fld = .Fields.Add("3Thang4", "Thang 4", subColumnLeft, headerHeight + 465, subColumnWidth, 465)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            fld.Font.Name = "Times New Roman"
                            fld.Font.Size = 9.5
                            fld.Font.Bold = True
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add("M", "", subColumnLeft, headerHeight + 465, 15, 465)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.LineWidth = 15
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.BorderColor = Color.Black

                            fld = .Fields.Add("3Thangchu", "Điểm chữ", subColumnLeft, headerHeight + 465, subColumnWidth, 465)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            fld.Font.Name = "Times New Roman"
                            fld.Font.Size = 9.5
                            fld.Font.Bold = True
                            subColumnLeft = subColumnLeft + subColumnWidth

                            ' The credits cell spans the full course width directly under the name
                            ' row, from headerHeight and 360 high, and shows So_hoc_trinh as it
                            ' stands in dtMonHoc.
                            fld = .Fields.Add("3" & ky_hieu_mon, dtMonHoc.Rows(col)("So_hoc_trinh"), courseLeft, headerHeight, courseWidth, 360)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            '-------------------------------------------------------------------------------
                            If c1r.Fields.Contains("Ten_mon") Then
                                fld.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                fld.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                fld.Font.Bold = c1r.Fields("Ten_mon").Font.Bold

                                fld.TextDirection = c1r.Fields("Ten_mon").TextDirection
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 11
                                fld.Font.Bold = True
                            End If
                            '-------------------------------------------------------------------------------
                            'vẽ đường chéo vào tiêu đề
                            fld = .Fields.Add(ky_hieu_mon, "", courseLeft + courseWidth, 0, 15, .Height)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.LineWidth = 15
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.BorderColor = Color.Black

                        End With

                        With .Sections(C1.C1Report.SectionTypeEnum.Detail)
                            subColumnLeft = courseLeft
                            If Don_vi_su_dung = "ZALRELIO" Then
                                ' The extra first cell binds the first-attempt column "Lan1",
                                ' under the TBCHP1 header.
                                fld = .Fields.Add("1M", ky_hieu_mon & "Lan1", subColumnLeft, 0, subColumnWidth, 340)
                                fld.Calculated = True
                                fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                                If c1r.Fields.Contains("Ma_sv") Then
                                    fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                    fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                                Else
                                    fld.Font.Name = "Times New Roman"
                                    fld.Font.Size = 10
                                End If
                                subColumnLeft = subColumnLeft + subColumnWidth
                            End If

                            ' Detail cells sit at the section top, 340 high, in caption order: the
                            ' key column, then key_4, then key_C, each one subColumnWidth wide.
                            ' Calculated makes C1Report evaluate the text as an expression for
                            ' each record, so each key names what fills its cell.
                            fld = .Fields.Add("1M", ky_hieu_mon, subColumnLeft, 0, subColumnWidth, 340)
                            fld.Calculated = True
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            ' Detail fonts follow the report's Ma_sv field when it exists, copying
                            ' only name and size, and otherwise use Times New Roman 10.
                            If c1r.Fields.Contains("Ma_sv") Then
                                fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 10
                            End If
                            subColumnLeft = subColumnLeft + subColumnWidth
                            ' A separator follows each of the three shared cells. The detail
                            ' section has no full-height border of its own, so the last separator,
                            ' at courseLeft + courseWidth, lines up with the header's course
                            ' border. Each separator is named after the course's Ten_mon value.
                            fld = .Fields.Add(dtMonHoc.Rows(col)("Ten_mon"), "", subColumnLeft, 0, 15, 340)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.LineWidth = 15
                            fld.BorderColor = Color.Black

                            fld = .Fields.Add("1M", ky_hieu_mon & "_4", subColumnLeft, 0, subColumnWidth, 340)
                            fld.Calculated = True
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            If c1r.Fields.Contains("Ma_sv") Then
                                fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 10
                            End If
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add(dtMonHoc.Rows(col)("Ten_mon"), "", subColumnLeft, 0, 15, 340)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.LineWidth = 15
                            fld.BorderColor = Color.Black

                            fld = .Fields.Add("1M", ky_hieu_mon & "_C", subColumnLeft, 0, subColumnWidth, 340)
                            fld.Calculated = True
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            If c1r.Fields.Contains("Ma_sv") Then
                                fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 10
                            End If
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add(dtMonHoc.Rows(col)("Ten_mon"), "", subColumnLeft, 0, 15, 340)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.LineWidth = 15
                            fld.BorderColor = Color.Black
                        End With

                        ' Advancing only after a drawn course keeps the blocks next to each other.
                        ' With three courses 4965 wide, the second starts at 6034 + 4965 = 10999.
                        courseLeft = courseLeft + courseWidth
                    End If
                Next

                ' The footer is filled once, after the loop, and only on the path where dtMonHoc
                ' had rows.
                With .Sections(C1.C1Report.SectionTypeEnum.Footer)
                    If .Fields.Contains("PhanLoaiKetQuaHocTap") Then
                        .Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                    End If
                    ' The legend is written only when codes replaced names in the header. When
                    ' full names are shown, the GhiChuTenHocPhan field keeps the text it already
                    ' had.
                    If Not Hien_thi_ten_hp And .Fields.Contains("GhiChuTenHocPhan") Then
                        .Fields("GhiChuTenHocPhan").Text = ghi_chu_ten_hp
                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same flow as the three-caption layout, but every course always gets four sub-columns,
    ''' captioned "Lần 1", "Lần 2", "Chữ" and "TC". The caption row sits directly at headerHeight
    ''' with the credits cell below it, and there is no Don_vi_su_dung choice.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A3_4ThangDiem(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, Optional ByVal Hien_thi_TBCHT_thang_diem As Integer = 0)
        Dim dt As DataTable = DataReport.Table.Copy
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        Dim headerHeight As Double
        Dim fld As C1.C1Report.Field
        Dim courseLeft, subColumnLeft, courseWidth, subColumnWidth As Double
        Dim ghi_chu_ten_hp As String
        Dim soHocTrinh As Double
        Dim courseCount As Integer
        Dim ky_hieu_mon As String
        Dim col As Integer
        With c1r
            If .Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem = 0 Then
                c1r.Fields("TBCHT").Text = "TBCHT10"
            End If
            If .Fields.Contains("TBCHTTK") And Hien_thi_TBCHT_thang_diem = 0 Then
                c1r.Fields("TBCHTTK").Text = "TBCHTTK"
            End If
            If .Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then
                c1r.Fields("Xep_loai").Text = "Xep_loai10"
            End If

            If .Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem <> 0 Then
                c1r.Fields("TBCHT").Text = "TBCHT4"
            End If
            If .Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then
                c1r.Fields("Xep_loai").Text = "Xep_loai4"
            End If
            If .Fields.Contains("Xep_loai_tich_luy") And Hien_thi_TBCHT_thang_diem <> 0 Then
                c1r.Fields("Xep_loai_tich_luy").Text = "Xep_loai_tich_luy"
            End If
            ' headerHeight defaults to 885. When c1r has a Do_rong field, headerHeight becomes
            ' that field's top, so the name row ends where Do_rong begins. It is set before the
            ' course-count check.
            headerHeight = 885
            'suy ra kích thước chung đã trừ cột sbd,maSV,lop,ho ten  trước đó
            If .Fields.Contains("Do_rong") Then
                headerHeight = (.Fields("Do_rong").Top)
            End If
            If dtMonHoc.Rows.Count > 0 Then
                'Create Thang diem 10
                courseCount = dtMonHoc.Rows.Count
                ' With three courses, each block is 14895 / 3 = 4965 wide and each of its four
                ' sub-columns 1241.25. The divisor counts every row of dtMonHoc, including rows
                ' whose column turns out to be missing.
                courseWidth = 14895 / courseCount
                courseLeft = 6034
                ' The caption cursor is set once and carried from course to course. Four advances
                ' of courseWidth / 4 bring it exactly to the next courseLeft, so the captions stay
                ' over their block: 6034, 7275.25, 8516.5 and 9757.75, ending at 10999.
                subColumnLeft = courseLeft
                subColumnWidth = courseWidth / 4
                ghi_chu_ten_hp = ""
                ghi_chu_ten_hp = "Ghi chú tên học phần: " & vbCrLf
                ky_hieu_mon = ""
                For col = 0 To dtMonHoc.Rows.Count - 1
                    soHocTrinh = dtMonHoc.Rows(col)("So_hoc_trinh")
                    ' Same key rule as in the three-caption layout: ID_mon 7 with 3 credits gives
                    ' "M7_3".
                    ky_hieu_mon = "M" & dtMonHoc.Rows(col)("ID_mon").ToString & "_" & soHocTrinh.ToString.Replace(",", "_").Replace(".", "_")
                    If DataReport.Table.Columns.Contains(ky_hieu_mon) Then
                        dt.DefaultView.RowFilter = ky_hieu_mon + "<>''"
                        ghi_chu_ten_hp += dtMonHoc.Rows(col)("Ky_hieu") & ": " & dtMonHoc.Rows(col)("Ten_mon") & vbTab
                        With .Sections(C1.C1Report.SectionTypeEnum.PageHeader)

                            ' Full name or short Ky_hieu code over the full course width, from the
                            ' top to headerHeight. The font comes from the report's Ten_mon field
                            ' when it exists, else Times New Roman 11 bold.
                            If Hien_thi_ten_hp Then
                                fld = .Fields.Add("2" & ky_hieu_mon, dtMonHoc.Rows(col)("Ten_mon"), courseLeft, 0, courseWidth, headerHeight)
                                fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            Else
                                fld = .Fields.Add("2" & ky_hieu_mon, dtMonHoc.Rows(col)("Ky_hieu"), courseLeft, 0, courseWidth, headerHeight)
                                fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            End If
                            If c1r.Fields.Contains("Ten_mon") Then
                                fld.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                fld.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                fld.Font.Bold = c1r.Fields("Ten_mon").Font.Bold

                                fld.TextDirection = c1r.Fields("Ten_mon").TextDirection
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 11
                                fld.Font.Bold = True
                            End If
                            '--------------------------------------------------------------------------------------------
                            fld = .Fields.Add("3TBCHP1", "Lần 1", subColumnLeft, headerHeight, subColumnWidth, 450)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            fld.Font.Name = "Times New Roman"
                            fld.Font.Size = 6
                            fld.Font.Bold = True
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add("M", "", subColumnLeft, headerHeight, 15, 450)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.LineWidth = 15
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.BorderColor = Color.Black

                            fld = .Fields.Add("3Thang10", "Lần 2", subColumnLeft, headerHeight, subColumnWidth, 450)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            fld.Font.Name = "Times New Roman"
                            fld.Font.Size = 6
                            fld.Font.Bold = True
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add("M", "", subColumnLeft, headerHeight, 15, 450)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.LineWidth = 15
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.BorderColor = Color.Black


                            fld = .Fields.Add("3Thangchu", "Chữ", subColumnLeft, headerHeight, subColumnWidth, 450)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            fld.Font.Name = "Times New Roman"
                            fld.Font.Size = 6
                            fld.Font.Bold = True
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add("M", "", subColumnLeft, headerHeight, 15, 450)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.LineWidth = 15
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.BorderColor = Color.Black
                            '-----------------------------------------------------------------------------------------------------
                            fld = .Fields.Add("3Thang4", "TC", subColumnLeft, headerHeight, subColumnWidth, 450)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            fld.Font.Name = "Times New Roman"
                            fld.Font.Size = 6
                            fld.Font.Bold = True
                            subColumnLeft = subColumnLeft + subColumnWidth

                            ' The credits cell starts at headerHeight + 360, spans the course
                            ' width and is 500 high. Its font follows the report's So_hoc_trinh
                            ' field when present, else Times New Roman 10 bold.
                            fld = .Fields.Add("3" & ky_hieu_mon, dtMonHoc.Rows(col)("So_hoc_trinh"), courseLeft, headerHeight + 360, courseWidth, 500)
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            '-------------------------------------------------------------------------------
                            If c1r.Fields.Contains("So_hoc_trinh") Then
                                fld.Font.Name = c1r.Fields("So_hoc_trinh").Font.Name
                                fld.Font.Size = c1r.Fields("So_hoc_trinh").Font.Size
                                fld.Font.Bold = c1r.Fields("So_hoc_trinh").Font.Bold

                                fld.TextDirection = c1r.Fields("So_hoc_trinh").TextDirection
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 10
                                fld.Font.Bold = True
                            End If
                            '-------------------------------------------------------------------------------
                            'vẽ đường chéo vào tiêu đề
                            fld = .Fields.Add(ky_hieu_mon, "", courseLeft + courseWidth, 0, 15, .Height)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.LineWidth = 15
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.BorderColor = Color.Black


                        End With

                        With .Sections(C1.C1Report.SectionTypeEnum.Detail)
                            ' Detail cells are bound in caption order: keyLan1 under "Lần 1", the
                            ' key itself under "Lần 2", key_C under "Chữ" and key_4 under "TC".
                            ' Each is 340 high at the section top and calculated for each record.
                            subColumnLeft = courseLeft
                            fld = .Fields.Add("1M", ky_hieu_mon & "Lan1", subColumnLeft, 0, subColumnWidth, 340)
                            fld.Calculated = True
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            If c1r.Fields.Contains("Ma_sv") Then
                                fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 10
                            End If
                            subColumnLeft = subColumnLeft + subColumnWidth

                            ' A separator follows each of the four cells. The fourth lands on
                            ' courseLeft + courseWidth, under the header's course border.
                            fld = .Fields.Add(dtMonHoc.Rows(col)("Ten_mon"), "", subColumnLeft, 0, 15, 340)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.LineWidth = 15
                            fld.BorderColor = Color.Black

                            fld = .Fields.Add("1M", ky_hieu_mon, subColumnLeft, 0, subColumnWidth, 340)
                            fld.Calculated = True
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            If c1r.Fields.Contains("Ma_sv") Then
                                fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                ' Without a Ma_sv field this cell falls back to size 8, while the
                                ' other three detail cells fall back to size 10.
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 8
                            End If
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add(dtMonHoc.Rows(col)("Ten_mon"), "", subColumnLeft, 0, 15, 340)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.LineWidth = 15
                            fld.BorderColor = Color.Black

                            fld = .Fields.Add("1M", ky_hieu_mon & "_C", subColumnLeft, 0, subColumnWidth, 340)
                            fld.Calculated = True
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            If c1r.Fields.Contains("Ma_sv") Then
                                fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 10
                            End If
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add(dtMonHoc.Rows(col)("Ten_mon"), "", subColumnLeft, 0, 15, 340)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.LineWidth = 15
                            fld.BorderColor = Color.Black

                            fld = .Fields.Add("1M", ky_hieu_mon & "_4", subColumnLeft, 0, subColumnWidth, 340)
                            fld.Calculated = True
                            fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            If c1r.Fields.Contains("Ma_sv") Then
                                fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                fld.Font.Name = "Times New Roman"
                                fld.Font.Size = 10
                            End If
                            subColumnLeft = subColumnLeft + subColumnWidth
                            fld = .Fields.Add(dtMonHoc.Rows(col)("Ten_mon"), "", subColumnLeft, 0, 15, 340)
                            fld.LineSlant = C1.C1Report.LineSlantEnum.Up
                            fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            fld.LineWidth = 15
                            fld.BorderColor = Color.Black
                        End With
                        '-------------------------------------------------
                        courseLeft = courseLeft + courseWidth
                    End If
                Next
                ' Filled once after the loop, and only when dtMonHoc had rows.
                With .Sections(C1.C1Report.SectionTypeEnum.Footer)
                    If .Fields.Contains("PhanLoaiKetQuaHocTap") Then
                        .Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                    End If
                    ' The legend of codes and names goes in only when the header shows codes
                    ' rather than names.
                    If Not Hien_thi_ten_hp And .Fields.Contains("GhiChuTenHocPhan") Then
                        .Fields("GhiChuTenHocPhan").Text = ghi_chu_ten_hp
                    End If
                End With
            End If
        End With
    End Sub

#End Region


End Module
