' Lays out the all-program summary grid on the form. The grid has three header rows and one fixed
' row-number column. Every data column starts hidden. Then the student columns, the average and
' ranking columns, three or four columns per subject, and the compilation columns are shown and
' given captions. Some of these depend on the grading rules in clsDiemCore and on its
' Don_vi_su_dung code. Row numbering reads the student count from fgTongHopToanKhoa, so that grid
' must already be bound when this runs.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports GarviLin.UniLibrary
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Entity

Partial Public Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form

#Region "Report Grid"
    ''' <summary>
    ''' Expects fg.DataSource to expose a Table, for example a DataView. The layout relies on the
    ''' bound column names such as Ma_sv, TBCHT4 and the per-subject M-columns. Indexing a name the
    ''' grid lacks will fail.
    ''' </summary>
    Private Sub FormatFlexGridThangDiem(ByVal fg As C1FlexGrid)
        fg.Cols.Fixed = 1
        ' Rows 0–2 are header rows, so data starts at row 3. Only rows 0 and 1 have merging
        ' switched on here.
        fg.Rows.Fixed = 3
        fg.Rows.DefaultSize = 20
        fg.Rows(0).AllowMerging = True
        fg.Rows(1).AllowMerging = True
        fg.Rows(0).Height = 20
        fg.Rows(1).Height = 20
        fg.Rows(2).Height = 40

        fg.Cols(0).Width = 30
        Format_fix_region(fg)

        Dim column_name As String
        ' The copy is used only to read the column names and the row count. The bound table itself
        ' is not touched.
        Dim dt As DataTable = fg.DataSource.Table.Copy()
        ' Merge setup is skipped for an empty result, but column setup below still runs.
        If dt.Rows.Count > 0 Then
            Allow_merge(fg, dt.Columns.Count)
        End If

        ' Hides every bound column first. Only the columns switched back on below stay visible.
        For i As Integer = 0 To dt.Columns.Count - 1
            fg.Cols.Item(dt.Columns.Item(i).ColumnName.ToString()).Visible = False
        Next
        fg.Cols.Item(0).Visible = True

        fg.Item(0, 0) = My.Resources.STT
        fg.Item(1, 0) = My.Resources.STT
        fg.Item(2, 0) = "TT"
        fg.Cols(0).Width = 30
        fg.Cols(0).TextAlign = TextAlignEnum.CenterCenter
        fg.Cols(0).AllowMerging = True

        ' Numbers come from fgTongHopToanKhoa's view, not from fg. For five students, rows 3–7 get
        ' 1 to 5.
        Dim dvsv As DataView = fgTongHopToanKhoa.DataSource
        For i As Integer = 0 To dvsv.Count - 1
            fg.Item(i + 3, 0) = i + 1
        Next

        'Ma_sv, Ho_ten, Ngay_sinh
        fg.Cols.Item("Ma_sv").Visible = True
        fg.Item(0, "Ma_sv") = My.Resources.Ma_sv
        fg.Item(1, "Ma_sv") = My.Resources.Ma_sv
        fg.Item(2, "Ma_sv") = My.Resources.Ma_sv
        fg.Cols.Item("Ma_sv").Width = 80
        fg.Cols.Item("Ma_sv").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("Ma_sv").AllowMerging = True

        fg.Cols.Item("Ho_ten").Visible = True
        fg.Item(0, "Ho_ten") = My.Resources.Ho_ten
        fg.Item(1, "Ho_ten") = My.Resources.Ho_ten
        fg.Item(2, "Ho_ten") = My.Resources.Ho_ten
        fg.Cols.Item("Ho_ten").Width = 160
        fg.Cols.Item("Ho_ten").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols.Item("Ho_ten").AllowMerging = True

        fg.Cols.Item("Ngay_sinh").Visible = True
        fg.Item(0, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Item(1, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Item(2, "Ngay_sinh") = My.Resources.Ngay_sinh
        fg.Cols.Item("Ngay_sinh").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("Ngay_sinh").Width = 80
        fg.Cols.Item("Ngay_sinh").AllowMerging = True

        fg.Cols.Item("Noi_sinh").Visible = True
        fg.Item(0, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Item(1, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Item(2, "Noi_sinh") = My.Resources.Noi_sinh
        fg.Cols.Item("Noi_sinh").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols.Item("Noi_sinh").Width = 100
        fg.Cols.Item("Noi_sinh").AllowMerging = True
        ' Noi_sinh is set up as usual and then hidden again when the unit code is "DHSPHN".
        If clsDiemCore.Don_vi_su_dung = "DHSPHN" Then
            fg.Cols.Item("Noi_sinh").Visible = False
        End If


        fg.Cols.Item("Ten_lop").Visible = True
        fg.Item(0, "Ten_lop") = My.Resources.Ten_lop
        fg.Item(1, "Ten_lop") = My.Resources.Ten_lop
        fg.Item(2, "Ten_lop") = My.Resources.Ten_lop
        fg.Cols.Item("Ten_lop").TextAlign = TextAlignEnum.LeftCenter
        fg.Cols.Item("Ten_lop").Width = 100
        fg.Cols.Item("Ten_lop").AllowMerging = True

        ' TBCHT4 is shown under credit-based rules, or for unit "CDSPLS" under QuyChe92, QuyChe91
        ' or QuyChe81. Its captions and width are set either way. VB Or/And evaluate every operand
        ' here.
        If clsDiemCore.QuyChe.Quy_che_theo_tin_chi Or _
            (clsDiemCore.Don_vi_su_dung = "CDSPLS" And (clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81)) Then
            fg.Cols.Item("TBCHT4").Visible = True

        Else
            fg.Cols.Item("TBCHT4").Visible = False
        End If
        fg.Item(0, "TBCHT4") = My.Resources.TBCHT4
        fg.Item(1, "TBCHT4") = My.Resources.TBCHT4
        fg.Item(2, "TBCHT4") = My.Resources.TBCHT4
        fg.Cols.Item("TBCHT4").Width = 40
        fg.Cols.Item("TBCHT4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("TBCHT4").AllowMerging = True

        fg.Cols.Item("TBCHT4").AllowMerging = True


        ' Xep_loai4 uses the same visibility test as TBCHT4, so the two columns appear or
        ' disappear together.
        If clsDiemCore.QuyChe.Quy_che_theo_tin_chi Or _
            (clsDiemCore.Don_vi_su_dung = "CDSPLS" And (clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe92 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe91 Or clsDiemCore.QuyChe.Quy_che = EnumQuyChe.QuyChe81)) Then
            fg.Cols.Item("Xep_loai4").Visible = True

        Else
            fg.Cols.Item("Xep_loai4").Visible = False
        End If


        fg.Item(0, "Xep_loai4") = My.Resources.Xep_loai4
        fg.Item(1, "Xep_loai4") = My.Resources.Xep_loai4
        fg.Item(2, "Xep_loai4") = My.Resources.Xep_loai4
        fg.Cols.Item("Xep_loai4").Width = 80
        fg.Cols.Item("Xep_loai4").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("Xep_loai4").AllowMerging = True


        fg.Cols.Item("TBCHT10").Visible = True
        fg.Item(0, "TBCHT10") = My.Resources.TBCHT10
        fg.Item(1, "TBCHT10") = My.Resources.TBCHT10
        fg.Item(2, "TBCHT10") = My.Resources.TBCHT10
        fg.Cols.Item("TBCHT10").Width = 45
        fg.Cols.Item("TBCHT10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("TBCHT10").AllowMerging = True

        fg.Cols.Item("Xep_loai10").Visible = True
        fg.Item(0, "Xep_loai10") = My.Resources.Xep_loai10
        fg.Item(1, "Xep_loai10") = My.Resources.Xep_loai10
        ' Row 2 gets its own text here. Only rows 0 and 1 share a caption for this column.
        fg.Item(2, "Xep_loai10") = "Xếp loại TBCHP"
        fg.Cols.Item("Xep_loai10").Width = 80
        fg.Cols.Item("Xep_loai10").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("Xep_loai10").AllowMerging = True

        fg.Cols.Item("So_mon_no").Visible = True
        fg.Item(0, "So_mon_no") = My.Resources.So_mon_no
        fg.Item(1, "So_mon_no") = My.Resources.So_mon_no
        fg.Item(2, "So_mon_no") = My.Resources.So_mon_no
        fg.Cols.Item("So_mon_no").Width = 30
        fg.Cols.Item("So_mon_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("So_mon_no").AllowMerging = True

        fg.Cols.Item("So_tin_chi_no").Visible = True
        If clsDiemCore.QuyChe.Quy_che_theo_tin_chi Then
            fg.Item(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            fg.Item(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            fg.Item(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
        Else
            fg.Item(0, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            fg.Item(1, "So_tin_chi_no") = My.Resources.So_tin_chi_no
            fg.Item(2, "So_tin_chi_no") = My.Resources.So_tin_chi_no
        End If

        fg.Cols.Item("So_tin_chi_no").Width = 30
        ' Thousands grouping with at least one digit, so zero shows as 0.
        fg.Cols.Item("So_tin_chi_no").Format = "###,###0"
        fg.Cols.Item("So_tin_chi_no").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("So_tin_chi_no").AllowMerging = True

        'cac mon
        For i As Integer = 0 To clsDiemCore.MonHoc.Count - 1
            With clsDiemCore.MonHoc(i)
                ' Separators in the credit value become underscores, so ID 12 with 2.5 credits
                ' gives "M12_2_5" whichever decimal separator ToString uses. The siblings add "_4"
                ' and "_C", plus "Lan1" for unit "HVYDHCTVN".
                column_name = "M" & .ID_mon.ToString & "_" & .So_hoc_trinh.ToString.Replace(",", "_").Replace(".", "_")
                ' The column must exist both in the data table and in the grid. Only the base name
                ' is checked. The "_4", "_C" and "Lan1" siblings are assumed to exist with it.
                If dt.Columns.Contains(column_name) Then
                    If Not fg.Cols.IndexOf(column_name) = -1 Then
                        If clsDiemCore.Don_vi_su_dung = "HVYDHCTVN" Then
                            fg.Cols.Item(column_name & "Lan1").Visible = True
                        End If
                        fg.Cols.Item(column_name).Visible = True
                        fg.Cols.Item(column_name & "_4").Visible = True
                        fg.Cols.Item(column_name & "_C").Visible = True
                        ' The row-0 caption is the full subject name or its Ky_hieu code,
                        ' depending on the checkbox. It is repeated across the subject's columns
                        ' so merging in row 0 can span them.
                        If chkHien_thi_ten_mon.Checked = True Then
                            If clsDiemCore.Don_vi_su_dung = "HVYDHCTVN" Then
                                fg.Item(0, column_name & "Lan1") = .Ten_mon
                            End If
                            fg.Item(0, column_name) = .Ten_mon
                            fg.Item(0, column_name & "_4") = .Ten_mon
                            fg.Item(0, column_name & "_C") = .Ten_mon
                        Else
                            If clsDiemCore.Don_vi_su_dung = "HVYDHCTVN" Then
                                fg.Item(0, column_name & "Lan1") = .Ky_hieu
                            End If
                            fg.Item(0, column_name) = .Ky_hieu
                            fg.Item(0, column_name & "_4") = .Ky_hieu
                            fg.Item(0, column_name & "_C") = .Ky_hieu
                        End If
                        If clsDiemCore.Don_vi_su_dung = "HVYDHCTVN" Then
                            fg.Item(1, column_name & "Lan1") = .So_hoc_trinh.ToString & Encode(i)
                        End If
                        ' Row 1 shows the credit value followed by Encode of the subject's
                        ' position i. The text therefore depends on the subject's index as well as
                        ' its credits.
                        fg.Item(1, column_name) = .So_hoc_trinh.ToString & Encode(i)
                        fg.Item(1, column_name & "_4") = .So_hoc_trinh.ToString & Encode(i)
                        fg.Item(1, column_name & "_C") = .So_hoc_trinh.ToString & Encode(i)
                        ' For "HVYDHCTVN", the base column holds the second attempt and Lan1 the
                        ' first. Other units label the base column as the 10-point score, _4 as
                        ' the 4-point score and _C as the letter grade.
                        If clsDiemCore.Don_vi_su_dung = "HVYDHCTVN" Then
                            fg.Item(2, column_name & "Lan1") = "Lần 1"
                            fg.Item(2, column_name) = "Lần 2"
                            fg.Item(2, column_name & "_C") = "Chữ"
                            fg.Item(2, column_name & "_4") = "TC"
                        Else
                            fg.Item(2, column_name) = "Thang 10"
                            fg.Item(2, column_name & "_4") = "Thang 4"
                            fg.Item(2, column_name & "_C") = "Điểm chữ"
                        End If

                        If clsDiemCore.Don_vi_su_dung = "HVYDHCTVN" Then
                            fg.Cols(column_name & "Lan1").Width = 48
                        End If
                        fg.Cols(column_name).Width = 48
                        fg.Cols(column_name & "_4").Width = 48
                        fg.Cols(column_name & "_C").Width = 45
                        If clsDiemCore.Don_vi_su_dung = "HVYDHCTVN" Then
                            fg.Cols(column_name & "Lan1").TextAlign = TextAlignEnum.CenterCenter
                        End If

                        fg.Cols(column_name).TextAlign = TextAlignEnum.CenterCenter
                        fg.Cols(column_name & "_4").TextAlign = TextAlignEnum.CenterCenter
                        fg.Cols(column_name & "_C").TextAlign = TextAlignEnum.CenterCenter

                    End If
                End If
            End With
        Next

        'Ngay_tong_hop
        fg.Cols.Item("Ngay_tong_hop").Visible = True
        fg.Item(0, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Item(1, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Item(2, "Ngay_tong_hop") = My.Resources.Ngay_tong_hop
        fg.Cols.Item("Ngay_tong_hop").Width = 90
        fg.Cols.Item("Ngay_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("Ngay_tong_hop").AllowMerging = True

        fg.Cols.Item("Nguoi_tong_hop").Visible = True
        fg.Item(0, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Item(1, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Item(2, "Nguoi_tong_hop") = My.Resources.Nguoi_tong_hop
        fg.Cols.Item("Nguoi_tong_hop").Width = 90
        fg.Cols.Item("Nguoi_tong_hop").TextAlign = TextAlignEnum.CenterCenter
        fg.Cols.Item("Nguoi_tong_hop").AllowMerging = True

        ' Only the final value, 11, remains in effect. Eleven columns after the fixed column stay
        ' in place when scrolling horizontally.
        fg.Cols.Frozen = 0
        fg.Cols.Frozen = 1
        fg.Cols.Frozen = 2
        fg.Cols.Frozen = 3
        fg.Cols.Frozen = 4
        fg.Cols.Frozen = 5
        fg.Cols.Frozen = 6
        fg.Cols.Frozen = 7
        fg.Cols.Frozen = 8
        fg.Cols.Frozen = 9
        fg.Cols.Frozen = 10
        fg.Cols.Frozen = 11

        ' Styling is applied last, after visibility, captions and widths are settled.
        Set_Style(fg)

    End Sub


#End Region


End Class
