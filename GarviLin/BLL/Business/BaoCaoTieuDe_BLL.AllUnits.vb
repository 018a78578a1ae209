Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    Partial Public Class BaoCaoTieuDe_BLL
        ''' <summary>
        ''' Each name serves three roles: column of svBaoCaoTieuDe, column of the DataRow given to
        ''' Save_BaoCaoTieuDe, and parameter name after "@". A row missing any of these columns
        ''' makes the save fail.
        ''' </summary>
        Private Shared ReadOnly TieuDe() As String = {"Tieu_de_ten_bo", "Tieu_de_Ten_truong", "Tieu_de_chuc_danh1", "Tieu_de_chuc_danh2", "Tieu_de_chuc_danh3", _
            "Tieu_de_chuc_danh4", "Tieu_de_nguoi_ky1", "Tieu_de_nguoi_ky2", "Tieu_de_nguoi_ky3", "Tieu_de_nguoi_ky4", "Tieu_de_noi_ky"}

        ''' <summary>The headings of every unit.</summary>
        Public Function Load_BaoCaoTieuDe_List() As DataTable
            Return UDB.SelectTable("SELECT ID_dv, " & String.Join(", ", TieuDe) & " FROM svBaoCaoTieuDe ORDER BY ID_dv")
        End Function

        ''' <summary>Stores the headings of the row's unit, adding the unit's row when it has none.</summary>
        Public Function Save_BaoCaoTieuDe(ByVal dr As DataRow) As Integer
            Dim ps As New List(Of SqlParameter) From {New SqlParameter("@ID_dv", dr("ID_dv").ToString.Trim)}
            For Each f As String In TieuDe
                ps.Add(New SqlParameter("@" & f, dr(f).ToString))
            Next
            ' The upsert inserts the unit's row, or on a duplicate ID_dv overwrites every heading.
            ' EXCLUDED is the row that was proposed. For example, "Tieu_de_noi_ky" yields
            ' "Tieu_de_noi_ky = EXCLUDED.Tieu_de_noi_ky". ON CONFLICT (ID_dv) requires a unique
            ' constraint on ID_dv.
            Return UDB.Execute("INSERT INTO svBaoCaoTieuDe (ID_dv, " & String.Join(", ", TieuDe) & ") VALUES (@ID_dv, @" & String.Join(", @", TieuDe) & ") " & _
                "ON CONFLICT (ID_dv) DO UPDATE SET " & String.Join(", ", TieuDe.Select(Function(f) f & " = EXCLUDED." & f)), ps.ToArray())
        End Function
    End Class
End Namespace
