' Lays out a landscape A3 term-summary report in a C1Report, one group of score columns per
' subject, with columns added only where dtDiemTH actually has the matching data column. After
' TaoBaoCaoMau builds the base report, a first pass over the subjects counts those columns (SoCot)
' so the score area width can be shared equally. A second pass, with the same column checks, adds
' page-header captions, subject titles and credit cells, plus detail cells bound to the data
' columns, each group closed by a narrow slanted-line field used as a separator. Last, the footer
' receives the classification text and, when only codes are shown, the subject-name legend.
Imports GarviLin.MarkCore.BLL.BaoCao
Imports GarviLin.MarkCore.BLL.Quanhuyen
Imports GarviLin.MarkCore.BLL.Category
Imports GarviLin.MarkCore.Entity.DonVi
Imports C1.C1Report
Imports System.Drawing

Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Hien_thi_ten_hp decides two things: whether subject titles show Ten_mon or Ky_hieu, and
    ''' whether the footer legend is written. Only checked entries of clsDiem.ThanhPhanDiem can
    ''' produce component columns.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer, ByVal clsDiem As GarviLin.MarkCore.Business.DiemTongHop, ByVal dtDiemTH As DataTable)
        ' All later lookups of template fields (Le_trai, Do_rong, Do_rong1, Ten_mon, Ma_sv, the
        ' footer fields) run against c1r after this call, and each falls back to fixed numbers or
        ' default fonts when the field is absent.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        Dim Cao_dau_trang As Double
        Dim GhiChuTenHocPhan As String = ""
        ' Double so that the width division below keeps fractions. Example: two subjects, each
        ' with an exam column and two checked components present, give 2 × (1 + 1 + 2) = 8.
        Dim SoCot As Double = 0
        For i As Integer = 0 To clsDiem.MonHoc.Count - 1
            Dim clsCTDT_CT As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
            ' Column names follow M<ID_mon>_<So_hoc_trinh>, its decimal mark as "_", e.g. ID_mon 12 with 3 credits gives
            ' "M12_3". Exam, practical and component columns append "_thi", "_thi_TH" or
            ' "_<ID_thanh_phan>".
            Dim FieldName_Mon As String = "M" & clsCTDT_CT.ID_mon.ToString & "_" & clsCTDT_CT.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
            ' A subject counts only if its average column exists; otherwise its exam and component
            ' columns are ignored too, and the second pass likewise gives it no header, detail
            ' cells or legend line.
            If dtDiemTH.Columns.Contains(FieldName_Mon) Then
                SoCot += 1
                If dtDiemTH.Columns.Contains(FieldName_Mon & "_thi") Then
                    SoCot += 1
                End If
                If dtDiemTH.Columns.Contains(FieldName_Mon & "_thi_TH") Then
                    SoCot += 1
                End If
                ' Only Checked components whose column exists are counted, the same test the
                ' placement loops use, so the counted widths match the cells actually added.
                For k As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                    If clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).Checked Then
                        If dtDiemTH.Columns.Contains(FieldName_Mon & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).ID_thanh_phan.ToString) Then
                            SoCot += 1
                        End If
                    End If
                Next
            End If
            clsCTDT_CT = Nothing
        Next

        GhiChuTenHocPhan = ""
        ' Each subject that gets columns appends a "Ky_hieu: Ten_mon" line below this heading in
        ' the second pass.
        GhiChuTenHocPhan = "Ghi chú tên học phần: " & vbCrLf
        ' With no subjects or no column counted, no columns are added, but the footer is still
        ' filled below.
        If clsDiem.MonHoc.Count > 0 And SoCot > 0 Then
            Dim LeftHeader As Double
            Dim Do_rong As Integer
            Dim TopRong As Double
            Dim top As Double
            Dim Rong_o_diem As Double
            Dim Cao_o_thanh_phan As Double
            Dim Cao_o_so_hoc_trinh As Double
            ' Le_trai's Left is the x where score columns begin, and its Height is taken as the
            ' full page-header height (Cao_dau_trang).
            If c1r.Fields.Contains("Le_trai") Then
                LeftHeader = c1r.Fields("Le_trai").Left
                Do_rong = CInt(c1r.Fields("Le_trai").Left)
                Cao_dau_trang = c1r.Fields("Le_trai").Height
            Else
                LeftHeader = 7178
                Do_rong = 7178
                Cao_dau_trang = 2100
            End If
            ' The Do_rong marker's Width is the whole score area, shared equally, e.g. 15765 / 9
            ' columns = 1751.67 per column.
            If c1r.Fields.Contains("Do_rong") Then
                Rong_o_diem = c1r.Fields("Do_rong").Width / SoCot
                ' TopRong is the y of the caption row for components, exam, practical and average,
                ' 5 units below the marker; top becomes the height of the subject-title block that
                ' starts at y 0.
                TopRong = c1r.Fields("Do_rong").Top + 5
                top = c1r.Fields("Do_rong").Top
            Else
                TopRong = 1155
                Rong_o_diem = 15765 / SoCot
                top = 885
            End If
            If c1r.Fields.Contains("Do_rong") And c1r.Fields.Contains("Do_rong1") Then
                ' Caption row height is the gap between the two markers, e.g. Do_rong at 885 and
                ' Do_rong1 at 1335 give 450.
                Cao_o_thanh_phan = c1r.Fields("Do_rong1").Top - c1r.Fields("Do_rong").Top
            Else
                Cao_o_thanh_phan = 450
            End If
            If c1r.Fields.Contains("Do_rong1") And c1r.Fields.Contains("Le_trai") Then
                ' The credits band fills the header below Do_rong1, e.g. header height 2100 with
                ' Do_rong1 at 1650 gives 450.
                Cao_o_so_hoc_trinh = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong1").Top
            Else
                Cao_o_so_hoc_trinh = 450
            End If
            ' Detail cells use this rounded width, e.g. 1751.67 becomes 1752, while header cells
            ' keep the fractional Rong_o_diem.
            Dim Rong_o_diem_int As Integer = CType(Rong_o_diem, Integer)
            ' Three cursors move right independently: LeftHeader for header cells, Do_rong_int for
            ' the subject-wide header blocks, and Do_rong for detail cells.
            Dim Do_rong_int As Integer = CType(LeftHeader, Integer)
            For i As Integer = 0 To clsDiem.MonHoc.Count - 1
                Dim clsCTDT_CT As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                Dim FieldName_Mon As String = "M" & clsCTDT_CT.ID_mon.ToString & "_" & clsCTDT_CT.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                If dtDiemTH.Columns.Contains(FieldName_Mon) Then
                    ' Rong_O sums the widths of this subject's columns and becomes the width of
                    ' its title and credits cells.
                    Dim Rong_O As Integer = 0
                    GhiChuTenHocPhan &= clsCTDT_CT.Ky_hieu & ": " & clsCTDT_CT.Ten_mon & vbCrLf
                    Dim ID_mon As Integer = clsCTDT_CT.ID_mon
                    Dim Ten_mon As String = clsCTDT_CT.Ten_mon.ToString
                    Dim So_hoc_trinh As Double = clsCTDT_CT.So_hoc_trinh
                    Dim f As Field
                    ' Header fields for this subject are added to the PageHeader section, so they
                    ' repeat on every page.
                    Dim s1 As Section = c1r.Sections.Item(SectionTypeEnum.PageHeader)
                    For k As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).Checked Then
                            Dim FieldName_ThanhPhanDiem As String = FieldName_Mon & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(FieldName_Mon & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).ID_thanh_phan.ToString) Then
                                ' Caption cell labelled with the component's Ky_hieu. Font falls
                                ' back to Times New Roman 7 bold unless a Ten_mon template field
                                ' supplies its font.
                                f = s1.Fields.Add(FieldName_ThanhPhanDiem, clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).Ky_hieu, LeftHeader, TopRong, Rong_o_diem, Cao_o_thanh_phan)
                                f.Align = FieldAlignEnum.RightMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = 7
                                f.Font.Bold = True
                                If c1r.Fields.Contains("Ten_mon") Then
                                    f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                    f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                    f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                End If
                                LeftHeader += Rong_o_diem
                                Rong_O += Rong_o_diem
                                ' The separator goes at the right edge of the caption just placed,
                                ' because LeftHeader was advanced first.
                                f = s1.Fields.Add("M" & ID_mon.ToString, "", LeftHeader, TopRong, 15, Cao_o_thanh_phan)
                                f.LineSlant = LineSlantEnum.Up
                                f.LineWidth = 15
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.BorderColor = Color.Black
                            End If
                        End If
                    Next
                    If dtDiemTH.Columns.Contains(FieldName_Mon & "_thi") Then
                        ' Exam caption. Here the separator is placed at LeftHeader + Rong_o_diem
                        ' before the cursor moves, which ends at the same x as in the component
                        ' loop.
                        f = s1.Fields.Add("2M" & ID_mon.ToString & "_thi", "Đ.thi", LeftHeader, TopRong, Rong_o_diem, Cao_o_thanh_phan)
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        f.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") Then
                            f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        Rong_O += Rong_o_diem

                        f = s1.Fields.Add("M" & ID_mon.ToString & "_thi", "", LeftHeader + Rong_o_diem, TopRong, 15, Cao_o_thanh_phan)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        LeftHeader += Rong_o_diem
                    End If
                    If dtDiemTH.Columns.Contains(FieldName_Mon & "_thi_TH") Then
                        ' Practical caption, built the same way as the exam caption.
                        f = s1.Fields.Add("2M" & ID_mon.ToString & "_thi_TH", "Đ.TH", LeftHeader, TopRong, Rong_o_diem, Cao_o_thanh_phan)
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        f.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") Then
                            f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        Rong_O += Rong_o_diem

                        f = s1.Fields.Add("M" & ID_mon.ToString & "_thi_TH", "", LeftHeader + Rong_o_diem, TopRong, 15, Cao_o_thanh_phan)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        LeftHeader += Rong_o_diem
                    End If
                    ' Average header does not advance LeftHeader yet. The rules below rely on that
                    ' and add Rong_o_diem themselves, and the cursor moves on after the subject
                    ' block.
                    f = s1.Fields.Add("2M" & ID_mon.ToString, "TBC", LeftHeader, TopRong, Rong_o_diem, Cao_o_thanh_phan)
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If
                    Rong_O += Rong_o_diem

                    ' Subject title spanning all of this subject's columns from the block cursor
                    ' at y 0, with height top. CanGrow lets a long name enlarge the cell, and the
                    ' template's TextDirection allows vertical text.
                    f = s1.Fields.Add("2M" & ID_mon.ToString, If(Hien_thi_ten_hp, Ten_mon, clsCTDT_CT.Ky_hieu), Do_rong_int, 0, Rong_O, top)
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = True

                    f.CanGrow = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        f.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    End If

                    ' Full-height separator at the subject's right edge. The average caption has
                    ' not advanced LeftHeader yet, so its right edge is LeftHeader + Rong_o_diem.
                    f = s1.Fields.Add("M" & ID_mon.ToString, "", LeftHeader + Rong_o_diem, 0, 15, Cao_dau_trang)
                    f.LineSlant = LineSlantEnum.Up
                    f.LineWidth = 15
                    f.BorderStyle = BorderStyleEnum.Solid
                    f.BorderColor = Color.Black

                    ' Credits cell in the bottom band across the whole subject, e.g. y = 2100 −
                    ' 450 = 1650 with height 450.
                    f = s1.Fields.Add("3M" & ID_mon.ToString, So_hoc_trinh, Do_rong_int, Cao_dau_trang - Cao_o_so_hoc_trinh, Rong_O, Cao_o_so_hoc_trinh)
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = True
                    If c1r.Fields.Contains("Ten_mon") Then
                        f.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        f.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        f.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If

                    f = s1.Fields.Add("M" & ID_mon.ToString, "", LeftHeader + Rong_o_diem, 0, 15, Cao_o_so_hoc_trinh)
                    f.LineSlant = LineSlantEnum.Up
                    f.LineWidth = 15
                    f.BorderStyle = BorderStyleEnum.Solid
                    f.BorderColor = Color.Black
                    ' Both header cursors now stand at the subject's right edge: LeftHeader after
                    ' the average column, and Do_rong_int by adding the full block width Rong_O.
                    LeftHeader += Rong_o_diem
                    Do_rong_int += Rong_O
                    s1 = Nothing
                    ' Detail fields repeat once per data row, so each one fills the section
                    ' height.
                    Dim s As Section = c1r.Sections.Item(SectionTypeEnum.Detail)
                    For k As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).Checked Then
                            Dim FieldName_ThanhPhanDiem As String = FieldName_Mon & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(k).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(FieldName_ThanhPhanDiem) Then
                                ' Calculated = True makes C1Report evaluate the text, here the
                                ' column name, as an expression, so each row shows that column's
                                ' value. The +30 offset keeps the value clear of the separator on
                                ' its left.
                                f = s.Fields.Add(FieldName_ThanhPhanDiem, FieldName_ThanhPhanDiem, Do_rong + 30, 0, Rong_o_diem_int, s.Height)
                                f.Align = FieldAlignEnum.RightMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = 7
                                f.Calculated = True
                                ' The Ma_sv template field supplies the detail font when present;
                                ' otherwise Times New Roman 7 is used.
                                If c1r.Fields.Contains("Ma_sv") Then
                                    f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                    f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                                    f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                                End If
                                ' The detail cursor moves by the integer width, then the separator
                                ' is placed at the new position.
                                Do_rong += Rong_o_diem_int
                                f = s.Fields.Add("M" & ID_mon.ToString, "", Do_rong, 0, 15, s.Height)
                                f.LineSlant = LineSlantEnum.Up
                                f.LineWidth = 15
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.BorderColor = Color.Black
                            End If
                        End If
                    Next

                    If dtDiemTH.Columns.Contains(FieldName_Mon & "_thi") Then
                        ' The exam, practical and average detail cells all take the name "1" &
                        ' FieldName_Mon. Their expressions differ, though: the exam column here,
                        ' the practical column next, then the average column.
                        f = s.Fields.Add("1" & FieldName_Mon, FieldName_Mon & "_thi", Do_rong + 30, 0, Rong_o_diem_int, s.Height)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") Then
                            f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If
                        Do_rong += Rong_o_diem_int
                        ' The separator is placed after the cursor has moved, so it sits at the
                        ' cell's right edge.
                        f = s.Fields.Add(FieldName_Mon & "_thi", "", Do_rong, 0, 15, s.Height)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black
                    End If
                    If dtDiemTH.Columns.Contains(FieldName_Mon & "_thi_TH") Then
                        ' Practical score cell, bound to the "_thi_TH" column and laid out like
                        ' the exam cell.
                        f = s.Fields.Add("1" & FieldName_Mon, FieldName_Mon & "_thi_TH", Do_rong + 30, 0, Rong_o_diem_int, s.Height)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.RightMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") Then
                            f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If
                        Do_rong += Rong_o_diem_int
                        f = s.Fields.Add(FieldName_Mon & "_thi_TH", "", Do_rong, 0, 15, s.Height)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black
                    End If
                    ' Average cell, bound to the subject's base column. Bold is set off here
                    ' unless the Ma_sv template says otherwise.
                    f = s.Fields.Add("1" & FieldName_Mon, FieldName_Mon, Do_rong + 30, 0, Rong_o_diem_int, s.Height)
                    f.Calculated = True
                    f.Align = FieldAlignEnum.RightMiddle
                    f.Font.Name = "Times New Roman"
                    f.Font.Size = 7
                    f.Font.Bold = False
                    If c1r.Fields.Contains("Ma_sv") Then
                        f.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        f.Font.Size = c1r.Fields("Ma_sv").Font.Size
                        f.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                    End If
                    ' Rule is placed before the cursor moves, hence Do_rong + Rong_o_diem_int.
                    f = s.Fields.Add(Ten_mon, "", Do_rong + Rong_o_diem_int, 0, 15, s.Height)
                    f.LineSlant = LineSlantEnum.Up
                    f.BorderStyle = BorderStyleEnum.Solid
                    f.LineWidth = 15
                    f.BorderColor = Color.Black
                    ' Detail cursor moves past the average column, so the next subject's cells
                    ' start at the separator just drawn.
                    Do_rong += Rong_o_diem_int

                    s = Nothing
                End If
                clsCTDT_CT = Nothing
            Next
        End If

        ' The footer runs even when no columns were added, so the classification text is always
        ' set when its field exists.
        Dim sf As Section = c1r.Sections.Item(SectionTypeEnum.Footer)
        ' The existence check uses the report-wide field collection, but the write goes through
        ' the footer section, so these fields are expected to sit in the Footer section.
        If c1r.Fields.Contains("PhanLoaiKetQuaHocTap") Then
            sf.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
        End If
        If c1r.Fields.Contains("GhiChuTenHocPhan") Then
            ' The legend is written only when headers show codes; with full names shown, the
            ' footer field keeps whatever text it already had.
            If Hien_thi_ten_hp = False Then
                sf.Fields("GhiChuTenHocPhan").Text = GhiChuTenHocPhan
            End If
        End If
        sf = Nothing
    End Sub
End Module
