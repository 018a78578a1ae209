Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The marks of one student (by code) in detail: subject marks of each attempt and their parts.</summary>
    Partial Public Class ThongTinDiemSinhVien_BLL
        ''' <summary>One row per subject mark attempt of the student (Ma_sv), with its programme.</summary>
        Public Function getThongTinDiem(ByVal Ma_sv As String) As DataTable
            ' One row per svDiem record of the student, or one per svDiemHocPhan attempt where
            ' attempts exist; a record with no attempt still gives one row, its attempt columns
            ' NULL. COALESCE shows the attempt's TBCHP, Diem_so and Diem_chu when the attempt has
            ' them and the record's own otherwise. Credits come from the programme line and fall
            ' back to the subject's own count. The programme label is the text 'CTĐT ' joined to
            ' ID_dt, so programme 5 reads "CTĐT 5".
            Return UDB.SelectTable("SELECT d.ID_diem, d.ID_sv, d.ID_dt, s.Ma_sv, s.Ho_ten, l.Ten_lop, m.Ky_hieu, m.Ten_mon, COALESCE(c.So_hoc_trinh, m.So_hoc_trinh) AS So_hoc_trinh, " & _
                "'CTĐT ' || d.ID_dt AS Chuong_trinh_dao_tao, h.Lan_hoc AS Lan_hoc_hp, h.Lan_thi AS Lan_thi_hp, h.Hoc_ky AS Hoc_ky_hp, h.Nam_hoc AS Nam_hoc_hp, " & _
                "COALESCE(h.TBCHP, d.TBCHP) AS TBCHP, COALESCE(h.Diem_so, d.Diem_so) AS Diem_so, COALESCE(h.Diem_chu, d.Diem_chu) AS Diem_chu, d.Ghi_chu_hp, f.Cong_thuc_tinh_diem_TBCHP " & _
                "FROM svDiem d INNER JOIN svSinhVien s ON s.ID_sv=d.ID_sv LEFT JOIN svLop l ON l.ID_lop=s.ID_lop INNER JOIN svMonHoc m ON m.ID_mon=d.ID_mon LEFT JOIN svDiemHocPhan h ON h.ID_diem=d.ID_diem " & _
                "LEFT JOIN svChuongTrinhDaoTaoChiTiet c ON c.ID_dt=d.ID_dt AND c.ID_mon=d.ID_mon LEFT JOIN svDiemCongThuc f ON f.ID_cong_thuc=c.ID_cong_thuc " & _
                "WHERE s.Ma_sv=@Ma_sv ORDER BY h.Nam_hoc, h.Hoc_ky, m.Ten_mon, h.Lan_hoc, h.Lan_thi", New SqlParameter("@Ma_sv", Ma_sv))
        End Function

        ''' <summary>
        ''' The component marks of one mark record (ID_diem from getThongTinDiem), ordered by study
        ''' attempt, then test attempt, then the component's STT. Lan_kiem_tra is exposed as
        ''' Lan_thi. The Create and Modify column pairs both carry UserName and DateModify. The LEFT
        ''' JOIN keeps a mark whose component has no name row.
        ''' </summary>
        Public Function getThongTinDiemThanhPhan(ByVal ID_diem As Integer) As DataTable
            Return UDB.SelectTable("SELECT tp.ID_diem, tp.ID_thanh_phan, t.Ten_thanh_phan, tp.Diem, tp.Ty_le, tp.Nhom_thanh_phan, tp.Ty_le_nhom, tp.Lan_kiem_tra AS Lan_thi, tp.Lan_hoc AS Lan_hoc_tp, " & _
                "tp.Hoc_ky AS Hoc_ky_TP, tp.Nam_hoc AS Nam_hoc_TP, tp.UserName AS CreateUserName, tp.DateModify AS CreateDate, tp.UserName AS ModifyUserName, tp.DateModify AS ModifyDate " & _
                "FROM svDiemThanhPhan tp LEFT JOIN svThanhPhanMon t ON t.ID_thanh_phan=tp.ID_thanh_phan WHERE tp.ID_diem=@ID_diem ORDER BY tp.Lan_hoc, tp.Lan_kiem_tra, t.STT", New SqlParameter("@ID_diem", ID_diem))
        End Function

        ''' <summary>
        ''' The exam marks of one mark record, ordered by study attempt and then exam attempt, with
        ''' the same paired user and date columns as the component list.
        ''' </summary>
        Public Function getThongTinDiemThi(ByVal ID_diem As Integer) As DataTable
            Return UDB.SelectTable("SELECT ID_diem, Lan_thi, Lan_hoc AS Lan_hoc_thi, Hoc_ky AS Hoc_ky_thi, Nam_hoc AS Nam_hoc_thi, Diem_thi, Ghi_chu, UserName AS CreateUserName, DateModify AS CreateDate, " & _
                "UserName AS ModifyUserName, DateModify AS ModifyDate FROM svDiemThi WHERE ID_diem=@ID_diem ORDER BY Lan_hoc, Lan_thi", New SqlParameter("@ID_diem", ID_diem))
        End Function

        ''' <summary>
        ''' The practical marks of one mark record, in the same attempt order; only a creating-user
        ''' column is given.
        ''' </summary>
        Public Function getThongTinDiemThucHanh(ByVal ID_diem As Integer) As DataTable
            Return UDB.SelectTable("SELECT ID_diem, Lan_thi AS Lan_thi_thuc_hanh, Lan_hoc AS Lan_hoc_thuc_hanh, Hoc_ky AS Hoc_ky_thuc_hanh, Nam_hoc AS Nam_hoc_thuc_hanh, Diem_thuc_hanh, UserName AS CreateUserName " & _
                "FROM svDiemThucHanh WHERE ID_diem=@ID_diem ORDER BY Lan_hoc, Lan_thi", New SqlParameter("@ID_diem", ID_diem))
        End Function
    End Class
End Namespace
