Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The units (hrDonVi).</summary>
    Partial Public Class DonVi_BLL
        ''' <summary>
        ''' Every unit, ordered by code, with no department filter; the overload that takes a
        ''' department list narrows this.
        ''' </summary>
        Public Function Load_DonVi_List() As DataTable
            Return UDB.SelectTable("SELECT * FROM hrDonVi ORDER BY Ma_don_vi")
        End Function

        ''' <summary>True when another unit than ID_don_vi has the code Ma_don_vi.</summary>
        Public Function CheckExist_MaDonVi(ByVal Ma_don_vi As String, ByVal ID_don_vi As Integer) As Boolean
            ' The unit's own row is skipped. Editing unit 5 while keeping its code 'A' gives
            ' false; the result is true only when some other unit also has 'A'.
            Return UDB.SelectTable("SELECT 1 FROM hrDonVi WHERE Ma_don_vi = @Ma_don_vi AND ID_don_vi <> @ID_don_vi", _
                New SqlParameter("@Ma_don_vi", Ma_don_vi), New SqlParameter("@ID_don_vi", ID_don_vi)).Rows.Count > 0
        End Function

        Public Function Insert_DonVi(ByVal obj As DonVi) As Integer
            ' RETURNING ID_don_vi makes the insert yield the new key, which ExecuteScalar returns
            ' and CInt converts.
            Return CInt(UDB.ExecuteScalar("INSERT INTO hrDonVi (Ma_don_vi, Ten_don_vi, Ten_don_vi_viet_tat, Ten_don_vi_cap_tren, Dia_chi_don_vi, " & _
                "Email_don_vi, Fax_don_vi, So_dien_thoai_don_vi, Ma_so_thue_don_vi, Ghi_chu_don_vi) VALUES (@Ma_don_vi, @Ten_don_vi, @Ten_don_vi_viet_tat, " & _
                "@Ten_don_vi_cap_tren, @Dia_chi_don_vi, @Email_don_vi, @Fax_don_vi, @So_dien_thoai_don_vi, @Ma_so_thue_don_vi, @Ghi_chu_don_vi) RETURNING ID_don_vi", Params(obj)))
        End Function

        Public Function Update_DonVi(ByVal obj As DonVi, ByVal ID_don_vi As Integer) As Integer
            ' Params builds only the ten column values shared with Insert_DonVi. Copying them into
            ' a list lets the key for the WHERE clause be appended.
            Dim p As New List(Of SqlParameter)(Params(obj))
            p.Add(New SqlParameter("@ID_don_vi", ID_don_vi))
            ' Every column is rewritten from obj, so fields left empty in obj overwrite the stored
            ' values.
            Return UDB.Execute("UPDATE hrDonVi SET Ma_don_vi = @Ma_don_vi, Ten_don_vi = @Ten_don_vi, Ten_don_vi_viet_tat = @Ten_don_vi_viet_tat, " & _
                "Ten_don_vi_cap_tren = @Ten_don_vi_cap_tren, Dia_chi_don_vi = @Dia_chi_don_vi, Email_don_vi = @Email_don_vi, Fax_don_vi = @Fax_don_vi, " & _
                "So_dien_thoai_don_vi = @So_dien_thoai_don_vi, Ma_so_thue_don_vi = @Ma_so_thue_don_vi, Ghi_chu_don_vi = @Ghi_chu_don_vi " & _
                "WHERE ID_don_vi = @ID_don_vi", p.ToArray)
        End Function

        ''' <summary>Deletes a unit that has no departments; returns the rows deleted.</summary>
        Public Function Delete_DonVi(ByVal ID_don_vi As Integer) As Integer
            ' The NOT EXISTS guard makes this return 0 when the unit still has departments in
            ' hrPhongBan; 0 also means that no unit had that ID.
            Return UDB.Execute("DELETE FROM hrDonVi WHERE ID_don_vi = @ID_don_vi AND NOT EXISTS (SELECT 1 FROM hrPhongBan WHERE ID_don_vi = @ID_don_vi)", _
                New SqlParameter("@ID_don_vi", ID_don_vi))
        End Function

        ''' <summary>
        ''' The parameter names here must match the placeholders in both Insert_DonVi and
        ''' Update_DonVi. A new column needs an entry here and in both statements.
        ''' </summary>
        Private Shared Function Params(ByVal obj As DonVi) As SqlParameter()
            Return New SqlParameter() {New SqlParameter("@Ma_don_vi", obj.Ma_don_vi), New SqlParameter("@Ten_don_vi", obj.Ten_don_vi), _
                New SqlParameter("@Ten_don_vi_viet_tat", obj.Ten_don_vi_viet_tat), New SqlParameter("@Ten_don_vi_cap_tren", obj.Ten_don_vi_cap_tren), _
                New SqlParameter("@Dia_chi_don_vi", obj.Dia_chi_don_vi), New SqlParameter("@Email_don_vi", obj.Email_don_vi), _
                New SqlParameter("@Fax_don_vi", obj.Fax_don_vi), New SqlParameter("@So_dien_thoai_don_vi", obj.So_dien_thoai_don_vi), _
                New SqlParameter("@Ma_so_thue_don_vi", obj.Ma_so_thue_don_vi), New SqlParameter("@Ghi_chu_don_vi", obj.Ghi_chu_don_vi)}
        End Function
    End Class
End Namespace
