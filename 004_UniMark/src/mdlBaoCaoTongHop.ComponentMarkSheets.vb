' Adds one score column for each row of the component table dtTP to a C1Report mark sheet at run
' time. Each procedure first calls TaoBaoCaoMau. It then reads the optional fields Le_trai and
' Do_rong to get the starting x position, the total width and the header geometry, and falls back
' to fixed numbers when either is absent. For each row it adds a bold header label and a slanted
' divider to the page header, plus a calculated value cell and a divider to the detail section,
' then moves right by one column width. The grouped variants also draw a band of group labels
' above the component headers. They track the current group's start and width across iterations
' and emit one label per contiguous run of equal Nhom_thanh_phan, so rows of a group must be
' adjacent in dtTP to get a single label.
Partial Module mdlBaoCaoTongHop
    ''' <summary>
    ''' Ungrouped layout with 12-point fonts and fallbacks 5415 (left), 3750 (total width), 405
    ''' (header top) and 410 (header height). It reads the dtTP columns ID_thanh_phan, Ky_hieu and
    ''' Ten_thanh_phan.
    ''' </summary>
    Sub TaoBaoCaoBangDiemQuaTrinhBienDongA4Ngang(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)
        ' TaoBaoCaoMau runs before the lookups below, so the Le_trai and Do_rong checks see the
        ' report's fields as they stand after that call.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        ' When dtTP is empty, only the base report is built. This guard also keeps the divisions
        ' by Rows.Count below from dividing by zero.
        If dtTP.Rows.Count > 0 Then
            Dim le_trai As Double
            If c1r.Fields.Contains("Le_trai") Then le_trai = c1r.Fields("Le_trai").Left Else le_trai = 5415
            Dim do_rong_tp As Double
            Dim top_TP As Double
            Dim top_line As Double
            If c1r.Fields.Contains("Do_rong") Then
                ' The total width is split evenly, so every column has the same width. For
                ' example, 3750 across 5 components gives 750 per column.
                do_rong_tp = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                top_TP = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    ' Header cells run from Do_rong's Top down to Le_trai's Height. For example, a
                    ' Height of 810 and a Top of 405 give cells 405 tall, which end at 810.
                    top_line = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    ' Without Le_trai, the cell height equals Do_rong's Top offset.
                    top_line = c1r.Fields("Do_rong").Top
                End If
            Else
                top_TP = 405
                top_line = 410
                do_rong_tp = 3750 / dtTP.Rows.Count
            End If
            Dim iTP As Integer
            Dim f1 As C1.C1Report.Field
            ' Each pass places its fields at the current le_trai and advances it at the end.
            ' Columns therefore appear left to right in dtTP row order.
            For iTP = 0 To dtTP.Rows.Count - 1
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' The header label is inset 15 from the column's left edge and shows Ky_hieu.
                    ' The "2TP" prefix keeps its name apart from the detail cell "1TP" plus the
                    ' same ID.
                    f1 = .Fields.Add("2TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, dtTP.Rows(iTP).Item("Ky_hieu"), le_trai + 15, top_TP, do_rong_tp, top_line)
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 12
                    f1.Font.Bold = True
                    ' This 5-wide field with a downward slant sits at the column's right edge and
                    ' draws the separator line. Its name is the row's Ky_hieu value.
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ky_hieu"), "", le_trai + do_rong_tp, top_TP, 5, top_line)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.LineWidth = 5
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.Detail)
                    ' Because Calculated is set, the text "TP" plus the ID is evaluated as an
                    ' expression. The data source must therefore expose a field with that name,
                    ' for example TP7 for component ID 7. The cell height follows the detail
                    ' section.
                    f1 = .Fields.Add("1TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, "TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, le_trai + 15, 0, do_rong_tp, .Height)
                    f1.Calculated = True
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 12
                    ' The detail-row separator is named by Ten_thanh_phan and keeps the default
                    ' line width.
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ten_thanh_phan"), "", le_trai + do_rong_tp, 0, 5, .Height)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With
                ' After n rows, le_trai equals the start plus the full width, for example 5415 +
                ' 3750 = 9165 on the fallback path.
                le_trai = le_trai + do_rong_tp
            Next
        End If
    End Sub
    ''' <summary>
    ''' Grouped layout with 11-point fonts. Each header shows Ky_hieu followed by Ty_le in
    ''' parentheses, and a band of group labels sits above the headers. It also reads
    ''' Nhom_thanh_phan and Ty_le_nhom. Fallbacks are 4035 (left), 4815 (width), 480 (header top and
    ''' band height) and 315 (header height).
    ''' </summary>
    Sub TaoBaoCao_BangDiemQuaTrinhNhomThanhPhan(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        If dtTP.Rows.Count > 0 Then
            Dim pre_nhom_gia_tri, le_trai, le_trai_nhom As Double
            Dim pre_nhom_gt As Double = 0
            Dim pre_ten_nhom As String
            Dim ty_le_nhom As Double
            Dim pre_nhom As Double = 0
            Dim pre_nhom_dau As Integer = 0
            Dim do_rong_tp As Double
            Dim top_TP As Double
            Dim top_nhom As Double
            Dim top_line As Double
            ' le_trai moves one column at a time, while le_trai_nhom moves only when a group is
            ' closed. Both start at the same x.
            If c1r.Fields.Contains("Le_trai") Then
                le_trai = c1r.Fields("Le_trai").Left
                le_trai_nhom = c1r.Fields("Le_trai").Left
            Else
                le_trai = 4035
                le_trai_nhom = 4035
            End If
            If c1r.Fields.Contains("Do_rong") Then
                ' Every column gets the same width whatever group it belongs to, so a group's band
                ' width is its row count times this value.
                do_rong_tp = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                pre_nhom_gia_tri = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                top_TP = c1r.Fields("Do_rong").Top
                top_nhom = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    ' Header cell height is Le_trai's Height minus Do_rong's Top, as in the
                    ' ungrouped layout.
                    top_line = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    top_line = c1r.Fields("Do_rong").Top
                End If
            Else
                top_TP = 480
                top_line = 315
                top_nhom = 480
                do_rong_tp = 4815 / dtTP.Rows.Count
                pre_nhom_gia_tri = 4815 / dtTP.Rows.Count
            End If
            ' Seeding the previous-group state from row 0 means iteration 0 never sees a group
            ' change. Nhom_thanh_phan and Ty_le_nhom are converted to Double here, so they must
            ' hold numeric values.
            pre_nhom = dtTP.Rows(0).Item("Nhom_thanh_phan")
            ' Until a template name is found, a group's label text is a component name from dtTP.
            pre_ten_nhom = dtTP.Rows(0).Item("Ten_thanh_phan")
            ty_le_nhom = dtTP.Rows(0).Item("Ty_le_nhom")
            pre_nhom_gt = 0
            Dim iTP As Integer
            Dim f1 As C1.C1Report.Field
            For iTP = 0 To dtTP.Rows.Count - 1
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' A page-header field named "Ten_nhom" plus the group number overrides the
                    ' label text. Double.ToString turns 3 into "3", so such fields carry plain
                    ' numbers. Otherwise the text stays as the previous row's Ten_thanh_phan.
                    If .Fields.Contains("Ten_nhom" & pre_nhom.ToString) Then
                        pre_ten_nhom = .Fields("Ten_nhom" & pre_nhom.ToString).Text
                    End If
                    ' A group change closes the previous run. Because each pass adds its column
                    ' width at the end, pre_nhom_gt already holds the full width of that run.
                    If pre_nhom <> dtTP.Rows(iTP).Item("Nhom_thanh_phan") Then
                        ' The group label spans the run's width, from y = 0 down to top_nhom,
                        ' which places it above the component headers that start at top_TP.
                        f1 = .Fields.Add("NhanNhom" & pre_nhom.ToString, pre_ten_nhom, le_trai_nhom, 0, pre_nhom_gt, top_nhom)
                        f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        f1.Font.Name = "Times New Roman"
                        f1.Font.Size = 11
                        f1.Font.Bold = True

                        ' A 20-wide slanted field at the group's right edge draws a heavier
                        ' separator between groups.
                        f1 = .Fields.Add("DuongNhom" & pre_nhom.ToString, "", le_trai_nhom + pre_nhom_gt, 0, 20, top_nhom)
                        f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                        f1.LineWidth = 20
                        f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        f1.BorderColor = Color.Black
                        ' The next group starts where this one ends. Its width restarts at 0 and
                        ' grows by one column at the end of each pass, including this one.
                        le_trai_nhom = le_trai_nhom + pre_nhom_gt
                        pre_nhom_gt = 0
                    End If
                    ' The last row always closes the final run. Trace for groups 1,1,2 with width
                    ' 1000 from 4035: group 1 closes on the third pass at 4035, 2000 wide. Group 2
                    ' then starts at 6035 and is emitted 1000 wide.
                    If iTP = dtTP.Rows.Count - 1 Then
                        pre_nhom = dtTP.Rows(iTP).Item("Nhom_thanh_phan")
                        If .Fields.Contains("Ten_nhom" & pre_nhom.ToString) Then
                            pre_ten_nhom = .Fields("Ten_nhom" & pre_nhom.ToString).Text
                        End If
                        ' The last row's own width is not yet counted in pre_nhom_gt.
                        pre_nhom_gt = pre_nhom_gt + do_rong_tp
                        f1 = .Fields.Add("NhanNhom" & pre_nhom.ToString, pre_ten_nhom, le_trai_nhom, 0, pre_nhom_gt, top_nhom)
                        f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        f1.Font.Name = "Times New Roman"
                        f1.Font.Size = 11
                        f1.Font.Bold = True

                        f1 = .Fields.Add("DuongNhom" & pre_nhom.ToString, "", le_trai_nhom + pre_nhom_gt, 0, 20, top_nhom)
                        f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                        f1.LineWidth = 20
                        f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        f1.BorderColor = Color.Black
                    End If
                    ' This is the component header for the current column. The group band above it
                    ' is handled separately.
                    f1 = .Fields.Add("2TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, dtTP.Rows(iTP).Item("Ky_hieu") & "(" & dtTP.Rows(iTP).Item("Ty_le") & ")", le_trai + 15, top_TP, do_rong_tp, top_line)
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 11
                    f1.Font.Bold = True
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ky_hieu"), "", le_trai + do_rong_tp, top_TP, 5, top_line)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.LineWidth = 5
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With

                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.Detail)
                    ' As in the other layouts, the calculated detail cell reads data field "TP"
                    ' plus the ID.
                    f1 = .Fields.Add("1TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, "TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, le_trai + 15, 0, do_rong_tp, .Height)
                    f1.Calculated = True
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 11
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ten_thanh_phan"), "", le_trai + do_rong_tp, 0, 5, .Height)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With

                ' Advance both the column position and the current run width. Next pass's group
                ' test relies on this width.
                le_trai = le_trai + do_rong_tp
                pre_nhom_gt = pre_nhom_gt + do_rong_tp
                pre_nhom = dtTP.Rows(iTP).Item("Nhom_thanh_phan")
                ' The previous row's name becomes the default label for its group when that group
                ' is emitted on a later pass.
                pre_ten_nhom = dtTP.Rows(iTP).Item("Ten_thanh_phan")
                ty_le_nhom = dtTP.Rows(iTP).Item("Ty_le_nhom")
            Next

        End If
    End Sub
    ''' <summary>
    ''' Grouped layout with the same inputs and fallbacks as
    ''' TaoBaoCao_BangDiemQuaTrinhNhomThanhPhan, but with different width bookkeeping. The current
    ''' column is counted at the group change or in the same-group branch, never at the end of the
    ''' pass. Fields start exactly at le_trai with no inset, and all dividers are 20 wide.
    ''' </summary>
    Sub TaoBaoCao_BangDiemThiNhomThanhPhan_Mon_LyThuyet_ThucHanh(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        If dtTP.Rows.Count > 0 Then
            Dim pre_nhom_gia_tri, le_trai, le_trai_nhom As Double
            Dim pre_nhom_gt As Double = 0
            Dim pre_ten_nhom As String
            Dim ty_le_nhom As Double
            Dim pre_nhom As Double = 0
            Dim pre_nhom_dau As Integer = 0
            Dim do_rong_tp As Double
            Dim top_TP As Double
            Dim top_nhom As Double
            Dim top_line As Double
            If c1r.Fields.Contains("Le_trai") Then
                le_trai = c1r.Fields("Le_trai").Left
                le_trai_nhom = c1r.Fields("Le_trai").Left
            Else
                le_trai = 4035
                le_trai_nhom = 4035
            End If
            If c1r.Fields.Contains("Do_rong") Then
                do_rong_tp = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                pre_nhom_gia_tri = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                top_TP = c1r.Fields("Do_rong").Top
                top_nhom = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    top_line = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    top_line = c1r.Fields("Do_rong").Top
                End If
            Else
                top_TP = 480
                top_line = 315
                top_nhom = 480
                do_rong_tp = 4815 / dtTP.Rows.Count
                pre_nhom_gia_tri = 4815 / dtTP.Rows.Count
            End If
            pre_nhom = dtTP.Rows(0).Item("Nhom_thanh_phan")
            pre_ten_nhom = dtTP.Rows(0).Item("Ten_thanh_phan")
            ty_le_nhom = dtTP.Rows(0).Item("Ty_le_nhom")
            pre_nhom_gt = 0
            Dim iTP As Integer
            Dim f1 As C1.C1Report.Field
            For iTP = 0 To dtTP.Rows.Count - 1
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.PageHeader)
                    If .Fields.Contains("Ten_nhom" & pre_nhom.ToString) Then
                        pre_ten_nhom = .Fields("Ten_nhom" & pre_nhom.ToString).Text
                    End If
                    ' When the group changes, pre_nhom_gt holds only the columns of the previous
                    ' run, because this method never adds widths at the end of a pass.
                    If pre_nhom <> dtTP.Rows(iTP).Item("Nhom_thanh_phan") Then
                        f1 = .Fields.Add("NhanNhom" & pre_nhom.ToString, pre_ten_nhom, le_trai_nhom, 0, pre_nhom_gt, top_nhom)
                        f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        f1.Font.Name = "Times New Roman"
                        f1.Font.Size = 11
                        f1.Font.Bold = True

                        f1 = .Fields.Add("DuongNhom" & pre_nhom.ToString, "", le_trai_nhom + pre_nhom_gt, 0, 20, top_nhom)
                        f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                        f1.LineWidth = 20
                        f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        f1.BorderColor = Color.Black
                        le_trai_nhom = le_trai_nhom + pre_nhom_gt
                        ' The new run starts already counting the current column, so its width is
                        ' right even if no later row extends it.
                        pre_nhom_gt = do_rong_tp
                        ' If the change happens on the last row, the new group holds only this row
                        ' and is emitted at once with one column's width.
                        If iTP = dtTP.Rows.Count - 1 Then
                            pre_nhom = dtTP.Rows(iTP).Item("Nhom_thanh_phan")
                            If .Fields.Contains("Ten_nhom" & pre_nhom.ToString) Then
                                pre_ten_nhom = .Fields("Ten_nhom" & pre_nhom.ToString).Text
                            End If
                            f1 = .Fields.Add("NhanNhom" & pre_nhom.ToString, pre_ten_nhom, le_trai_nhom, 0, pre_nhom_gt, top_nhom)
                            f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            f1.Font.Name = "Times New Roman"
                            f1.Font.Size = 11
                            f1.Font.Bold = True
                            f1 = .Fields.Add("DuongNhom" & pre_nhom.ToString, "", le_trai_nhom + pre_nhom_gt, 0, 20, top_nhom)
                            f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                            f1.LineWidth = 20
                            f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            f1.BorderColor = Color.Black
                        End If
                    Else
                        ' On the last row of an unchanged group, the width is extended inline.
                        ' Trace for groups 1,2,2 with width 1000 from 4035: the second pass closes
                        ' group 1 at 4035, 1000 wide, and starts group 2 at 5035. The third pass
                        ' emits group 2 at 5035, 2000 wide.
                        If iTP = dtTP.Rows.Count - 1 Then
                            f1 = .Fields.Add("NhanNhom" & pre_nhom.ToString, pre_ten_nhom, le_trai_nhom, 0, pre_nhom_gt + do_rong_tp, top_nhom)
                            f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                            f1.Font.Name = "Times New Roman"
                            f1.Font.Size = 11
                            f1.Font.Bold = True
                            f1 = .Fields.Add("DuongNhom" & pre_nhom.ToString, "", le_trai_nhom + pre_nhom_gt + do_rong_tp, 0, 20, top_nhom)
                            f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                            f1.LineWidth = 20
                            f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                            f1.BorderColor = Color.Black
                        Else
                            ' This is the only place a run grows inside a group, so it carries the
                            ' width forward to the next change.
                            pre_nhom_gt = pre_nhom_gt + do_rong_tp
                        End If
                    End If
                    ' With no inset, the label fills the column exactly, from le_trai to the
                    ' separator at le_trai plus the column width.
                    f1 = .Fields.Add("2TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, dtTP.Rows(iTP).Item("Ky_hieu") & "(" & dtTP.Rows(iTP).Item("Ty_le") & ")", le_trai, top_TP, do_rong_tp, top_line)
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 11
                    f1.Font.Bold = True
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ky_hieu"), "", le_trai + do_rong_tp, top_TP, 20, top_line)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.LineWidth = 20
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With

                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.Detail)
                    ' The calculated detail cell, also placed without an inset.
                    f1 = .Fields.Add("1TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, "TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, le_trai, 0, do_rong_tp, .Height)
                    f1.Calculated = True
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 11
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ten_thanh_phan"), "", le_trai + do_rong_tp, 0, 20, .Height)
                    f1.LineWidth = 20
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With
                ' Only the column position advances here. Run width is handled entirely in the
                ' branches above.
                le_trai = le_trai + do_rong_tp
                pre_nhom = dtTP.Rows(iTP).Item("Nhom_thanh_phan")
                pre_ten_nhom = dtTP.Rows(iTP).Item("Ten_thanh_phan")
                ty_le_nhom = dtTP.Rows(iTP).Item("Ty_le_nhom")
            Next

        End If
    End Sub
    ''' <summary>
    ''' Uses the same group bookkeeping as TaoBaoCao_BangDiemQuaTrinhNhomThanhPhan, adding each
    ''' width at the end of a pass. Fields sit without the 15 inset, dividers are 20 wide, and
    ''' fallbacks are 5475 (left) and 2850 (width). A header height that is zero or negative is also
    ''' replaced.
    ''' </summary>
    Sub TaoBaoCao_BangDiemThiNhomThanhPhan(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        If dtTP.Rows.Count > 0 Then
            Dim pre_nhom_gia_tri, le_trai, le_trai_nhom As Double
            Dim pre_nhom_gt As Double = 0
            Dim pre_ten_nhom As String
            Dim ty_le_nhom As Double
            Dim pre_nhom As Double = 0
            Dim pre_nhom_dau As Integer = 0
            Dim do_rong_tp As Double
            Dim top_TP As Double
            Dim top_nhom As Double
            Dim top_line As Double
            If c1r.Fields.Contains("Le_trai") Then
                le_trai = c1r.Fields("Le_trai").Left
                le_trai_nhom = c1r.Fields("Le_trai").Left
            Else
                le_trai = 5475
                le_trai_nhom = 5475
            End If
            If c1r.Fields.Contains("Do_rong") Then
                do_rong_tp = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                pre_nhom_gia_tri = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                top_TP = c1r.Fields("Do_rong").Top
                top_nhom = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    top_line = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    top_line = c1r.Fields("Do_rong").Top
                End If
                ' If Do_rong's Top is at or below Le_trai's Height, the computed height is not
                ' positive. It is then set to 315, the same value the fallback path uses.
                If top_line <= 0 Then
                    top_line = 315
                End If
            Else
                top_TP = 480
                top_line = 315
                top_nhom = 480
                ' On the fallback path, 3 components give 2850 / 3 = 950 per column.
                do_rong_tp = 2850 / dtTP.Rows.Count
                pre_nhom_gia_tri = 2850 / dtTP.Rows.Count
            End If
            pre_nhom = dtTP.Rows(0).Item("Nhom_thanh_phan")
            pre_ten_nhom = dtTP.Rows(0).Item("Ten_thanh_phan")
            ty_le_nhom = dtTP.Rows(0).Item("Ty_le_nhom")
            pre_nhom_gt = 0
            Dim iTP As Integer
            Dim f1 As C1.C1Report.Field
            For iTP = 0 To dtTP.Rows.Count - 1
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.PageHeader)
                    If .Fields.Contains("Ten_nhom" & pre_nhom.ToString) Then
                        pre_ten_nhom = .Fields("Ten_nhom" & pre_nhom.ToString).Text
                    End If
                    ' Trace for groups 1,2,2 with 950-wide columns from 5475: the second pass
                    ' closes group 1 at 5475, 950 wide. The last pass adds its own width and emits
                    ' group 2 at 6425, 1900 wide.
                    If pre_nhom <> dtTP.Rows(iTP).Item("Nhom_thanh_phan") Then
                        f1 = .Fields.Add("NhanNhom" & pre_nhom.ToString, pre_ten_nhom, le_trai_nhom, 0, pre_nhom_gt, top_nhom)
                        f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        f1.Font.Name = "Times New Roman"
                        f1.Font.Size = 11
                        f1.Font.Bold = True

                        f1 = .Fields.Add("DuongNhom" & pre_nhom.ToString, "", le_trai_nhom + pre_nhom_gt, 0, 20, top_nhom)
                        f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                        f1.LineWidth = 20
                        f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        f1.BorderColor = Color.Black
                        le_trai_nhom = le_trai_nhom + pre_nhom_gt
                        pre_nhom_gt = 0
                    End If
                    ' The last row emits the final group. The next two lines add this row's width
                    ' before that group is drawn.
                    If iTP = dtTP.Rows.Count - 1 Then
                        pre_nhom = dtTP.Rows(iTP).Item("Nhom_thanh_phan")
                        If .Fields.Contains("Ten_nhom" & pre_nhom.ToString) Then
                            pre_ten_nhom = .Fields("Ten_nhom" & pre_nhom.ToString).Text
                        End If
                        ' The last row's own width is not yet counted in pre_nhom_gt.
                        pre_nhom_gt = pre_nhom_gt + do_rong_tp
                        f1 = .Fields.Add("NhanNhom" & pre_nhom.ToString, pre_ten_nhom, le_trai_nhom, 0, pre_nhom_gt, top_nhom)
                        f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        f1.Font.Name = "Times New Roman"
                        f1.Font.Size = 11
                        f1.Font.Bold = True

                        f1 = .Fields.Add("DuongNhom" & pre_nhom.ToString, "", le_trai_nhom + pre_nhom_gt, 0, 20, top_nhom)
                        f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                        f1.LineWidth = 20
                        f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        f1.BorderColor = Color.Black
                    End If
                    ' This label starts exactly at le_trai, unlike the inset labels of
                    ' TaoBaoCao_BangDiemQuaTrinhNhomThanhPhan.
                    f1 = .Fields.Add("2TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, dtTP.Rows(iTP).Item("Ky_hieu") & "(" & dtTP.Rows(iTP).Item("Ty_le") & ")", le_trai, top_TP, do_rong_tp, top_line)
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 11
                    f1.Font.Bold = True
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ky_hieu"), "", le_trai + do_rong_tp, top_TP, 20, top_line)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.LineWidth = 20
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.Detail)
                    f1 = .Fields.Add("1TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, "TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, le_trai, 0, do_rong_tp, .Height)
                    f1.Calculated = True
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 11
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ten_thanh_phan"), "", le_trai + do_rong_tp, 0, 20, .Height)
                    f1.LineWidth = 20
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With
                ' Both counters advance together. The run width resets only when a group is
                ' closed.
                le_trai = le_trai + do_rong_tp
                pre_nhom_gt = pre_nhom_gt + do_rong_tp
                pre_nhom = dtTP.Rows(iTP).Item("Nhom_thanh_phan")
                pre_ten_nhom = dtTP.Rows(iTP).Item("Ten_thanh_phan")
                ty_le_nhom = dtTP.Rows(iTP).Item("Ty_le_nhom")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Ungrouped layout that matches TaoBaoCaoBangDiemQuaTrinhBienDongA4Ngang in everything except
    ''' its fallbacks: 4560 (left), 3915 (width), 405 (header top) and 390 (header height).
    ''' </summary>
    Sub TaoBaoCaoBangDiemQuaTrinhNhieuLopBienDong(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        If dtTP.Rows.Count > 0 Then
            Dim le_trai As Double
            If c1r.Fields.Contains("Le_trai") Then le_trai = c1r.Fields("Le_trai").Left Else le_trai = 4560
            Dim do_rong_tp As Double
            Dim top_TP As Double
            Dim top_line As Double
            If c1r.Fields.Contains("Do_rong") Then
                ' The width is shared evenly, for example 3915 across 3 components gives 1305
                ' each.
                do_rong_tp = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                top_TP = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    top_line = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    top_line = c1r.Fields("Do_rong").Top
                End If
            Else
                top_TP = 405
                top_line = 390
                do_rong_tp = 3915 / dtTP.Rows.Count
            End If
            Dim iTP As Integer
            Dim f1 As C1.C1Report.Field
            For iTP = 0 To dtTP.Rows.Count - 1
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' The header label is inset 15 and named "2TP" plus the ID, so its name does
                    ' not clash with the detail cell's "1TP" name.
                    f1 = .Fields.Add("2TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, dtTP.Rows(iTP).Item("Ky_hieu"), le_trai + 15, top_TP, do_rong_tp, top_line)
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 12
                    f1.Font.Bold = True
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ky_hieu"), "", le_trai + do_rong_tp, top_TP, 5, top_line)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.LineWidth = 5
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With
                With c1r.Sections.Item(C1.C1Report.SectionTypeEnum.Detail)
                    ' The detail cell is evaluated from data field "TP" plus the ID because
                    ' Calculated is set.
                    f1 = .Fields.Add("1TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, "TP" & dtTP.Rows(iTP).Item("ID_thanh_phan").ToString, le_trai + 15, 0, do_rong_tp, .Height)
                    f1.Calculated = True
                    f1.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    f1.Font.Name = "Times New Roman"
                    f1.Font.Size = 12
                    f1 = .Fields.Add(dtTP.Rows(iTP).Item("Ten_thanh_phan"), "", le_trai + do_rong_tp, 0, 5, .Height)
                    f1.LineSlant = C1.C1Report.LineSlantEnum.Down
                    f1.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    f1.BorderColor = Color.Black
                End With
                ' Move to the next column. The divider just added marks the right edge of the
                ' column that was just finished.
                le_trai = le_trai + do_rong_tp
            Next
        End If
    End Sub
End Module
