' Builds two landscape A3 grade-summary layouts for a C1Report, one column block per course, on
' top of the template that TaoBaoCaoMau prepares. Each public sub makes two passes over the same
' range of course indexes in clsDiem.MonHoc. The first pass counts the columns to be drawn, so
' that a fixed 15765-twip band starting at x = 7178 can be split evenly. The second pass appends
' header labels to the PageHeader section and calculated value fields to the Detail section, then
' writes the course-name note and the classification text into Footer fields. The two subs differ
' only in which indexes they cover.
Imports C1.C1Report
Imports GarviLin.Client
Imports GarviLin.MarkCore.Entity
Imports GarviLin.MarkCore.Business
Partial Module mdlBaoCaoTongHop

    ''' <summary>
    ''' Page geometry is in twips at 567 per centimetre, so 11907 / 567 = 21 cm and 23814 / 567 = 42
    ''' cm; the A3 width reuses the A4 height.
    ''' </summary>
    Private Const gDonvi_do As Double = 567
    Private Const gPointToCm As Double = 28.3
    Private Const PageWidthA4 As Double = 11907
    Private Const PageHeightA4 As Double = 16839.899999999998
    Private Const PageWidthA3 As Double = PageHeightA4
    Private Const PageHeightA3 As Double = 23814

    ''' <summary>
    ''' Lays out the columns for the courses strictly between Tu_mon and So_mon, leaving out both
    ''' end indexes. A course appears only if dtDiemTH has its "M" + ID_mon column. Each of its
    ''' score components appears only if the matching "T_" + ID_mon + "_" + ID_thanh_phan column
    ''' exists.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To2(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As System.Data.DataView, _
                            ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer, _
                            ByVal clsDiem As DiemTongHop, ByVal So_mon As Integer, _
                            ByVal Tu_mon As Integer, ByVal dtDiemTH As System.Data.DataTable)
        ' The shared template call comes first. Every field added below is appended to the
        ' PageHeader, Detail and Footer sections of c1r as they stand after this call.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")


        ' TongSoTP is a Double while TongTP is an Integer. The sum at the end of the count is
        ' converted when it is added to TongTP.
        Dim TongSoTP As Double = 0
        Dim SoMon As Integer
        Dim TongTP As Integer
        Const FontSize As Integer = 10

        SoMon = 0
        TongTP = 0
        ' This counting pass must use the same range and the same column-name tests as the layout
        ' loop, so that TongTP equals the number of columns drawn. A course with no M column is
        ' skipped by the layout, so its components are not counted.
        For i As Integer = Tu_mon + 1 To So_mon - 1
            With clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                    If dtDiemTH.Columns.Contains("T_" & .ID_mon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString()) And dtDiemTH.Columns.Contains("M" & .ID_mon.ToString()) Then
                        TongSoTP += 1
                    End If
                Next
                If dtDiemTH.Columns.Contains("M" & .ID_mon.ToString()) Then
                    SoMon += 1
                End If
            End With
        Next

        ' Each drawn course contributes its component columns plus three fixed columns (TBKT, THI,
        ' TBMH). For example, 3 courses with 1 component each give 3 + 3 × 3 = 12 columns.
        TongTP += TongSoTP + (SoMon * 3)

        ' TongTP > 0 keeps the division below from dividing by zero. When no course in range has
        ' an M column, no columns are added and the Footer fields are left untouched.
        If clsDiem.MonHoc.Count > 0 And TongTP > 0 Then
            ' Header and detail columns share one width, 15765 / TongTP rounded by CInt, so each
            ' label sits over its data. With 20 columns, 788.25 rounds to 788, and 20 × 788 =
            ' 15760.
            Dim max_TT_1 As Integer
            Dim max_TT_3 As Integer

            Dim LeftPos_3 As Integer
            Dim LeftPos_1 As Integer
            Dim LeftPos_2 As Integer

            'Số cột
            max_TT_1 = CInt(15765 / TongTP)
            ' All three cursors start at 7178, so the header labels, course titles and detail
            ' values share one left edge. The full band ends near 7178 + 15765 = 22943, inside the
            ' 23814-twip landscape width.
            LeftPos_1 = 7178
            LeftPos_2 = 7178

            ' This must stay equal to max_TT_1, otherwise the detail values drift away from their
            ' header labels.
            max_TT_3 = CInt(15765 / TongTP)
            LeftPos_3 = 7178

            Dim f As Field

            'Ghi chu
            Dim SoLuongDong As Integer
            Dim IDMon As Integer
            Dim TenMon_Chu As String 'danh dau T, chi xet ten mon
            Dim SoTinChi As Double
            Dim GhiChuTenHocPhan As String
            GhiChuTenHocPhan = ""
            ' Holds one "Ky_hieu: Ten_mon" line per drawn course, appended in loop order.
            GhiChuTenHocPhan = "Ghi chú tên học phần: " & vbCrLf
            ' Uses the same index range as the counting pass. A different range would make the
            ' column widths disagree with the number of columns drawn.
            For Hoc_Phan As Integer = Tu_mon + 1 To So_mon - 1
                With clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(Hoc_Phan)
                    ' A course without its M column is skipped entirely: no header, no detail
                    ' fields and no note line.
                    If dtDiemTH.Columns.Contains("M" & .ID_mon.ToString) = True Then

                        ' SoLuongDong collects the total width of this course's columns, which
                        ' later sizes the title and credit cells that span the block.
                        SoLuongDong = 0
                        GhiChuTenHocPhan += .Ky_hieu & ": " & .Ten_mon & vbCrLf
                        IDMon = .ID_mon
                        TenMon_Chu = .Ten_mon.ToString
                        SoTinChi = .So_hoc_trinh

                        ' Header rows by y position: course title from 0 to 1170, component and
                        ' fixed labels from 1155 to 1680, credits from 1665 to 2100.
                        Dim s As Section = c1r.Sections(SectionTypeEnum.PageHeader)
                        For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                            If dtDiemTH.Columns.Contains("T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString()) Then
                                ' The label text is the component's Ky_hieu, and the field sits at
                                ' the current LeftPos_1 with the shared column width.
                                f = s.Fields.Add("2T_" & IDMon.ToString(), clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).Ky_hieu, LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                                f.Align = FieldAlignEnum.CenterMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = FontSize - 2
                                f.Font.Bold = False

                                SoLuongDong += max_TT_1

                                'Gạch chéo
                                f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0.75 * 1540, 15, 0.5 * 1050)
                                f.LineSlant = LineSlantEnum.Up
                                f.LineWidth = 15
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.BorderColor = Color.Black

                                ' LeftPos_1 advances only for components that exist as columns,
                                ' matching the condition used in the counting pass.
                                LeftPos_1 = LeftPos_1 + max_TT_1
                            End If
                        Next
                        ' The three fixed labels always follow the components, in the order TBKT,
                        ' THI, TBMH. The detail fields below use the same order.
                        f = s.Fields.Add("2T" & IDMon.ToString(), "TBKT", LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False
                        SoLuongDong += max_TT_1

                        'Gạch chéo
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0.75 * 1540, 15, 0.5 * 1050)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        LeftPos_1 = LeftPos_1 + max_TT_1

                        f = s.Fields.Add("2M" & IDMon.ToString(), "THI", LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False
                        SoLuongDong += max_TT_1

                        'Gạch chéo
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0.75 * 1540, 15, 0.5 * 1050)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        LeftPos_1 = LeftPos_1 + max_TT_1

                        ' LeftPos_1 is not advanced after this label, so the rules below use
                        ' LeftPos_1 + max_TT_1 to reach the right edge of the whole course block.
                        f = s.Fields.Add("2M" & IDMon.ToString(), "TBMH", LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False
                        SoLuongDong += max_TT_1

                        ' LeftPos_2 stayed at the block's left edge while LeftPos_1 walked across
                        ' it. The title therefore spans exactly SoLuongDong and may grow taller to
                        ' fit a long name.
                        f = s.Fields.Add("2M" & IDMon.ToString(), TenMon_Chu, LeftPos_2, 0, SoLuongDong, 0.75 * 1560)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 1
                        f.Font.Bold = True
                        f.CanGrow = True

                        'Gạch chéo - Tên môn học
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0, 15, 2100)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black

                        ' The credit value is passed straight from So_hoc_trinh as the field text,
                        ' in a cell as wide as the course block.
                        f = s.Fields.Add("3M" & IDMon.ToString(), SoTinChi, LeftPos_2, 1665, SoLuongDong, 435)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 1
                        f.Font.Bold = True

                        'Gạch chéo - So tin chi
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0, 15, 0.75 * 1560)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black

                        ' After this step both cursors point at the next block. LeftPos_1 has
                        ' moved (components + 3) × max_TT_1, which is exactly SoLuongDong.
                        LeftPos_1 = LeftPos_1 + max_TT_1
                        LeftPos_2 = LeftPos_2 + SoLuongDong

                        s = Nothing

                        ' The detail fields repeat the header column order. LeftPos_3 advances by
                        ' max_TT_3 per column, so each value lines up under its label.
                        Dim sd As Section = c1r.Sections(SectionTypeEnum.Detail)
                        For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                            If dtDiemTH.Columns.Contains("T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString()) Then
                                ' Calculated is True, so the text "T_<mon>_<thanh_phan>" is
                                ' evaluated per record as an expression naming the data column.
                                ' The +30 offset keeps the value clear of the left rule.
                                f = sd.Fields.Add("1T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString(), "T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString(), LeftPos_3 + 30, 0, max_TT_3, 340)
                                f.Calculated = True
                                f.Align = FieldAlignEnum.CenterMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = FontSize - 2
                                LeftPos_3 += max_TT_3

                                'Gạch chéo
                                f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3, 0, 15, 340)
                                f.LineSlant = LineSlantEnum.Up
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.LineWidth = 15
                                f.BorderColor = Color.Black
                            End If
                        Next
                        ' The TBKT column shows the expression "T<mon>_TBCBP". The THI and TBMH
                        ' columns use "T<mon>Thi" and "M<mon>" in turn.
                        f = sd.Fields.Add("1M" & IDMon.ToString(), "T" & IDMon.ToString() & "_TBCBP", LeftPos_3 + 30, 0, max_TT_3, 340)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        LeftPos_3 += max_TT_3

                        'Gạch chéo - THI
                        f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3, 0, 15, 340)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black

                        f = sd.Fields.Add("1M" & IDMon.ToString(), "T" & IDMon.ToString() & "Thi", LeftPos_3 + 30, 0, max_TT_3, 340)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        LeftPos_3 += max_TT_3

                        'Gạch chéo - TBM
                        f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3, 0, 15, 340)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black

                        f = sd.Fields.Add("1M" & IDMon.ToString(), "M" & IDMon.ToString(), LeftPos_3 + 30, 0, max_TT_3, 340)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False

                        'Gạch chéo
                        f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3 + max_TT_3, 0, 15, 340)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black
                        LeftPos_3 += max_TT_3

                        sd = Nothing
                    End If

                    ' This runs on every loop pass, including courses without an M column, so the
                    ' Footer is rewritten once per index.
                    Dim secPhanLoaiKetQuaHocTap As Section = c1r.Sections(SectionTypeEnum.Footer)
                    ' The classification field is filled only if the template contains it.
                    If secPhanLoaiKetQuaHocTap.Fields.Contains("PhanLoaiKetQuaHocTap") = True Then
                        secPhanLoaiKetQuaHocTap.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                    End If
                    If Hien_thi_ten_hp = False Then
                        ' Writing the growing note on every pass leaves the Footer holding the
                        ' complete list after the last index.
                        secPhanLoaiKetQuaHocTap.Fields("GhiChuTenHocPhan").Text = GhiChuTenHocPhan
                    End If
                    secPhanLoaiKetQuaHocTap = Nothing
                End With
            Next
        End If

    End Sub
    ''' <summary>
    ''' Same layout as the To2 variant, but the counting and layout loops both run from Tu_mon
    ''' through So_mon, including both end indexes. Every index in that range must be valid for
    ''' ChuongTrinhDaoTaoChiTiet.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh_A3_Ngang_DayDu_To1(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As System.Data.DataView, _
                            ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer, _
                            ByVal clsDiem As DiemTongHop, ByVal So_mon As Integer, _
                            ByVal Tu_mon As Integer, ByVal dtDiemTH As System.Data.DataTable)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")


        Dim TongSoTP As Double = 0
        Dim SoMon As Integer
        Dim TongTP As Integer
        Const FontSize As Integer = 10

        SoMon = 0
        TongTP = 0
        ' This inclusive range must match the layout loop below. Any course it counts but the
        ' layout skips, or the reverse, changes the shared column width.
        For i As Integer = Tu_mon To So_mon
            With clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(i)
                For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                    If dtDiemTH.Columns.Contains("T_" & .ID_mon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString()) And dtDiemTH.Columns.Contains("M" & .ID_mon.ToString()) Then
                        TongSoTP += 1
                    End If
                Next
                If dtDiemTH.Columns.Contains("M" & .ID_mon.ToString()) Then
                    SoMon += 1
                End If
            End With
        Next

        ' With 2 drawn courses having 4 and 2 components, TongTP = 6 + 2 × 3 = 12.
        TongTP += TongSoTP + (SoMon * 3)

        ' The same guard as in the To2 variant: nothing is added when no column qualifies, which
        ' also avoids a zero divisor.
        If clsDiem.MonHoc.Count > 0 And TongTP > 0 Then
            Dim max_TT_1 As Integer
            Dim max_TT_3 As Integer

            Dim LeftPos_3 As Integer
            Dim LeftPos_1 As Integer
            Dim LeftPos_2 As Integer

            'Số cột
            max_TT_1 = CInt(15765 / TongTP)
            LeftPos_1 = 7178
            LeftPos_2 = 7178

            max_TT_3 = CInt(15765 / TongTP)
            LeftPos_3 = 7178

            Dim f As Field

            'Ghi chu
            Dim SoLuongDong As Integer
            Dim IDMon As Integer
            Dim TenMon_Chu As String 'danh dau T, chi xet ten mon
            Dim SoTinChi As Double
            Dim GhiChuTenHocPhan As String
            GhiChuTenHocPhan = ""
            GhiChuTenHocPhan = "Ghi chú tên học phần: " & vbCrLf
            ' The layout pass walks the same inclusive range as the counting pass above.
            For Hoc_Phan As Integer = Tu_mon To So_mon
                With clsDiem.MonHoc.ChuongTrinhDaoTaoChiTiet(Hoc_Phan)
                    If dtDiemTH.Columns.Contains("M" & .ID_mon.ToString) = True Then

                        ' The width accumulator is reset per course, since the title and credit
                        ' cells span only this course's block.
                        SoLuongDong = 0
                        GhiChuTenHocPhan += .Ky_hieu & ": " & .Ten_mon & vbCrLf
                        IDMon = .ID_mon
                        TenMon_Chu = .Ten_mon.ToString
                        SoTinChi = .So_hoc_trinh

                        Dim s As Section = c1r.Sections(SectionTypeEnum.PageHeader)
                        For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                            If dtDiemTH.Columns.Contains("T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString()) Then
                                ' Component labels come from the components in the order they
                                ' appear in ThanhPhanDiem, filtered by column existence in
                                ' dtDiemTH.
                                f = s.Fields.Add("2T_" & IDMon.ToString(), clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).Ky_hieu, LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                                f.Align = FieldAlignEnum.CenterMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = FontSize - 2
                                f.Font.Bold = False

                                SoLuongDong += max_TT_1

                                'Gạch chéo
                                f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0.75 * 1540, 15, 0.5 * 1050)
                                f.LineSlant = LineSlantEnum.Up
                                f.LineWidth = 15
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.BorderColor = Color.Black

                                LeftPos_1 = LeftPos_1 + max_TT_1
                            End If
                        Next
                        ' The fixed labels are placed after the components, each consuming one
                        ' max_TT_1 slot and adding it to SoLuongDong.
                        f = s.Fields.Add("2T" & IDMon.ToString(), "TBKT", LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False
                        SoLuongDong += max_TT_1

                        'Gạch chéo
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0.75 * 1540, 15, 0.5 * 1050)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        LeftPos_1 = LeftPos_1 + max_TT_1

                        f = s.Fields.Add("2M" & IDMon.ToString(), "THI", LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False
                        SoLuongDong += max_TT_1

                        'Gạch chéo
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0.75 * 1540, 15, 0.5 * 1050)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black
                        LeftPos_1 = LeftPos_1 + max_TT_1

                        f = s.Fields.Add("2M" & IDMon.ToString(), "TBMH", LeftPos_1, 0.75 * 1540, max_TT_1, 0.5 * 1050)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False
                        SoLuongDong += max_TT_1

                        ' The title starts at LeftPos_2, the block's left edge, and is SoLuongDong
                        ' wide, so it covers every label placed for this course.
                        f = s.Fields.Add("2M" & IDMon.ToString(), TenMon_Chu, LeftPos_2, 0, SoLuongDong, 0.75 * 1560)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 1
                        f.Font.Bold = True
                        f.CanGrow = True

                        'Gạch chéo - Tên môn học
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0, 15, 2100)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black

                        f = s.Fields.Add("3M" & IDMon.ToString(), SoTinChi, LeftPos_2, 1665, SoLuongDong, 435)
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 1
                        f.Font.Bold = True

                        'Gạch chéo - So tin chi
                        f = s.Fields.Add("M" & IDMon.ToString(), "", LeftPos_1 + max_TT_1, 0, 15, 0.75 * 1560)
                        f.LineSlant = LineSlantEnum.Up
                        f.LineWidth = 15
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.BorderColor = Color.Black

                        ' Both cursors move to the same next-block position; SoLuongDong equals
                        ' the distance LeftPos_1 has walked for this course.
                        LeftPos_1 = LeftPos_1 + max_TT_1
                        LeftPos_2 = LeftPos_2 + SoLuongDong

                        s = Nothing

                        Dim sd As Section = c1r.Sections(SectionTypeEnum.Detail)
                        For j As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                            If dtDiemTH.Columns.Contains("T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString()) Then
                                ' The expression text is the data column name, evaluated per
                                ' detail record because Calculated is True.
                                f = sd.Fields.Add("1T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString(), "T_" & IDMon.ToString() & "_" & clsDiem.ThanhPhanDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString(), LeftPos_3 + 30, 0, max_TT_3, 340)
                                f.Calculated = True
                                f.Align = FieldAlignEnum.CenterMiddle
                                f.Font.Name = "Times New Roman"
                                f.Font.Size = FontSize - 2
                                LeftPos_3 += max_TT_3

                                'Gạch chéo
                                f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3, 0, 15, 340)
                                f.LineSlant = LineSlantEnum.Up
                                f.BorderStyle = BorderStyleEnum.Solid
                                f.LineWidth = 15
                                f.BorderColor = Color.Black
                            End If
                        Next
                        ' The three fixed value columns bind to "T<mon>_TBCBP", "T<mon>Thi" and
                        ' "M<mon>", each advancing LeftPos_3 by one slot.
                        f = sd.Fields.Add("1M" & IDMon.ToString(), "T" & IDMon.ToString() & "_TBCBP", LeftPos_3 + 30, 0, max_TT_3, 340)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        LeftPos_3 += max_TT_3

                        'Gạch chéo - THI
                        f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3, 0, 15, 340)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black

                        f = sd.Fields.Add("1M" & IDMon.ToString(), "T" & IDMon.ToString() & "Thi", LeftPos_3 + 30, 0, max_TT_3, 340)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        LeftPos_3 += max_TT_3

                        'Gạch chéo - TBM
                        f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3, 0, 15, 340)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black

                        f = sd.Fields.Add("1M" & IDMon.ToString(), "M" & IDMon.ToString(), LeftPos_3 + 30, 0, max_TT_3, 340)
                        f.Calculated = True
                        f.Align = FieldAlignEnum.CenterMiddle
                        f.Font.Name = "Times New Roman"
                        f.Font.Size = FontSize - 2
                        f.Font.Bold = False

                        'Gạch chéo
                        f = sd.Fields.Add(TenMon_Chu, "", LeftPos_3 + max_TT_3, 0, 15, 340)
                        f.LineSlant = LineSlantEnum.Up
                        f.BorderStyle = BorderStyleEnum.Solid
                        f.LineWidth = 15
                        f.BorderColor = Color.Black
                        LeftPos_3 += max_TT_3

                        sd = Nothing
                    End If

                    ' The Footer is updated on every pass, including indexes whose course has no M
                    ' column.
                    Dim secPhanLoaiKetQuaHocTap As Section = c1r.Sections(SectionTypeEnum.Footer)
                    If secPhanLoaiKetQuaHocTap.Fields.Contains("PhanLoaiKetQuaHocTap") = True Then
                        secPhanLoaiKetQuaHocTap.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                    End If
                    If Hien_thi_ten_hp = False Then
                        ' When course names are hidden, the note written here grows pass by pass
                        ' and ends as the full list.
                        secPhanLoaiKetQuaHocTap.Fields("GhiChuTenHocPhan").Text = GhiChuTenHocPhan
                    End If
                    secPhanLoaiKetQuaHocTap = Nothing
                End With
            Next
        End If

    End Sub

End Module
