' Builds whole-course mark summary reports on a C1Report. Each routine first loads a template
' through TaoBaoCaoMau, then adds one column per subject row of dtMonHoc. In the page header, each
' column gets a name or symbol field, a credit field beneath it and a vertical separator line. In
' the detail section, each column gets a calculated field bound to that subject's data column in
' DataReport, plus another separator. Columns run left to right by advancing le_trai by a fixed
' width, taken from the template marker fields Le_trai and Do_rong or from built-in twip defaults.
Imports C1.C1Excel
Imports C1.C1Zip
Imports C1.C1Report
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Printing


Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Lays out subjects Tu_mon to So_mon - 1 as columns, each one So_mon-th of the available
    ''' width. TaoBaoCaoMau must run first because every later c1r.Fields lookup reads the template
    ''' it loads. The footer must contain a PhanLoaiKetQuaHocTap field, and a GhiChuTenHocPhan field
    ''' when symbols replace names, since neither is looked up with Contains.
    ''' </summary>
    Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To1(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal So_mon As Integer, ByVal Tu_mon As Integer, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String)
        Call TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        Dim Ky_hieu As String = ""
        Dim f As C1.C1Report.Field
        Dim cao_ten_mon, le_trai, cao, top_so_hoc_trinh, width As Double

        Dim str_ghi_chu_ten_hoc_phan As String
        Dim so_hoc_trinh, cao_so_hoc_trinh As Double
        Dim i_mon As Integer

        ' With no subject rows nothing is added, and the footer text is left as the template has
        ' it.
        If dtMonHoc.Rows.Count > 0 Then
            ' Le_trai is a template marker: its Left is the x position where the first subject
            ' column starts.
            If c1r.Fields.Contains("Le_trai") Then
                le_trai = c1r.Fields("Le_trai").Left
                cao = c1r.Fields("Le_trai").Height
            Else
                le_trai = 6034
                cao = 1335
            End If
            If c1r.Fields.Contains("Do_rong") Then
                width = c1r.Fields("Do_rong").Width / So_mon
                ' The credit row starts 5 twips below the bottom of the name row, which is
                ' cao_ten_mon.
                top_so_hoc_trinh = c1r.Fields("Do_rong").Top + 5
                cao_ten_mon = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    ' The credit row fills what is left of Le_trai's height below the name row;
                    ' e.g. Height 1335 and Do_rong.Top 885 give 450.
                    cao_so_hoc_trinh = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                    ' A Do_rong top lower than Le_trai's bottom would give a negative height, so
                    ' it is clamped to 0.
                    If cao_so_hoc_trinh < 0 Then cao_so_hoc_trinh = 0
                Else
                    cao_so_hoc_trinh = c1r.Fields("Do_rong").Top
                End If
            Else
                ' Built-in twip layout used when the template has no Do_rong marker: names occupy
                ' 0 to 885 and credits start at 915 with height 360.
                top_so_hoc_trinh = 915
                cao_so_hoc_trinh = 360
                ' e.g. So_mon = 5 gives width 2099, so starting from 6034 the columns begin at
                ' 6034, 8133, 10232 and so on.
                width = 10495 / So_mon
                cao_ten_mon = 885
            End If

            str_ghi_chu_ten_hoc_phan = ""
            ' The legend pairs each symbol with its full name, separated by tabs. It covers every
            ' subject row from 0, not only the range drawn below.
            str_ghi_chu_ten_hoc_phan = "Ghi chú tên học phần: " & vbCrLf


            For a_f As Integer = 0 To dtMonHoc.Rows.Count - 1
                str_ghi_chu_ten_hoc_phan += dtMonHoc.Rows(a_f).Item("Ky_hieu") & ": " & dtMonHoc.Rows(a_f).Item("Ten_mon") & vbTab
            Next
            ' So_mon is both the exclusive end index and the width divisor, so dtMonHoc needs at
            ' least So_mon rows. A Tu_mon above 0 draws fewer columns than widths reserved.
            For i_mon = Tu_mon To So_mon - 1

                so_hoc_trinh = dtMonHoc.Rows(i_mon).Item("So_hoc_trinh")
                ' Ky_hieu is the subject's data column name: ID_mon plus credits, with either
                ' decimal separator turned into an underscore. ID_mon 12 with 2.5 credits gives
                ' M12_2_5 under any culture. It must match a DataReport column, because the detail
                ' field evaluates it.
                Ky_hieu = "M" & dtMonHoc.Rows(i_mon).Item("ID_mon").ToString & "_" & so_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    If Hien_thi_ten_hp Then
                        ' Text starts 15 twips right of le_trai so it clears the 15-twip separator
                        ' drawn at the previous column's right edge.
                        f = .Fields.Add("2" & Ky_hieu, dtMonHoc.Rows(i_mon).Item("Ten_mon"), le_trai + 15, 0, width, cao_ten_mon)
                        f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                    Else
                        f = .Fields.Add("2" & Ky_hieu, dtMonHoc.Rows(i_mon).Item("Ky_hieu"), le_trai + 15, 0, width, cao_ten_mon)
                        f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                    End If
                    ' Fonts and direction are copied from the template's Ten_mon field so added
                    ' columns match it; otherwise bold 11pt Times New Roman, written downward.
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    Else
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 11
                        f.TextDirection = TextDirectionEnum.Down
                        f.Font.Bold = True
                    End If

                    ' Credit count sits under the name row, at top_so_hoc_trinh, with the same
                    ' width and alignment.
                    f = .Fields.Add("3" & Ky_hieu, dtMonHoc.Rows(i_mon).Item("So_hoc_trinh"), le_trai + 15, top_so_hoc_trinh, width, cao_so_hoc_trinh)
                    f.Align = C1.C1Report.FieldAlignEnum.RightMiddle

                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    Else
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 11
                        f.Font.Bold = True
                    End If

                    ' A 15-twip wide field with an upward slant and a solid black border renders
                    ' as a vertical line at the column's right edge, spanning the whole header.
                    ' The 1, 2 and 3 prefixes keep this subject's other field names different from
                    ' this one.
                    f = .Fields.Add(Ky_hieu, "", le_trai + width, 0, 15, .Height)
                    f.LineSlant = C1.C1Report.LineSlantEnum.Up
                    f.LineWidth = 15
                    f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f.BorderColor = System.Drawing.Color.Black
                End With


                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' Calculated with Ky_hieu as its expression, so each detail row shows that
                    ' row's value of the subject's column.
                    f = .Fields.Add("1" & Ky_hieu, Ky_hieu, le_trai + 15, 0, width, .Height)
                    f.Calculated = True
                    f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                    ' Marks take the font of the template's Ma_sv field when present, so they
                    ' match the student-code column.
                    If c1r.Fields.Contains("Ma_sv") Then
                        f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 12
                    End If

                    ' Detail separator, named by the subject's full name, continues the header
                    ' line through each row.
                    f = .Fields.Add(dtMonHoc.Rows(i_mon).Item("Ten_mon"), "", le_trai + width, 0, 15, .Height)
                    f.LineSlant = C1.C1Report.LineSlantEnum.Up
                    f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f.LineWidth = 15
                    f.BorderColor = System.Drawing.Color.Black
                End With

                ' Advancing by width makes the next column start exactly where this one's
                ' separator sits.
                le_trai += width
            Next

            With c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                ' The caller's classification text is prefixed with a fixed heading and a line
                ' break.
                .Fields("PhanLoaiKetQuaHocTap").Text = "Phân loại kết quả học tập:" & vbCrLf & PhanLoaiKetQuaHocTap

                ' The legend is only needed when the header shows symbols instead of full names.
                If Hien_thi_ten_hp = False Then
                    .Fields("GhiChuTenHocPhan").Text = str_ghi_chu_ten_hoc_phan
                End If
            End With

        End If

    End Sub
    ''' <summary>
    ''' Uses the same column layout as To1, with a wider default of 13380 twips starting at x = 0
    ''' and thinner 5-twip separators. It loops from Tu_mon to the last subject row while width is
    ''' still divided by So_mon. Hien_thi_TBCHT_thang_diem picks the Xep_loai text. No footer field
    ''' is filled here.
    ''' </summary>
    Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A4_To2(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal So_mon As Integer, ByVal Tu_mon As Integer, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, Optional ByVal Hien_thi_TBCHT_thang_diem As Integer = 0)
        Call TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        Dim Ky_hieu As String = ""
        Dim f As C1.C1Report.Field
        Dim cao_ten_mon, le_trai, cao, top_so_hoc_trinh, width As Double

        Dim str_ghi_chu_ten_hoc_phan As String
        Dim so_hoc_trinh, cao_so_hoc_trinh As Double
        Dim i_mon As Integer

        ' A zero value sets Xep_loai10 and any other value sets Xep_loai4; a template without
        ' Xep_loai is left unchanged.
        If c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then
            c1r.Fields("Xep_loai").Text = "Xep_loai10"
        ElseIf c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then
            c1r.Fields("Xep_loai").Text = "Xep_loai4"
        End If


        Ky_hieu = ""
        str_ghi_chu_ten_hoc_phan = ""
        If dtMonHoc.Rows.Count > 0 Then
            If c1r.Fields.Contains("Le_trai") Then
                le_trai = c1r.Fields("Le_trai").Left
                cao = c1r.Fields("Le_trai").Height
            Else
                le_trai = 0
                cao = 1335
            End If
            If c1r.Fields.Contains("Do_rong") Then
                width = c1r.Fields("Do_rong").Width / So_mon
                top_so_hoc_trinh = c1r.Fields("Do_rong").Top + 5
                cao_ten_mon = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    ' This difference is not clamped at zero, unlike the first A4 routine.
                    cao_so_hoc_trinh = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    cao_so_hoc_trinh = c1r.Fields("Do_rong").Top
                End If
            Else
                top_so_hoc_trinh = 915
                cao_so_hoc_trinh = 450
                ' e.g. So_mon = 6 gives columns of 2230 twips each.
                width = 13380 / So_mon
                cao_ten_mon = 885
            End If
            str_ghi_chu_ten_hoc_phan = "Ghi chú tên học phần: " & vbCrLf
            ' The loop bound is the row count, not So_mon, so every subject from Tu_mon onward
            ' gets a column.
            For i_mon = Tu_mon To dtMonHoc.Rows.Count - 1
                ' Here the legend gets one line per drawn subject, starting at Tu_mon.
                str_ghi_chu_ten_hoc_phan += dtMonHoc.Rows(i_mon).Item("Ky_hieu") & ": " & dtMonHoc.Rows(i_mon).Item("Ten_mon") & vbCrLf
                so_hoc_trinh = dtMonHoc.Rows(i_mon).Item("So_hoc_trinh")
                Ky_hieu = "M" & dtMonHoc.Rows(i_mon).Item("ID_mon").ToString & "_" & so_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    If Hien_thi_ten_hp Then
                        f = .Fields.Add("2" & Ky_hieu, dtMonHoc.Rows(i_mon).Item("Ten_mon"), le_trai + 15, 0, width, cao_ten_mon)
                        f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                    Else
                        f = .Fields.Add("2" & Ky_hieu, dtMonHoc.Rows(i_mon).Item("Ky_hieu"), le_trai + 15, 0, width, cao_ten_mon)
                        f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                    End If
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    Else
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 11
                        f.Font.Bold = True
                        f.TextDirection = TextDirectionEnum.Down
                    End If
                    f = .Fields.Add("3" & Ky_hieu, dtMonHoc.Rows(i_mon).Item("So_hoc_trinh"), le_trai + 15, top_so_hoc_trinh, width, cao_so_hoc_trinh)
                    f.Align = C1.C1Report.FieldAlignEnum.RightMiddle

                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    Else
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 11
                        f.Font.Bold = True
                    End If

                    ' The separator is 5 twips wide, but text still starts 15 twips past le_trai.
                    f = .Fields.Add(Ky_hieu, "", le_trai + width, 0, 5, .Height)
                    f.LineSlant = C1.C1Report.LineSlantEnum.Up
                    f.LineWidth = 5
                    f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f.BorderColor = System.Drawing.Color.Black
                End With
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' Same calculated binding as in the first A4 routine: the expression Ky_hieu
                    ' yields the row's mark for this subject.
                    f = .Fields.Add("1" & Ky_hieu, Ky_hieu, le_trai + 15, 0, width, .Height)
                    f.Calculated = True
                    f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 12
                    End If

                    ' Detail separator keeps its default line width, since only the header one
                    ' sets LineWidth.
                    f = .Fields.Add(dtMonHoc.Rows(i_mon).Item("Ten_mon"), "", le_trai + width, 0, 5, .Height)
                    f.LineSlant = C1.C1Report.LineSlantEnum.Up
                    f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f.BorderColor = System.Drawing.Color.Black
                End With
                le_trai += width
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                End With
            Next
        End If

    End Sub

    ''' <summary>
    ''' Lays out every subject row that has a matching data column with at least one non-empty
    ''' value. The width comes from Do_rong, or 14895 twips, divided by the total subject count.
    ''' Hien_thi_TBCHT_thang_diem picks the text of the TBCHT, TBCHTTK, Xep_loai and
    ''' Xep_loai_tich_luy fields, each changed only if the template has it.
    ''' </summary>
    Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A3(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, Optional ByVal Hien_thi_TBCHT_thang_diem As Integer = 0)
        ' Filtering a separate copy below leaves the view DataReport gives the report untouched.
        ' The copy is taken before the template is loaded.
        Dim dt_table As DataTable = DataReport.Table.Copy
        Call TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        Dim f As C1.C1Report.Field
        Dim cao_ten_mon, le_trai, cao, top_so_hoc_trinh, width As Double
        Dim So_mon As Integer
        Dim ma_mon As String
        Dim str_ghi_chu_ten_hoc_phan As String
        Dim so_hoc_trinh, cao_so_hoc_trinh As Double
        Dim i_mon As Integer

        ' A zero value selects TBCHT10, TBCHTTK and Xep_loai10. Any nonzero value selects TBCHT4,
        ' Xep_loai4 and Xep_loai_tich_luy. TBCHTTK and Xep_loai_tich_luy keep their template text
        ' under the other setting.
        If c1r.Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem = 0 Then
            c1r.Fields("TBCHT").Text = "TBCHT10"
        End If
        If c1r.Fields.Contains("TBCHTTK") And Hien_thi_TBCHT_thang_diem = 0 Then
            c1r.Fields("TBCHTTK").Text = "TBCHTTK"
        End If
        If c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then
            c1r.Fields("Xep_loai").Text = "Xep_loai10"
        End If
        If c1r.Fields.Contains("TBCHT") And Hien_thi_TBCHT_thang_diem <> 0 Then
            c1r.Fields("TBCHT").Text = "TBCHT4"
        End If

        If c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then
            c1r.Fields("Xep_loai").Text = "Xep_loai4"
        End If

        If c1r.Fields.Contains("Xep_loai_tich_luy") And Hien_thi_TBCHT_thang_diem <> 0 Then
            c1r.Fields("Xep_loai_tich_luy").Text = "Xep_loai_tich_luy"
        End If
        If dtMonHoc.Rows.Count > 0 Then
            ' So_mon counts every subject row, including ones skipped later for having no marks,
            ' and sets each column's share.
            So_mon = dtMonHoc.Rows.Count
            If c1r.Fields.Contains("Le_trai") Then
                le_trai = c1r.Fields("Le_trai").Left
                cao = c1r.Fields("Le_trai").Height
            Else
                le_trai = 6034
                cao = 1335
            End If
            If c1r.Fields.Contains("Do_rong") Then
                width = c1r.Fields("Do_rong").Width / So_mon
                top_so_hoc_trinh = c1r.Fields("Do_rong").Top + 5
                cao_ten_mon = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    ' No clamp here either, so Do_rong must sit within Le_trai's height for a
                    ' non-negative credit row.
                    cao_so_hoc_trinh = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    cao_so_hoc_trinh = c1r.Fields("Do_rong").Top
                End If
            Else
                top_so_hoc_trinh = 915
                cao_so_hoc_trinh = 450
                width = 14895 / So_mon
                cao_ten_mon = 885
            End If
            str_ghi_chu_ten_hoc_phan = ""
            ma_mon = ""
            str_ghi_chu_ten_hoc_phan = "Ghi chú tên học phần: " & vbCrLf
            For i_mon = 0 To dtMonHoc.Rows.Count - 1

                so_hoc_trinh = dtMonHoc.Rows(i_mon).Item("So_hoc_trinh")
                ma_mon = "M" & dtMonHoc.Rows(i_mon).Item("ID_mon").ToString & "_" & so_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                ' The guard is needed because a RowFilter naming a missing column throws, and
                ' subjects without a data column are simply skipped.
                If DataReport.Table.Columns.Contains(ma_mon) Then
                    ' Keeps rows whose mark for this subject is non-empty; null values fail the
                    ' comparison and are excluded too.
                    dt_table.DefaultView.RowFilter = ma_mon & "<>''"
                    ' Only subjects with at least one mark get a column and a legend entry, and
                    ' le_trai advances only for them, so drawn columns stay adjacent. E.g. with 10
                    ' subjects of which 2 are empty, 8 columns are drawn, each a tenth of the
                    ' width.
                    If dt_table.DefaultView.Count > 0 Then
                        str_ghi_chu_ten_hoc_phan += dtMonHoc.Rows(i_mon).Item("Ky_hieu") & ": " & dtMonHoc.Rows(i_mon).Item("Ten_mon") & vbTab
                        With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                            If Hien_thi_ten_hp Then
                                ' Unlike the A4 routines, text starts at le_trai itself, with no
                                ' 15-twip offset.
                                f = .Fields.Add("2" & ma_mon, dtMonHoc.Rows(i_mon).Item("Ten_mon"), le_trai, 0, width, cao_ten_mon)
                                f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                            Else
                                f = .Fields.Add("2" & ma_mon, dtMonHoc.Rows(i_mon).Item("Ky_hieu"), le_trai, 0, width, cao_ten_mon)
                                f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                            End If
                            If c1r.Fields.Contains("Ten_mon") Then
                                f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                            Else
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = 11
                                f.Font.Bold = True
                            End If
                            f = .Fields.Add("3" & ma_mon, dtMonHoc.Rows(i_mon).Item("So_hoc_trinh"), le_trai, top_so_hoc_trinh, width, cao_so_hoc_trinh)
                            f.Align = C1.C1Report.FieldAlignEnum.RightMiddle

                            If c1r.Fields.Contains("Ten_mon") Then
                                f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                            Else
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = 11
                                f.Font.Bold = True
                            End If

                            ' The header separator's height is cao, from Le_trai's height or 1335,
                            ' rather than the section height.
                            f = .Fields.Add(ma_mon, "", le_trai + width, 0, 15, cao)
                            f.LineSlant = C1.C1Report.LineSlantEnum.Up
                            f.LineWidth = 15
                            f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            f.BorderColor = System.Drawing.Color.Black
                        End With
                        With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                            ' Mark font size defaults to 11 here, against 12 in the A4 routines.
                            f = .Fields.Add("1" & ma_mon, ma_mon, le_trai, 0, width, .Height)
                            f.Calculated = True
                            f.Align = C1.C1Report.FieldAlignEnum.RightMiddle
                            If c1r.Fields.Contains("Ma_sv") Then
                                f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            Else
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = 11
                            End If

                            ' The detail separator has a fixed height of 340 twips.
                            f = .Fields.Add(dtMonHoc.Rows(i_mon).Item("Ten_mon"), "", le_trai + width, 0, 15, 340)
                            f.LineSlant = C1.C1Report.LineSlantEnum.Up
                            f.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            f.LineWidth = 15
                            f.BorderColor = System.Drawing.Color.Black
                        End With
                        le_trai += width
                    End If
                End If
            Next
            ' Both footer fields are optional here. The classification text is written exactly as
            ' given, without the heading the first A4 routine adds.
            With c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                If .Fields.Contains("PhanLoaiKetQuaHocTap") Then
                    .Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                End If
                If Hien_thi_ten_hp = False And .Fields.Contains("GhiChuTenHocPhan") Then
                    .Fields("GhiChuTenHocPhan").Text = str_ghi_chu_ten_hoc_phan
                End If

            End With
        End If
    End Sub



End Module
