Option Strict Off
Option Explicit On

Imports GarviLin.Common.Utility
Imports GarviLin.Common.Constants
Imports GarviLin.CatalogueENTITY
Imports GarviLin.CatalogueBLL
Imports GarviLin.CatalogueBLL.clsCatalogue
Imports System.Data.SqlClient
Imports GarviLin.Common.Users
Imports GarviLin.UniLibrary
Imports C1.C1Report
Imports GarviLin.Machine
Imports GarviLin.MarkCORE.clsMARKCORE
Imports GarviLin.BussinessLogicLayer
Partial Module mdlBaoCaoTongHop

#Region "Tạo báo cáo tracking"

    ''' <summary>
    ''' Holds a grouped field's width, left position and height as plain get/set properties, each
    ''' starting at 0 and kept with no checks on the values.
    ''' </summary>
    Public Class FieldNhomBaoCao
        Private mFieldWidthNhom As Integer = 0
        Private mFieldLeftNhom As Integer = 0
        Private mFieldHeightNhom As Integer = 0


        Public Property FieldWidthNhom() As Integer
            Get
                Return mFieldWidthNhom
            End Get
            Set(Value As Integer)
                mFieldWidthNhom = Value
            End Set
        End Property

        Public Property FieldLeftNhom() As Integer
            Get
                Return mFieldLeftNhom
            End Get
            Set(Value As Integer)
                mFieldLeftNhom = Value
            End Set
        End Property

        Public Property FieldHeightNhom() As Integer
            Get
                Return mFieldHeightNhom
            End Get
            Set(ByVal value As Integer)
                mFieldHeightNhom = Value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Builds a course-results report by first calling TaoBaoCaoMau, then adding one page-header
    ''' label and one per-record value column for each row of dtTP, laid out left to right across a
    ''' fixed band. The parameters are ByVal, so the layout values it recalculates are not passed
    ''' back to the caller.
    ''' </summary>
    Public Sub TaoBaoCaoBangKetQuaDiemHocPhan(ByVal c1r As C1Report, ByVal FieldWidth As Double, ByVal FieldLeft As Integer, ByVal FieldTop As Integer, ByVal FieldHeight As Integer, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        ' When dtTP has no rows, the report is left as TaoBaoCaoMau built it, and the divisions by
        ' the row count below are never reached.
        If dtTP.Rows.Count > 0 Then
            ' A template field named "Le_trai", if present, replaces the passed-in left edge, so
            ' the columns start where the template's left-margin field starts.
            If c1r.Fields.Contains("Le_trai") Then
                FieldLeft = c1r.Fields("Le_trai").Left
            End If
            If c1r.Fields.Contains("Do_rong") Then
                ' The width of the template's "Do_rong" field is shared evenly among the
                ' components; for example, a width of 6000 with 3 rows gives 2000 per column.
                FieldWidth = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                FieldTop = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    ' The header height runs from the top of "Do_rong" down to the height of
                    ' "Le_trai"; for example, a height of 900 and a top of 300 give 600.
                    FieldHeight = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    FieldHeight = c1r.Fields("Do_rong").Top
                End If
            Else
                ' With no "Do_rong" template field, the passed-in FieldWidth is treated as the
                ' total band width and is split the same way.
                FieldWidth = FieldWidth / dtTP.Rows.Count
            End If

            For r As Integer = 0 To dtTP.Rows.Count - 1
                ' In the page header each component gets a bold label showing its Ky_hieu value,
                ' named "2TP" plus its ID and inset 15 units from the column's left edge.
                Dim Section As Section = c1r.Sections(SectionTypeEnum.PageHeader)
                ' tạo header của các thành phần Giữa và cuối kỳ
                Dim mField As Field = Section.Fields.Add("2TP" & dtTP.Rows(r)("ID_thanh_phan").ToString, dtTP.Rows(r)("Ky_hieu"), FieldLeft + 15, FieldTop, FieldWidth, FieldHeight)
                With mField
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 10
                    .Font.Bold = True
                End With
                ' A 5-unit-wide slanted line field at the column's right edge (FieldLeft +
                ' FieldWidth) draws the vertical separator after this component's header.
                mField = Section.Fields.Add(dtTP.Rows(r)("Ten_thanh_phan"), "", FieldLeft + FieldWidth, FieldTop, 5, FieldHeight)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .LineWidth = 5
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With


                ' đưa ra các thông tin chi tiết của thành phần đánh giá
                Dim Section1 As Section = c1r.Sections(SectionTypeEnum.Detail)
                ' This detail field is calculated, so the text "TP" plus the component ID is
                ' evaluated for each record; the report data must therefore supply a matching
                ' TP<ID> value. The field spans the full detail-section height.
                mField = Section1.Fields.Add("1TP" & dtTP.Rows(r)("ID_thanh_phan").ToString, "TP" & dtTP.Rows(r)("ID_thanh_phan").ToString, FieldLeft + 15, 0, FieldWidth, Section1.Height)
                With mField
                    .Calculated = True
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 12
                End With
                ' A matching separator in the detail section keeps the vertical rule unbroken from
                ' the header down through every record row.
                mField = Section1.Fields.Add(dtTP.Rows(r)("Ten_thanh_phan"), "", FieldLeft + FieldWidth, 0, 5, Section1.Height)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With

                ' FieldLeft is an Integer while FieldWidth is a Double, so each step is rounded
                ' when it is stored; with a width of 1333.33, the left edges go 0, 1333, 2666 and
                ' so on.
                FieldLeft += FieldWidth
            Next
        End If
    End Sub

    ''' <summary>
    ''' Produces the same per-component layout as TaoBaoCaoBangKetQuaDiemHocPhan, step for step, for
    ''' subjects reported with separate theory and practice parts; it keeps the same field names,
    ''' the same offsets and the same reliance on TP&lt;ID&gt; values.
    ''' </summary>
    Public Sub TaoBaoCaoBangKetQuaDiemHocPhan_Mon_lythuyet_thuchanh(ByVal c1r As C1Report, ByVal FieldWidth As Double, ByVal FieldLeft As Integer, ByVal FieldTop As Integer, ByVal FieldHeight As Integer, ByVal ReportName As String, ByVal DataReport As Object, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal dtTP As DataTable)
        ' báo cáo theo môn học lý thuyết và thực hành
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, "")

        If dtTP.Rows.Count > 0 Then
            If c1r.Fields.Contains("Le_trai") Then
                FieldLeft = c1r.Fields("Le_trai").Left
            End If
            If c1r.Fields.Contains("Do_rong") Then
                FieldWidth = c1r.Fields("Do_rong").Width / dtTP.Rows.Count
                FieldTop = c1r.Fields("Do_rong").Top
                If c1r.Fields.Contains("Le_trai") Then
                    FieldHeight = c1r.Fields("Le_trai").Height - c1r.Fields("Do_rong").Top
                Else
                    FieldHeight = c1r.Fields("Do_rong").Top
                End If
            Else
                FieldWidth = FieldWidth / dtTP.Rows.Count
            End If

            For r As Integer = 0 To dtTP.Rows.Count - 1
                Dim Section As Section = c1r.Sections(SectionTypeEnum.PageHeader)
                ' tạo header của các thành phần Giữa và cuối kỳ
                Dim mField As Field = Section.Fields.Add("2TP" & dtTP.Rows(r)("ID_thanh_phan").ToString, dtTP.Rows(r)("Ky_hieu"), FieldLeft + 15, FieldTop, FieldWidth, FieldHeight)
                With mField
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 10
                    .Font.Bold = True
                End With
                mField = Section.Fields.Add(dtTP.Rows(r)("Ten_thanh_phan"), "", FieldLeft + FieldWidth, FieldTop, 5, FieldHeight)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .LineWidth = 5
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With


                ' đưa ra các thông tin chi tiết của thành phần đánh giá
                Dim Section1 As Section = c1r.Sections(SectionTypeEnum.Detail)
                mField = Section1.Fields.Add("1TP" & dtTP.Rows(r)("ID_thanh_phan").ToString, "TP" & dtTP.Rows(r)("ID_thanh_phan").ToString, FieldLeft + 15, 0, FieldWidth, Section1.Height)
                With mField
                    .Calculated = True
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 12
                End With

                mField = Section1.Fields.Add(dtTP.Rows(r)("Ten_thanh_phan"), "", FieldLeft + FieldWidth, 0, 5, Section1.Height)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With
                FieldLeft += FieldWidth
            Next
        End If
    End Sub


    ' phân loại xếp loại học tập
    Public Sub TaoBaoCaoPhanLoaiHocTap(ByVal c1r As C1Report, ByVal ReportName As String, ByVal DataReport As DataView, ByVal dtXepLoai As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String)
        ' Builds a ranking-distribution report: after the base report is set up, each row of
        ' dtXepLoai gets a header column split into a count ("SL") half and a percentage ("%")
        ' half, with matching calculated values in the detail section.
        TaoBaoCaoMau(c1r, ReportName, DataReport, Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4)

        If dtXepLoai.Rows.Count > 0 Then
            ' A fixed total width of 12079 is shared among the rankings, and the result is rounded
            ' on assignment to Integer; for example, 3 rankings give 4026 each and 4 give 3020
            ' each.
            Dim intFieldWidth As Integer = 12079 / dtXepLoai.Rows.Count
            ' The ranking columns start at a fixed left position of 4005, so anything drawn to the
            ' left of that point comes from the base template.
            Dim intLeftSLPT As Integer = 4005
            ' Each ranking column is halved for its two sub-columns; a width of 4026 gives 2013
            ' for SL and 2013 for %.
            Dim intFieldWidthSLPT As Integer = intFieldWidth / 2
            Dim strNote As String = ""

            strNote = "Ghi chú tên học phần: " & vbCrLf

            For r As Integer = 0 To dtXepLoai.Rows.Count - 1
                Dim Section As Section = c1r.Sections(SectionTypeEnum.PageHeader)
                ' The ranking caption spans the full header height of 1335. The SL and %
                ' sub-labels are placed over it starting at top 915, so the caption area above
                ' them is about 915 high.
                Dim mField As Field = Section.Fields.Add("2" & dtXepLoai.Rows(r)("ID_xep_loai").ToString, dtXepLoai.Rows(r)("Xep_loai"), intLeftSLPT + 15, 0, intFieldWidth, 1335)
                With mField
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 12
                    .Font.Bold = True
                End With
                mField = Section.Fields.Add("3" & dtXepLoai.Rows(r)("ID_xep_loai").ToString, "SL", intLeftSLPT + 15, 915, intFieldWidthSLPT, 360)
                With mField
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 12
                    .Font.Bold = True
                End With
                ' A short separator between the SL and % halves, starting at 915 with height 450,
                ' divides only the lower part of the header.
                mField = Section.Fields.Add(dtXepLoai.Rows(r)("ID_xep_loai").ToString, "", intLeftSLPT + intFieldWidthSLPT, 915, 5, 450)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .LineWidth = 5
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With
                mField = Section.Fields.Add("4" & dtXepLoai.Rows(r)("ID_xep_loai").ToString, "%", intLeftSLPT + 15 + intFieldWidthSLPT, 915, intFieldWidthSLPT, 360)
                With mField
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 12
                    .Font.Bold = True
                End With
                ' A full-height separator at the column's right edge closes this ranking's header
                ' block.
                mField = Section.Fields.Add(dtXepLoai.Rows(r)("ID_xep_loai").ToString, "", intLeftSLPT + intFieldWidth, 0, 5, 1335)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .LineWidth = 5
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With


                ' đưa ra các thông tin chi tiết chỉ số phân loại của xếp loại xuất hiện chi tiết
                Dim Section1 As Section = c1r.Sections(SectionTypeEnum.Detail)
                ' A calculated count field whose expression is "SL" plus the ranking ID expects
                ' the data to supply an SL<ID> value for each record.
                mField = Section1.Fields.Add("1SL" & dtXepLoai.Rows(r)("ID_xep_loai").ToString, "SL" & dtXepLoai.Rows(r)("ID_xep_loai").ToString, intLeftSLPT + 15, 0, intFieldWidthSLPT, 340)
                With mField
                    .Calculated = True
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 12
                End With

                mField = Section1.Fields.Add(dtXepLoai.Rows(r)("ID_xep_loai"), "", intLeftSLPT + intFieldWidthSLPT, 0, 5, 340)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With

                ' The percentage field evaluates PT<ID> and sits in the right half of the column,
                ' offset by the SL width.
                mField = Section1.Fields.Add("1PT" & dtXepLoai.Rows(r)("ID_xep_loai").ToString, "PT" & dtXepLoai.Rows(r)("ID_xep_loai").ToString, intLeftSLPT + 15 + intFieldWidthSLPT, 0, intFieldWidthSLPT, 340)
                With mField
                    .Calculated = True
                    .Align = FieldAlignEnum.JustMiddle
                    .Font.Name = "Times New Roman"
                    .Font.Size = 12
                End With

                mField = Section1.Fields.Add(dtXepLoai.Rows(r)("ID_xep_loai"), "", intLeftSLPT + intFieldWidth, 0, 5, 340)
                With mField
                    .LineSlant = LineSlantEnum.Up
                    .BorderStyle = BorderStyleEnum.Solid
                    .BorderColor = Color.Black
                End With

                ' Moves the left edge right by one full column, so each ranking's block sits
                ' directly after the previous one.
                intLeftSLPT += intFieldWidth
            Next
        End If
    End Sub

#End Region

End Module
