' Builds score summary report layouts on a C1Report at run time. Each public routine first calls
' TaoBaoCaoMau, which loads a stored report definition by name, binds the data and fills the title
' and signature texts. The routine then adds columns to the page header and detail sections. The
' two TaoBaoCaoTongHopDiem routines add one block per subject for a window of dtMonHoc rows, split
' into four or three sub-columns, and TaoBaoCaoBangDiemQuaTrinhBienDong adds one column per dtTP
' row. Placement comes from the template fields Le_trai and Do_rong, with fixed twip defaults when
' those fields are missing, so the template must be loaded before any geometry is read. Detail
' fields are calculated, and their expression is a generated column name, so the bound data must
' carry columns with exactly those names.
Imports System.Data
Imports GarviLin.Common.Constants

Imports VBA = Microsoft.VisualBasic.Strings
Imports VBF = Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms

Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.BLL.Interface
Imports System.Xml

Partial Module mdlBaoCaoTongHop

#Region "Diem mon toan khoa"
    ''' <summary>
    ''' Adds a four-part block per subject. Tu_mon is the zero-based first row of dtMonHoc. So_mon
    ''' is both the number of rows taken and the divisor of the total width, so it must be above
    ''' zero. Hien_thi_ten_hp chooses whether Ten_mon or Ky_hieu is the header caption.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_4ThangDiem(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, _
                                                       ByVal dtMonHoc As DataTable, ByVal So_mon As Integer, ByVal Tu_mon As Integer, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, _
                                                       ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String)

        ' The template must be loaded first, because every Fields.Contains lookup below reads the
        ' fields that this call loads into the report.
        Call TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        Dim KY_HIEU As String = ""
        ' top_temp is the header y at which the sub-column labels start and below which the
        ' subject caption ends; it is replaced by Do_rong.Top when that field exists.
        Dim top_temp As Double = 885
        Dim fld As C1.C1Report.Field
        Dim leftTong, heightTong, topTong, leftHP, topHP, MonWidth, heightHP, dl_ct_width, dl_ct_height As Double
        Dim i As Integer

        ' With no subject rows, nothing is added and the report stays exactly as the template
        ' defines it.
        If dtMonHoc.Rows.Count > 0 Then
            ' leftTong is the running x of the current subject block. It starts at the left edge
            ' of the Le_trai field, or at 6034 twips without it.
            If c1r.Fields.Contains("Le_trai") Then
                leftTong = c1r.Fields("Le_trai").Left
                heightTong = c1r.Fields("Le_trai").Height
            Else
                leftTong = 6034
                heightTong = 1335
            End If

            ' Do_rong's width is shared evenly among So_mon blocks. With the fallback width and
            ' So_mon = 5, each block is 10495 / 5 = 2099 twips wide.
            If c1r.Fields.Contains("Do_rong") Then
                MonWidth = c1r.Fields("Do_rong").Width / So_mon
                heightHP = c1r.Fields("Do_rong").Top + 5
                topTong = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    heightTong = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                    If heightTong < 0 Then heightTong = 0
                Else
                    heightTong = c1r.Fields("Do_rong").Top
                End If

            Else
                heightHP = 915
                heightTong = 360
                MonWidth = 10495 / So_mon
                topTong = 885
            End If
            ' leftHP is the x of the next header sub-column. It is set only once, but each subject
            ' advances it four times by MonWidth / 4, so it meets leftTong again at the start of
            ' the next subject.
            leftHP = leftTong
            ' Each block has four equal sub-columns; for a 2099-wide block that is 524.75 twips
            ' each.
            dl_ct_width = MonWidth / 4

            If c1r.Fields.Contains("Do_rong") Then top_temp = c1r.Fields("Do_rong").Top

            ' The window is clamped to the table. For example, Tu_mon = 10, So_mon = 8 and 15 rows
            ' give end_mon 15, so only rows 10 to 14 are drawn. The widths stay based on So_mon,
            ' so the rest of the band is left empty.
            Dim end_mon As Integer = So_mon + Tu_mon
            If end_mon > dtMonHoc.Rows.Count Then end_mon = dtMonHoc.Rows.Count

            For i = Tu_mon To end_mon - 1
                ' So_hoc_trinh is converted implicitly to Double, so the column must hold a
                ' numeric, non-null value.
                Dim so_hoc_trinh As Double = dtMonHoc.Rows(i)("So_hoc_trinh")
                ' KY_HIEU is the base of all generated names. For example, ID_mon 12 with 2.5
                ' credits gives "M12_2_5" whichever decimal separator the culture uses, and 3
                ' credits gives "M12_3".
                KY_HIEU = "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & so_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

                ' Header part: a caption over the whole block, four labelled sub-columns with
                ' dividers, the credit count, and a full-height divider at the block's right edge.
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    'Kiem tra hien thi ten mon hoc
                    If Hien_thi_ten_hp Then
                        ' The caption runs from the top of the header down to top_temp across the
                        ' full block width, and its name is "2" followed by KY_HIEU.
                        fld = .Fields.Add("2" & KY_HIEU, CType(dtMonHoc.Rows(i)("Ten_mon"), String), leftTong, 0, MonWidth, top_temp)
                        fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    Else
                        fld = .Fields.Add("2" & KY_HIEU, CType(dtMonHoc.Rows(i)("Ky_hieu"), String), leftTong, 0, MonWidth, top_temp)
                        fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    End If
                    ' The template's Ten_mon field, when present, supplies the caption style,
                    ' including its text direction; otherwise the caption uses 11 pt bold Times
                    ' New Roman.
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

                    ' The labels read Lần 1, Lần 2, Chữ and TC, left to right. Each is MonWidth /
                    ' 4 wide and 450 high at top_temp, and the detail fields below follow the same
                    ' order.
                    fld = .Fields.Add("3TBCHP1", "Lần 1", leftHP, top_temp, dl_ct_width, 450)

                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 6
                    fld.Font.Bold = True

                    leftHP += dl_ct_width
                    ' A field 15 twips wide with a Down slant and a solid border draws a short
                    ' vertical line at the boundary leftHP has just reached.
                    fld = .Fields.Add("M", "", leftHP, top_temp, 15, 450)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 15
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black

                    fld = .Fields.Add("3Thang10", "Lần 2", leftHP, top_temp, dl_ct_width, 450)

                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 6
                    fld.Font.Bold = True

                    leftHP += dl_ct_width
                    fld = .Fields.Add("M", "", leftHP, top_temp, 15, 450)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 15
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black

                    fld = .Fields.Add("3Thangchu", "Chữ", leftHP, top_temp, dl_ct_width, 450)

                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 6
                    fld.Font.Bold = True

                    leftHP += dl_ct_width
                    fld = .Fields.Add("M", "", leftHP, top_temp, 15, 450)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 15
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black

                    fld = .Fields.Add("3Thang4", "TC", leftHP, top_temp, dl_ct_width, 450)

                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 6
                    fld.Font.Bold = True

                    ' After this fourth step, leftHP equals leftTong + MonWidth, the x where the
                    ' next subject's labels begin.
                    leftHP += dl_ct_width

                    ' The credit count spans the whole block, starting 360 below top_temp, and is
                    ' named "3" followed by KY_HIEU. Its style comes from the template's
                    ' So_hoc_trinh field when present.
                    fld = .Fields.Add("3" & KY_HIEU, CType(dtMonHoc.Rows(i)("So_hoc_trinh"), String), leftTong, top_temp + 360, MonWidth, 500)
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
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

                    'Phần ngăn cách các môn học
                    fld = .Fields.Add(KY_HIEU, "", leftTong + MonWidth, 0, 15, .Height)
                    ' The divider just added is named KY_HIEU. It sits at the block's right edge
                    ' and spans the header's full height, separating this subject from the next.
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 15
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black
                End With
                ' In the detail part, leftHP restarts at leftTong because the header code has
                ' already moved it to the next block.
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    leftHP = leftTong
                    ' A calculated field evaluates its text as an expression for each record. Here
                    ' the expression is the column KY_HIEU + "Lan1", for example M12_3Lan1, shown
                    ' under Lần 1.
                    fld = .Fields.Add("1M", KY_HIEU & "Lan1", leftHP, 0, dl_ct_width, 340)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        fld.Font.Name = "Times New Roman"
                        fld.Font.Size = 10
                    End If

                    leftHP += dl_ct_width
                    ' The detail dividers are 15 wide and 340 high, one after each sub-column, and
                    ' each is named after the subject's Ten_mon.
                    fld = .Fields.Add(CType(dtMonHoc.Rows(i)("Ten_mon"), String), "", leftHP, 0, 15, 340)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.LineWidth = 15
                    fld.BorderColor = Color.Black

                    ' The second sub-column reads the bare KY_HIEU column, for example M12_3,
                    ' under Lần 2. Its fallback font size is 8, while the other three fall back to
                    ' 10.
                    fld = .Fields.Add("1M", KY_HIEU, leftHP, 0, dl_ct_width, 340)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        fld.Font.Name = "Times New Roman"
                        fld.Font.Size = 8
                    End If

                    leftHP += dl_ct_width
                    fld = .Fields.Add(CType(dtMonHoc.Rows(i)("Ten_mon"), String), "", leftHP, 0, 15, 340)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.LineWidth = 15
                    fld.BorderColor = Color.Black

                    ' The third sub-column reads the column KY_HIEU + "_C", shown under Chữ.
                    fld = .Fields.Add("1M", KY_HIEU & "_C", leftHP, 0, dl_ct_width, 340)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        fld.Font.Name = "Times New Roman"
                        fld.Font.Size = 10
                    End If

                    leftHP += dl_ct_width
                    fld = .Fields.Add(CType(dtMonHoc.Rows(i)("Ten_mon"), String), "", leftHP, 0, 15, 340)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.LineWidth = 15
                    fld.BorderColor = Color.Black


                    ' The fourth sub-column reads the column KY_HIEU + "_4", shown under TC. The
                    ' divider after it falls on the block's right edge.
                    fld = .Fields.Add("1M", KY_HIEU & "_4", leftHP, 0, dl_ct_width, 340)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        fld.Font.Name = "Times New Roman"
                        fld.Font.Size = 10
                    End If

                    leftHP += dl_ct_width
                    fld = .Fields.Add(CType(dtMonHoc.Rows(i)("Ten_mon"), String), "", leftHP, 0, 15, 340)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.LineWidth = 15
                    fld.BorderColor = Color.Black

                End With
                ' leftTong moves to the next block; leftHP already sits there for the next header.
                leftTong += MonWidth
            Next i
        End If
    End Sub


    ''' <summary>
    ''' This is the three-part variant. Windowing, block width, KY_HIEU and the caption work the
    ''' same as in the four-part routine, but each block is split into Thang 10, Thang chữ and Thang
    ''' 4. These read the columns KY_HIEU, KY_HIEU + "_C" and KY_HIEU + "_4", and no Lan1 column is
    ''' read.
    ''' </summary>
    Public Sub TaoBaoCaoTongHopDiem_Toan_Khoa_A3_To_3ThangDiem(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As DataView, _
                                                       ByVal dtMonHoc As DataTable, ByVal So_mon As Integer, ByVal Tu_mon As Integer, ByVal Hien_thi_ten_hp As Boolean, ByVal PhanLoaiKetQuaHocTap As String, _
                                                       ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String)

        Call TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")
        Dim KY_HIEU As String = ""
        Dim top_temp As Double = 885
        Dim fld As C1.C1Report.Field
        Dim leftTong, heightTong, topTong, leftHP, topHP, MonWidth, heightHP, dl_ct_width, dl_ct_height As Double
        Dim i As Integer

        If dtMonHoc.Rows.Count > 0 Then
            If c1r.Fields.Contains("Le_trai") Then
                leftTong = c1r.Fields("Le_trai").Left
                heightTong = c1r.Fields("Le_trai").Height
            Else
                leftTong = 6034
                heightTong = 1335
            End If

            If c1r.Fields.Contains("Do_rong") Then
                MonWidth = c1r.Fields("Do_rong").Width / So_mon
                heightHP = c1r.Fields("Do_rong").Top + 5
                topTong = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    heightTong = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                    If heightTong < 0 Then heightTong = 0
                Else
                    heightTong = c1r.Fields("Do_rong").Top
                End If

            Else
                heightHP = 915
                heightTong = 360
                MonWidth = 10495 / So_mon
                topTong = 885
            End If
            leftHP = leftTong
            ' The block is split into three, so a 2099-wide block gives sub-columns of about
            ' 699.67 twips.
            dl_ct_width = MonWidth / 3

            If c1r.Fields.Contains("Do_rong") Then top_temp = c1r.Fields("Do_rong").Top

            Dim end_mon As Integer = So_mon + Tu_mon
            If end_mon > dtMonHoc.Rows.Count Then end_mon = dtMonHoc.Rows.Count

            For i = Tu_mon To end_mon - 1
                Dim so_hoc_trinh As Double = dtMonHoc.Rows(i)("So_hoc_trinh")
                KY_HIEU = "M" & dtMonHoc.Rows(i)("ID_mon").ToString & "_" & so_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")

                ' Header labels are placed left to right with a divider after the first two.
                ' leftHP is advanced once more after the third so that it stays aligned with the
                ' next block.
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    'Kiem tra hien thi ten mon hoc
                    If Hien_thi_ten_hp Then
                        fld = .Fields.Add("2" & KY_HIEU, CType(dtMonHoc.Rows(i)("Ten_mon"), String), leftTong, 0, MonWidth, top_temp)
                        fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    Else
                        fld = .Fields.Add("2" & KY_HIEU, CType(dtMonHoc.Rows(i)("Ky_hieu"), String), leftTong, 0, MonWidth, top_temp)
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

                    'Thang 10
                    fld = .Fields.Add("3TBCHP1", "Thang 10", leftHP, top_temp, dl_ct_width, 450)
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 6
                    fld.Font.Bold = True

                    leftHP += dl_ct_width
                    fld = .Fields.Add("M", "", leftHP, top_temp, 15, 450)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 15
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black

                    'Thang chu
                    fld = .Fields.Add("3Thangchu", "Thang chữ", leftHP, top_temp, dl_ct_width, 450)
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 6
                    fld.Font.Bold = True

                    leftHP += dl_ct_width
                    fld = .Fields.Add("M", "", leftHP, top_temp, 15, 450)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 15
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black

                    'Thang4
                    fld = .Fields.Add("3Thang4", "Thang 4", leftHP, top_temp, dl_ct_width, 450)
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 6
                    fld.Font.Bold = True


                    'So hoc trinh
                    leftHP += dl_ct_width
                    ' By this point leftHP has moved three times, to leftTong + MonWidth. The
                    ' credit count itself is placed from leftTong, not from leftHP.
                    fld = .Fields.Add("3" & KY_HIEU, CType(dtMonHoc.Rows(i)("So_hoc_trinh"), String), leftTong, top_temp + 360, MonWidth, 500)
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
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

                    'Phần ngăn cách các môn học
                    fld = .Fields.Add(KY_HIEU, "", leftTong + MonWidth, 0, 15, .Height)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 15
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black
                End With
                ' leftHP restarts at leftTong so that the three detail fields sit under their
                ' header labels.
                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    leftHP = leftTong
                    ' The first sub-column, under Thang 10, reads the bare KY_HIEU column, for
                    ' example M12_3.
                    fld = .Fields.Add("1M", KY_HIEU, leftHP, 0, dl_ct_width, 340)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        fld.Font.Name = "Times New Roman"
                        fld.Font.Size = 10
                    End If
                    leftHP += dl_ct_width

                    fld = .Fields.Add(CType(dtMonHoc.Rows(i)("Ten_mon"), String), "", leftHP, 0, 15, 340)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.LineWidth = 15
                    fld.BorderColor = Color.Black

                    ' The second sub-column, under Thang chữ, reads the column KY_HIEU + "_C".
                    fld = .Fields.Add("1M", KY_HIEU & "_C", leftHP, 0, dl_ct_width, 340)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        fld.Font.Name = "Times New Roman"
                        fld.Font.Size = 10
                    End If
                    leftHP += dl_ct_width

                    fld = .Fields.Add(CType(dtMonHoc.Rows(i)("Ten_mon"), String), "", leftHP, 0, 15, 340)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.LineWidth = 15
                    fld.BorderColor = Color.Black


                    ' The third sub-column, under Thang 4, reads the column KY_HIEU + "_4". The
                    ' divider after it lands on the block's right edge.
                    fld = .Fields.Add("1M", KY_HIEU & "_4", leftHP, 0, dl_ct_width, 340)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    If c1r.Fields.Contains("Ma_sv") Then
                        fld.Font.Name = c1r.Fields("Ma_sv").Font.Name
                        fld.Font.Size = c1r.Fields("Ma_sv").Font.Size
                    Else
                        fld.Font.Name = "Times New Roman"
                        fld.Font.Size = 10
                    End If
                    leftHP += dl_ct_width

                    fld = .Fields.Add(CType(dtMonHoc.Rows(i)("Ten_mon"), String), "", leftHP, 0, 15, 340)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.LineWidth = 15
                    fld.BorderColor = Color.Black

                End With
                ' The next subject starts one block width further right.
                leftTong += MonWidth
            Next i
        End If
    End Sub

    ''' <summary>
    ''' báo cáo mẫu danh sách ghi điểm cả lớp
    ''' </summary>
    ''' <param name="c1r"></param>
    ''' <param name="ReportName"></param>
    ''' <param name="DataReport"></param>
    ''' <param name="Tieu_de1"></param>
    ''' <param name="Tieu_de2"></param>
    ''' <param name="Tieu_de3"></param>
    ''' <remarks></remarks>
    Public Sub TaoBaoCaoMau(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As Object, _
              ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        ' ReportView_BLL provides the stored report definition. BaoCaoTieuDe_BLL, built with
        ' gobjUser's ID_dv and UserID, provides the title and signature texts. DataReport is typed
        ' as Object, so both DataView and other sources can be bound.
        Dim rpv As New ReportView_BLL()
        Dim tld As New BaoCaoTieuDe_BLL(gobjUser.ID_dv, gobjUser.UserID)
        ' LoadReportNote returns the definition as XML text. An empty string is taken to mean that
        ' no definition is stored, which leads to the prompt branch.
        Dim so_bao_cao As String = rpv.LoadReportNote(ReportName)
        If Not so_bao_cao = "" Then
            Dim xml As New XmlDocument
            ' With no resolver, the XmlDocument does not fetch external DTDs or entities
            ' referenced by the definition.
            xml.XmlResolver = Nothing
            xml.LoadXml(so_bao_cao)
            ' Loads the report named ReportName from the XML, replacing the current layout. The
            ' Le_trai, Do_rong and style fields that callers look up come from this definition.
            c1r.Load(xml, ReportName)

            ' The data is bound before callers add calculated fields, and those fields evaluate
            ' their column-name expressions against this recordset.
            c1r.DataSource.Recordset = DataReport
            ' Each title is set only when the template defines a field with that name; a missing
            ' field is skipped without error. The three layout routines pass an empty Tieu_de4.
            If c1r.Fields.Contains("Tieu_de1") Then c1r.Fields("Tieu_de1").Text = Tieu_de1
            If c1r.Fields.Contains("Tieu_de2") Then c1r.Fields("Tieu_de2").Text = Tieu_de2
            If c1r.Fields.Contains("Tieu_de3") Then c1r.Fields("Tieu_de3").Text = Tieu_de3
            If c1r.Fields.Contains("Tieu_de4") Then c1r.Fields("Tieu_de4").Text = Tieu_de4
            ' Only the first record of BaoCaoTieuDe_BLL is used. If there are none, the else
            ' branch clears every signature and header field so that no text stored in the
            ' template prints.
            If tld.Count > 0 Then
                If c1r.Fields.Contains("Tieu_de_ten_bo") Then c1r.Fields("Tieu_de_ten_bo").Text = tld.BaoCaoTieuDe(0).Tieu_de_ten_bo
                If c1r.Fields.Contains("Tieu_de_Ten_truong") Then c1r.Fields("Tieu_de_Ten_truong").Text = tld.BaoCaoTieuDe(0).Tieu_de_Ten_truong
                If c1r.Fields.Contains("Tieu_de_chuc_danh1") Then c1r.Fields("Tieu_de_chuc_danh1").Text = tld.BaoCaoTieuDe(0).Tieu_de_chuc_danh1
                If c1r.Fields.Contains("Tieu_de_chuc_danh2") Then c1r.Fields("Tieu_de_chuc_danh2").Text = tld.BaoCaoTieuDe(0).Tieu_de_chuc_danh2
                If c1r.Fields.Contains("Tieu_de_chuc_danh3") Then c1r.Fields("Tieu_de_chuc_danh3").Text = tld.BaoCaoTieuDe(0).Tieu_de_chuc_danh3
                If c1r.Fields.Contains("Tieu_de_chuc_danh4") Then c1r.Fields("Tieu_de_chuc_danh4").Text = tld.BaoCaoTieuDe(0).Tieu_de_chuc_danh4
                If c1r.Fields.Contains("Tieu_de_nguoi_ky1") Then c1r.Fields("Tieu_de_nguoi_ky1").Text = tld.BaoCaoTieuDe(0).Tieu_de_nguoi_ky1
                If c1r.Fields.Contains("Tieu_de_nguoi_ky2") Then c1r.Fields("Tieu_de_nguoi_ky2").Text = tld.BaoCaoTieuDe(0).Tieu_de_nguoi_ky2
                If c1r.Fields.Contains("Tieu_de_nguoi_ky3") Then c1r.Fields("Tieu_de_nguoi_ky3").Text = tld.BaoCaoTieuDe(0).Tieu_de_nguoi_ky3
                If c1r.Fields.Contains("Tieu_de_nguoi_ky4") Then c1r.Fields("Tieu_de_nguoi_ky4").Text = tld.BaoCaoTieuDe(0).Tieu_de_nguoi_ky4

                ' The place name is followed by today's date in Vietnamese form, ", Ngày d tháng m
                ' năm yyyy", with no leading zeros on day or month.
                If c1r.Fields.Contains("Tieu_de_noi_ky") Then c1r.Fields("Tieu_de_noi_ky").Text = tld.BaoCaoTieuDe(0).Tieu_de_noi_ky & ", Ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString
            Else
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

        Else
            ' When no definition is stored, the user is told and offered frmReportImport with the
            ' report name already filled in. Nothing is reloaded afterwards, so callers continue
            ' with the report object as it stands and use their default coordinates wherever
            ' template fields are absent.
            Thongbao("Không có nội dung báo cáo " & ReportName, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            If Thongbao("Bạn có bổ sung báo cáo vào không?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim FRI As New frmReportImport
                FRI.txtTen_cao_cao.Text = ReportName
                FRI.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one column per row of dtTP to the header and detail sections. Each column shows Ky_hieu
    ''' in the header and the value of column "TP" + ID_thanh_phan in the detail band.
    ''' </summary>
    Public Sub TaoBaoCaoBangDiemQuaTrinhBienDong(ByVal c1r As C1.C1Report.C1Report, ByVal ReportName As String, ByVal DataReport As Object, _
                                            ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)

        ' The template must be loaded first, since the Le_trai and Do_rong lookups below read its
        ' fields.
        Call TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        Dim fld As C1.C1Report.Field
        Dim leftTong, topTong, widthTong, heightTong As Double
        Dim i As Integer

        ' dtTP's row count is also the divisor for the column width, so an empty table adds
        ' nothing.
        If dtTP.Rows.Count > 0 Then
            ' The columns start at the left edge of Le_trai, or at 5415 twips without it.
            If c1r.Fields.Contains("Le_trai") Then
                leftTong = c1r.Fields("Le_trai").Left
            Else
                leftTong = 5415
            End If

            ' Do_rong's width is split evenly among the columns. Without that field, 3750 twips is
            ' used, so 3 rows give 1250 twips each, starting 405 below the header top with a
            ' height of 410.
            If c1r.Fields.Contains("Do_rong") Then
                widthTong = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                topTong = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    heightTong = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    heightTong = c1r.Fields("Do_rong").Top
                End If
            Else
                topTong = 405
                heightTong = 410
                widthTong = 3750 / dtTP.Rows.Count
            End If

            For i = 0 To dtTP.Rows.Count - 1
                With c1r.Sections(C1.C1Report.SectionTypeEnum.PageHeader)
                    ' Each header label starts 15 twips right of the column boundary, clearing the
                    ' divider, and is named "2TP" followed by ID_thanh_phan, for example "2TP7"
                    ' for ID 7.
                    fld = .Fields.Add("2TP" & dtTP.Rows(i).Item("ID_thanh_phan").ToString, CType(dtTP.Rows(i).Item("Ky_hieu"), String), leftTong + 15, topTong, widthTong, heightTong)
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 12
                    fld.Font.Bold = True

                    ' The divider is 5 twips wide at the column's right edge, named after Ky_hieu,
                    ' and as tall as the header label.
                    fld = .Fields.Add(CType(dtTP.Rows(i).Item("Ky_hieu"), String), "", leftTong + widthTong, topTong, 5, heightTong)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.LineWidth = 5
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black
                End With

                With c1r.Sections(C1.C1Report.SectionTypeEnum.Detail)
                    ' The calculated detail field, named "1TP" + ID, evaluates the expression "TP"
                    ' + ID, so ID 7 reads column TP7. It spans the full detail height.
                    fld = .Fields.Add("1TP" & dtTP.Rows(i).Item("ID_thanh_phan").ToString, "TP" & dtTP.Rows(i).Item("ID_thanh_phan").ToString, leftTong + 15, 0, widthTong, .Height)
                    fld.Calculated = True
                    fld.Align = C1.C1Report.FieldAlignEnum.CenterMiddle
                    fld.Font.Name = "Times New Roman"
                    fld.Font.Size = 12

                    ' The detail divider is named after Ten_thanh_phan and sits at the same x as
                    ' the header divider, keeping the grid lines continuous.
                    fld = .Fields.Add(CType(dtTP.Rows(i).Item("Ten_thanh_phan"), String), "", leftTong + widthTong, 0, 5, .Height)
                    fld.LineSlant = C1.C1Report.LineSlantEnum.Down
                    fld.BorderStyle = C1.C1Report.BorderStyleEnum.Solid
                    fld.BorderColor = Color.Black
                End With
                ' The next column starts one width further right. The loop follows dtTP's row
                ' order, so columns appear left to right in that order.
                leftTong += widthTong
            Next
        End If
    End Sub

#End Region

End Module
