' Adds per-subject columns at run time to term score summary reports built with C1Report. Each
' public routine first calls TaoBaoCaoMau on the report, then reads the geometry of the template
' fields Le_trai, Do_rong and Do_rong1, using fixed fallbacks when they are absent. It then walks
' the subject list left to right, adding page-header captions, calculated detail fields and
' 15-wide slanted-line fields that serve as column rules. Header and detail cursors advance in the
' same order, so each value sits under its caption. The first routine splits a subject into
' component, exam and average sub-columns; the second gives each subject one column and fills
' footer notes.
Partial Module mdlBaoCaoTongHop
    
    ''' <summary>
    ''' Lays out one header group per subject that has a base column in dtDiemTH: a name band on
    ''' top, a row of sub-captions (each checked component by its Ky_hieu, then Đ.thi, Đ.TH and
    ''' TBC), and a credits band at the bottom. Matching detail fields follow in the same order.
    ''' clsDiem.MonHoc and clsDiem.ThanhPhanDiem decide what may be drawn; dtDiemTH is consulted
    ''' only for which column keys exist.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky_HienThiDiem_QuaTrinh(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer, ByVal clsDiem As GarviLin.MarkCore.Business.DiemTongHop, ByVal dtDiemTH As DataTable)


        ' Runs before any layout, because every template field read below is looked up in the
        ' report as this call leaves it.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")


        ' Counts the cells of the subjects drawn below, those with a base column, so the Do_rong
        ' width can be split evenly. Per subject this is the base column, "_thi", "_thi_TH" and each checked component present in
        ' dtDiemTH. Example: 2 subjects, each with 2 checked components and an exam, give 4 cells
        ' each, so 8 in total and 7440 / 8 = 930 per cell.
        Dim SoCot As Double = 0
        ' This is a shared loop index. The counting loop declares its own index, so j only serves
        ' the component loops further down.
        Dim j As Integer = 0
        For i As Integer = 0 To clsDiem.MonHoc.Count - 1
            Dim c As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc(i)
            ' The column key is "M", the subject ID, "_" and the credits, their decimal mark as "_";
            ' ID 25 with 3 credits gives "M25_3". Sub-columns append "_thi", "_thi_TH", or "_"
            ' plus the component ID.
            Dim tukhoa As String = "M" & c.ID_mon.ToString & "_" & c.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
            ' A subject without its base column is ignored entirely, sub-columns included, both
            ' here and in the drawing pass.
            If dtDiemTH.Columns.Contains(tukhoa) Then
                SoCot = SoCot + 1
                If dtDiemTH.Columns.Contains(tukhoa & "_thi") Then
                    SoCot = SoCot + 1
                End If
                If dtDiemTH.Columns.Contains(tukhoa & "_thi_TH") Then
                    SoCot = SoCot + 1
                End If
                For d As Integer = 0 To clsDiem.ThanhPhanDiem.Count - 1
                    If clsDiem.ThanhPhanDiem(d).Checked = True Then
                        If dtDiemTH.Columns.Contains(tukhoa & "_" & clsDiem.ThanhPhanDiem(d).ID_thanh_phan.ToString) Then
                            SoCot = SoCot + 1
                        End If
                    End If
                Next
            End If
            c = Nothing
        Next
        ' When no subject has a base column, SoCot stays 0 and no layout is done. This guard also
        ' keeps the width divisions below from dividing by zero.
        If clsDiem.MonHoc.Count > 0 And SoCot > 0 Then
            Dim objField As C1.C1Report.Field
            Dim dblRow_Height_Total As Double
            Dim dblRow_Height_T3 As Double
            Dim dblRow_Height_T2 As Double
            Dim dblRow_Height_T1 As Double
            Dim dblWidthCell As Double
            Dim dblTopThanhPhanDiem As Double
            Dim dblLeftHeader As Double
            Dim iLeftDetail As Integer
            ' Le_trai marks the header block. Its Left is where the first subject column starts in
            ' both header and detail, and its Height is the full header height used by the long
            ' rules and the credits band.
            If c1r.Fields.Contains("Le_trai") = True Then
                dblLeftHeader = c1r.Fields("Le_trai").Left
                iLeftDetail = CInt(c1r.Fields("Le_trai").Left)
                dblRow_Height_Total = c1r.Fields("Le_trai").Height
            Else
                ' These are fallback positions, in report units, for a template without Le_trai.
                ' The detail start is the same edge rounded to an integer.
                dblLeftHeader = 8659.279411764706
                iLeftDetail = 8659
                dblRow_Height_Total = 2100
            End If
            ' Do_rong's Width is the span shared by all SoCot cells, and its Top closes the
            ' subject-name band (T1). Sub-captions sit 5 units below that line.
            If c1r.Fields.Contains("Do_rong") = True Then
                dblWidthCell = c1r.Fields("Do_rong").Width / SoCot
                dblTopThanhPhanDiem = c1r.Fields("Do_rong").Top + 5
                dblRow_Height_T1 = c1r.Fields("Do_rong").Top
            Else
                ' Fallbacks without Do_rong: 7440 split over SoCot, a name band 885 high, and
                ' captions at 1155.
                dblTopThanhPhanDiem = 1155
                dblWidthCell = 7440 / SoCot
                dblRow_Height_T1 = 885
            End If
            ' T2, the caption band, is the gap between the tops of Do_rong and Do_rong1. T3, the
            ' credits band, is what remains below Do_rong1 within Le_trai's height. With the
            ' fallbacks (total 2100, T3 450), the credits band starts at 2100 - 450 = 1650.
            If c1r.Fields.Contains("Do_rong") = True And c1r.Fields.Contains("Do_rong1") = True Then
                dblRow_Height_T2 = c1r.Fields("Do_rong1").Top - c1r.Fields("Do_rong").Top
            Else
                dblRow_Height_T2 = 450
            End If
            If c1r.Fields.Contains("Do_rong1") = True And c1r.Fields.Contains("Le_trai") = True Then
                dblRow_Height_T3 = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong1").Top
            Else
                dblRow_Height_T3 = 450
            End If
            ' Detail cells use this rounded width and an integer cursor, while the header keeps
            ' the exact Double width. With 930 per cell, both agree.
            Dim iWidthCell As Integer = CInt(dblWidthCell)
            ' iLeftSubject is the left edge of the current subject group. It advances by the whole
            ' group width after each subject, while dblLeftHeader advances cell by cell.
            Dim iLeftSubject As Integer = CInt(dblLeftHeader)
            Dim GhichuTenHocPhan As String = ""
            GhichuTenHocPhan = "Ghi chú tên học phần: " & vbNewLine
            For i As Integer = 0 To clsDiem.MonHoc.Count - 1
                Dim c As GarviLin.MarkCore.Entity.ChuongTrinhDaoTaoChiTiet = clsDiem.MonHoc(i)
                Dim tukhoa As String = "M" & c.ID_mon.ToString & "_" & c.So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                ' This repeats the key and the base-column test of the counting loop, so the cells
                ' drawn here are exactly the SoCot cells that set the width.
                If dtDiemTH.Columns.Contains(tukhoa) Then
                    ' WidthTMP sums this subject's cell widths, so the name and credits bands can
                    ' span the whole group. Being Integer, it rounds each Double width as it is
                    ' added.
                    Dim WidthTMP As Integer = 0
                    GhichuTenHocPhan = GhichuTenHocPhan & c.Ky_hieu & ": " & c.Ten_mon & vbNewLine

                    Dim idmon As Integer = c.ID_mon
                    Dim tenmon As String = c.Ten_mon.ToString
                    Dim SoHocTrinh As Double = c.So_hoc_trinh
                    Dim objsec As C1.C1Report.Section
                    ' Captions and group bands go into the page header, so they repeat on each
                    ' page.
                    objsec = c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' Component captions come first, in ThanhPhanDiem order. Each is followed by a
                    ' 15-wide field with a downward slant and a solid black border, which draws
                    ' the rule at the cell's right edge.
                    For j = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem(j).Checked = True Then
                            Dim tenfield As String = tukhoa & "_" & clsDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(tukhoa & "_" & clsDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString) Then
                                ' The caption shows the component's Ky_hieu. The Times New Roman 7
                                ' bold settings remain only when the template has no Ten_mon field
                                ' to copy the font from.
                                objField = objsec.Fields.Add(tenfield, clsDiem.ThanhPhanDiem(j).Ky_hieu, dblLeftHeader, dblTopThanhPhanDiem, dblWidthCell, dblRow_Height_T2)
                                objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                                objField.Font.Name = "Times New Roman"
                                objField.Font.Size = 7
                                objField.Font.Bold = True

                                If c1r.Fields.Contains("Ten_mon") = True Then
                                    objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                                    objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                                    objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                                End If
                                ' The cursor moves before the rule is added, so the rule lands on
                                ' the boundary between this cell and the next.
                                dblLeftHeader = dblLeftHeader + dblWidthCell
                                WidthTMP = WidthTMP + dblWidthCell
                                objField = objsec.Fields.Add("M" & idmon.ToString, "", dblLeftHeader, dblTopThanhPhanDiem, 15, dblRow_Height_T2)
                                objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                                objField.LineWidth = 15
                                objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                                objField.BorderColor = System.Drawing.Color.Black
                            End If

                        End If
                    Next
                    ' The exam caption puts its rule at dblLeftHeader + dblWidthCell and moves the
                    ' cursor afterward. This yields the same boundary as the component order
                    ' above.
                    If dtDiemTH.Columns.Contains(tukhoa & "_thi") Then
                        objField = objsec.Fields.Add("2M" & idmon.ToString & "_thi", "Đ.thi", dblLeftHeader, dblTopThanhPhanDiem, dblWidthCell, dblRow_Height_T2)
                        objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        objField.Font.Name = "Times New Roman"
                        objField.Font.Size = 7
                        objField.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") = True Then
                            objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        WidthTMP = WidthTMP + dblWidthCell
                        objField = objsec.Fields.Add("M" & idmon.ToString & "_thi", "", dblLeftHeader + dblWidthCell, dblTopThanhPhanDiem, 15, dblRow_Height_T2)
                        objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                        objField.LineWidth = 15
                        objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        objField.BorderColor = System.Drawing.Color.Black
                        dblLeftHeader = dblLeftHeader + dblWidthCell
                    End If
                    ' The "_thi_TH" caption Đ.TH follows the same placement as Đ.thi.
                    If dtDiemTH.Columns.Contains(tukhoa & "_thi_TH") Then
                        objField = objsec.Fields.Add("2M" & idmon.ToString & "_thi_TH", "Đ.TH", dblLeftHeader, dblTopThanhPhanDiem, dblWidthCell, dblRow_Height_T2)
                        objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        objField.Font.Name = "Times New Roman"
                        objField.Font.Size = 7
                        objField.Font.Bold = True
                        If c1r.Fields.Contains("Ten_mon") = True Then
                            objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        End If
                        WidthTMP = WidthTMP + dblWidthCell
                        objField = objsec.Fields.Add("M" & idmon.ToString & "_thi_TH", "", dblLeftHeader + dblWidthCell, dblTopThanhPhanDiem, 15, dblRow_Height_T2)
                        objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                        objField.LineWidth = 15
                        objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        objField.BorderColor = System.Drawing.Color.Black
                        dblLeftHeader = dblLeftHeader + dblWidthCell
                    End If
                    ' The TBC caption is the last cell of every drawn group. The cursor is not
                    ' moved here but after the bands, because the group rules below use
                    ' dblLeftHeader + dblWidthCell as the group's right edge.
                    objField = objsec.Fields.Add("2M" & idmon.ToString, "TBC", dblLeftHeader, dblTopThanhPhanDiem, dblWidthCell, dblRow_Height_T2)
                    objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 7
                    objField.Font.Bold = True

                    If c1r.Fields.Contains("Ten_mon") = True Then
                        objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If
                    WidthTMP = WidthTMP + dblWidthCell
                    ' The subject name spans the group from iLeftSubject in the top band. Example
                    ' with the fallbacks: two components, an exam and TBC give WidthTMP 4 x 930 =
                    ' 3720. The name then covers 8659 to 12379, while the captions start at
                    ' 8659.28, 9589.28, 10519.28 and 11449.28.
                    objField = objsec.Fields.Add("2M" & idmon.ToString, tenmon, iLeftSubject, 0, WidthTMP, dblRow_Height_T1)
                    objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 7
                    objField.Font.Bold = True
                    ' CanGrow lets the name field grow taller when a long name needs more lines
                    ' than the band holds.
                    objField.CanGrow = True

                    If c1r.Fields.Contains("Ten_mon") = True Then
                        objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        objField.TextDirection = c1r.Fields("Ten_mon").TextDirection
                    End If

                    ' This rule runs the full header height at the group's right edge, separating
                    ' subjects through all three bands.
                    objField = objsec.Fields.Add("M" & idmon.ToString, "", dblLeftHeader + dblWidthCell, 0, 15, dblRow_Height_Total)
                    objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                    objField.LineWidth = 15
                    objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    objField.BorderColor = System.Drawing.Color.Black

                    ' The credits value sits in the bottom band, with its top at total height
                    ' minus T3, and spans the group width.
                    objField = objsec.Fields.Add("3M" & idmon.ToString, SoHocTrinh, iLeftSubject, dblRow_Height_Total - dblRow_Height_T3, WidthTMP, dblRow_Height_T3)
                    objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 7
                    objField.Font.Bold = True
                    If c1r.Fields.Contains("Ten_mon") = True Then
                        objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                        objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                        objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                    End If
                    objField = objsec.Fields.Add("M" & idmon.ToString, "", dblLeftHeader + dblWidthCell, 0, 15, dblRow_Height_T3)
                    objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                    objField.LineWidth = 15
                    objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    objField.BorderColor = System.Drawing.Color.Black

                    ' Steps past the TBC cell to close the group. The next subject then starts
                    ' where iLeftSubject now points, which matches dblLeftHeader up to rounding.
                    dblLeftHeader = dblLeftHeader + dblWidthCell
                    iLeftSubject = iLeftSubject + WidthTMP
                    objsec = Nothing

                    Dim det As C1.C1Report.Section
                    ' Detail fields repeat the header order: checked components, "_thi",
                    ' "_thi_TH", then the base column.
                    det = c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)

                    For j = 0 To clsDiem.ThanhPhanDiem.Count - 1
                        If clsDiem.ThanhPhanDiem(j).Checked = True Then
                            Dim tenfield As String = tukhoa & "_" & clsDiem.ThanhPhanDiem(j).ID_thanh_phan.ToString
                            If dtDiemTH.Columns.Contains(tenfield) Then
                                ' Calculated = True makes C1Report evaluate the Text as an
                                ' expression for each record. A Text equal to the column key
                                ' therefore shows that column's value for each student. The
                                ' 30-unit shift insets the value from the rule on its left.
                                objField = det.Fields.Add(tenfield, tenfield, iLeftDetail + 30, 0, iWidthCell, det.Height)
                                objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                                objField.Font.Name = "Times New Roman"
                                objField.Font.Size = 7
                                objField.Calculated = True
                                ' When the template has a Ma_sv field, its font is copied, so the
                                ' values match the student code column.
                                If c1r.Fields.Contains("Ma_sv") = True Then
                                    objField.Font.Name = c1r.Fields("Ma_sv").Font.Name
                                    objField.Font.Size = c1r.Fields("Ma_sv").Font.Size
                                    objField.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                                End If
                                ' iLeftDetail is the detail cursor. It steps one rounded width per
                                ' cell, in the same order as the header sub-cells, so each value
                                ' sits under its caption.
                                iLeftDetail = iLeftDetail + iWidthCell
                                objField = det.Fields.Add("M" & idmon.ToString, "", iLeftDetail, 0, 15, det.Height)
                                objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                                objField.LineWidth = 15
                                objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                                objField.BorderColor = System.Drawing.Color.Black
                            End If
                        End If
                    Next
                    If dtDiemTH.Columns.Contains(tukhoa & "_thi") = True Then
                        ' Exam values come from the "_thi" column. As in the header, the rule
                        ' follows once the cursor has moved one cell.
                        objField = det.Fields.Add("1" & tukhoa, tukhoa & "_thi", iLeftDetail + 30, 0, iWidthCell, det.Height)
                        objField.Calculated = True
                        objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        objField.Font.Name = "Times New Roman"
                        objField.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") = True Then
                            objField.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            objField.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            objField.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If
                        iLeftDetail = iLeftDetail + iWidthCell
                        objField = det.Fields.Add(tukhoa & "_thi", "", iLeftDetail, 0, 15, det.Height)
                        objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                        objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        objField.LineWidth = 15
                        objField.BorderColor = System.Drawing.Color.Black
                    End If
                    If dtDiemTH.Columns.Contains(tukhoa & "_thi_TH") = True Then
                        ' The "_thi_TH" values follow the same pattern as the exam column.
                        objField = det.Fields.Add("1" & tukhoa, tukhoa & "_thi_TH", iLeftDetail + 30, 0, iWidthCell, det.Height)
                        objField.Calculated = True
                        objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        objField.Font.Name = "Times New Roman"
                        objField.Font.Size = 7
                        If c1r.Fields.Contains("Ma_sv") = True Then
                            objField.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            objField.Font.Size = c1r.Fields("Ma_sv").Font.Size
                            objField.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                        End If
                        iLeftDetail = iLeftDetail + iWidthCell
                        objField = det.Fields.Add(tukhoa & "_thi_TH", "", iLeftDetail, 0, 15, det.Height)
                        objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                        objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        objField.LineWidth = 15
                        objField.BorderColor = System.Drawing.Color.Black
                    End If
                    ' The base column's value is shown under the TBC caption. Its closing rule
                    ' sits at iLeftDetail + iWidthCell, and the cursor then moves past it so the
                    ' next subject starts on that rule.
                    objField = det.Fields.Add("1" & tukhoa, tukhoa, iLeftDetail + 30, 0, iWidthCell, det.Height)
                    objField.Calculated = True
                    objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    objField.Font.Name = "Times New Roman"
                    objField.Font.Size = 7
                    objField.Font.Bold = False
                    If c1r.Fields.Contains("Ma_sv") = True Then
                        objField.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        objField.Font.Size = c1r.Fields("Ma_sv").Font.Size
                        objField.Font.Bold = c1r.Fields("Ma_sv").Font.Bold
                    End If
                    objField = det.Fields.Add(tenmon, "", iLeftDetail + iWidthCell, 0, 15, det.Height)
                    objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                    objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    objField.LineWidth = 15
                    objField.BorderColor = System.Drawing.Color.Black
                    iLeftDetail = iLeftDetail + iWidthCell
                    det = Nothing

                End If
                c = Nothing
            Next

        End If
    End Sub
    ''' <summary>
    ''' Builds a report with one column per subject from the dtMonHoc rows (ID_mon, So_hoc_trinh,
    ''' Ky_hieu, Ten_mon). A subject is drawn only when its key column exists in DataReport's table
    ''' and holds at least one non-empty value. Each column gets a name or symbol band, a credits
    ''' band and one calculated detail field. The footer receives the classification text and, when
    ''' symbols are shown, a legend mapping each symbol to its name.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Hoc_Ky(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtMonHoc As DataTable, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String, ByVal Hien_thi_TBCHT_thang_diem As Integer)

        ' Filtering is done on this copy, so setting RowFilter below never changes the view of the
        ' DataReport passed in.
        Dim dtBaoCao As DataTable = DataReport.Table.Copy

        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)
        ' Only when both template fields exist, a value of 0 sets their Text to TBCHT10 and
        ' Xep_loai10, and any other value sets TBCHT4 and Xep_loai4. If either field is missing,
        ' nothing changes.
        If c1r.Fields.Contains("TBCHT") And c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem = 0 Then
            c1r.Fields("TBCHT").Text = "TBCHT10"
            c1r.Fields("Xep_loai").Text = "Xep_loai10"
        ElseIf c1r.Fields.Contains("TBCHT") And c1r.Fields.Contains("Xep_loai") And Hien_thi_TBCHT_thang_diem <> 0 Then
            c1r.Fields("TBCHT").Text = "TBCHT4"
            c1r.Fields("Xep_loai").Text = "Xep_loai4"
        End If
        Dim cot As String = ""
        Dim GhichuTenHocPhan As String = ""
        ' An empty subject table adds no columns and leaves the footer as the template left it.
        If dtMonHoc.Rows.Count > 0 Then
            Dim intCount As Integer = dtMonHoc.Rows.Count

            Dim dblLeftDetail As Double 'chi tiết định vị
            Dim dblRowHeight_Total As Double ' chiều dài ô total
            ' Le_trai again gives where the subject columns start and the full header height used
            ' by the rules. The fallbacks are 6034 and 1335.
            If c1r.Fields.Contains("Le_trai") = True Then
                dblLeftDetail = c1r.Fields("Le_trai").Left
                dblRowHeight_Total = c1r.Fields("Le_trai").Height
            Else
                dblLeftDetail = 6034
                dblRowHeight_Total = 1335
            End If

            Dim dblWidthDetail As Double ' chiều dài chi tiết
            Dim dblTop As Double
            Dim dblRowHeight1 As Double ' chiều dài chi tiết
            Dim dblRowHeight2 As Double
            ' Do_rong's width is split by intCount, the row count of dtMonHoc, not by the number
            ' of subjects shown. Every column keeps the same width, and the shares of skipped
            ' subjects stay empty at the right end. Example: 7800 over 6 rows gives 1300 per
            ' column even if only 4 are drawn.
            If c1r.Fields.Contains("Do_rong") = True Then
                dblWidthDetail = c1r.Fields("Do_rong").Width / intCount
                dblTop = c1r.Fields("Do_rong").Top + 5
                dblRowHeight1 = c1r.Fields("Do_rong").Top

                ' The credits band height is what lies below Do_rong's top within Le_trai's
                ' height. Without Le_trai, it falls back to the name band height.
                If c1r.Fields.Contains("Le_trai") = True Then
                    dblRowHeight2 = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    dblRowHeight2 = c1r.Fields("Do_rong").Top
                End If
            Else
                dblTop = 915
                dblWidthDetail = 7800 / intCount
                dblRowHeight1 = 885
                dblRowHeight2 = 450
            End If

            ' The legend starts with its heading and gains one "symbol: name" line per subject
            ' that is drawn.
            GhichuTenHocPhan = "Ghi chú tên học phần: " & vbNewLine
            For j As Integer = 0 To dtMonHoc.Rows.Count - 1

                ' The credits are read as a Double before forming the key. Example: ID 25 with 2.5
                ' credits gives "2.5" or "2,5" depending on culture, and both become "M25_2_5".
                Dim So_hoc_trinh As Double = dtMonHoc.Rows(j).Item("So_hoc_trinh")
                cot = "M" & dtMonHoc.Rows(j).Item("ID_mon").ToString & "_" & So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                If DataReport.Table.Columns.Contains(cot) = True Then
                    ' The filter keeps rows whose value for this subject is not empty. A null
                    ' compares as unknown and is also dropped, so a subject with no entered marks
                    ' gets no column. Example filter text: M25_3<>''.
                    dtBaoCao.DefaultView.RowFilter = cot & "<>''"
                    If dtBaoCao.DefaultView.Count > 0 Then
                        GhichuTenHocPhan = GhichuTenHocPhan + (dtMonHoc.Rows(j).Item("Ky_hieu") & ": " & dtMonHoc.Rows(j).Item("Ten_mon") & vbNewLine)
                        Dim objsec As C1.C1Report.Section
                        objsec = c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                        Dim objField As C1.C1Report.Field

                        ' Hien_thi_ten_hp picks the top band text: the full name when True, and
                        ' the symbol when False. In the False case, the footer legend explains the
                        ' symbols.
                        If Hien_thi_ten_hp = True Then


                            objField = objsec.Fields.Add("2" & cot, dtMonHoc.Rows(j).Item("Ten_mon"), dblLeftDetail + 15, 0, dblWidthDetail, dblRowHeight1)
                            objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        Else
                            objField = objsec.Fields.Add("2" & cot, dtMonHoc.Rows(j).Item("Ky_hieu"), dblLeftDetail + 15, 0, dblWidthDetail, dblRowHeight1)
                            objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        End If

                        ' The Ten_mon template field supplies font and text direction. Without it,
                        ' the band uses Times New Roman 11 bold.
                        If c1r.Fields.Contains("Ten_mon") = True Then
                            objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                            objField.TextDirection = c1r.Fields("Ten_mon").TextDirection
                        Else
                            objField.Font.Name = "Times New Roman"
                            objField.Font.Size = 11
                            objField.Font.Bold = True
                        End If

                        ' Credits go in the lower band starting at dblTop. Both header fields are
                        ' shifted 15 units right of the column edge to clear the rule.
                        objField = objsec.Fields.Add("3" & cot, dtMonHoc.Rows(j).Item("So_hoc_trinh"), dblLeftDetail + 15, dblTop, dblWidthDetail, dblRowHeight2)
                        objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        If c1r.Fields.Contains("Ten_mon") = True Then
                            objField.Font.Name = c1r.Fields("Ten_mon").Font.Name
                            objField.Font.Size = c1r.Fields("Ten_mon").Font.Size
                            objField.Font.Bold = c1r.Fields("Ten_mon").Font.Bold
                        Else
                            objField.Font.Name = "Times New Roman"
                            objField.Font.Size = 11
                            objField.Font.Bold = True
                        End If

                        ' This full-height rule sits at the column's right edge, drawn as a
                        ' 15-wide field with a downward slant.
                        objField = objsec.Fields.Add(cot, "", dblLeftDetail + dblWidthDetail, 0, 15, dblRowHeight_Total)
                        objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                        objField.LineWidth = 15
                        objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        objField.BorderColor = System.Drawing.Color.Black


                        objsec = Nothing

                        Dim det As C1.C1Report.Section
                        det = c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                        ' The detail field evaluates the key as an expression for each record,
                        ' showing that student's mark for the subject.
                        objField = det.Fields.Add("1" & cot, cot, dblLeftDetail + 15, 0, dblWidthDetail, det.Height)
                        objField.Calculated = True
                        objField.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                        If c1r.Fields.Contains("Ma_sv") = True Then
                            objField.Font.Name = c1r.Fields("Ma_sv").Font.Name
                            objField.Font.Size = c1r.Fields("Ma_sv").Font.Size
                        Else
                            objField.Font.Name = "Times New Roman"
                            objField.Font.Size = 12
                        End If
                        objField = det.Fields.Add(dtMonHoc.Rows(j).Item("Ten_mon"), "", dblLeftDetail + dblWidthDetail, 0, 15, det.Height)
                        objField.LineSlant = C1.C1Report.LineSlantEnum.Down
                        objField.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                        objField.LineWidth = 15
                        objField.BorderColor = System.Drawing.Color.Black
                        det = Nothing
                        ' The cursor advances only for subjects that are drawn, so shown columns
                        ' stay side by side with no gaps.
                        dblLeftDetail = dblLeftDetail + dblWidthDetail

                        Dim objSecFooter As C1.C1Report.Section
                        objSecFooter = c1r.Sections(C1.C1Report.SectionTypeEnum.Footer)
                        ' The footer fields are rewritten for each subject drawn. The last write
                        ' leaves the full legend in place.
                        If objSecFooter.Fields.Contains("PhanLoaiKetQuaHocTap") = True Then
                            objSecFooter.Fields("PhanLoaiKetQuaHocTap").Text = PhanLoaiKetQuaHocTap
                        End If
                        If Hien_thi_ten_hp = False Then
                            ' This field is indexed without a Contains check, so the footer must
                            ' hold a GhiChuTenHocPhan field whenever symbols are shown.
                            objSecFooter.Fields("GhiChuTenHocPhan").Text = GhichuTenHocPhan
                        End If

                        objSecFooter = Nothing
                    End If
                End If

            Next
        End If
        
    End Sub
    

End Module
