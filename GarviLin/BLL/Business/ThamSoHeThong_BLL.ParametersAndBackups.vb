Imports System.Data.SqlClient
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The system parameters of a subsystem, their groups and changes, and the backup history.</summary>
    Partial Public Class ThamSoHeThong_BLL
        ''' <summary>The value of parameter ID_tham_so in a loaded list, or "".</summary>
        Public Function Doc_tham_so(ByVal dv As DataView, ByVal ID_tham_so As String) As String
            For i As Integer = 0 To dv.Count - 1
                If dv(i)("ID_tham_so").ToString = ID_tham_so Then Return dv(i)("Gia_tri").ToString
            Next
            Return ""
        End Function

        ''' <summary>The parameters of subsystem ID_ph, as read (unchanged rows), so that the callers
        ''' find those edited since by their row state.</summary>
        Public Function Load_ThamSoHeThong(ByVal ID_ph As Integer) As DataTable
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_tham_so, Ten_tham_so, Gia_tri, Ghi_chu, Active, UserName, DateModify, Nhom_tham_so, ID_ph " & _
                "FROM htThamSoHeThong WHERE ID_ph = @ID_ph ORDER BY Nhom_tham_so, ID_tham_so", New SqlParameter("@ID_ph", ID_ph))
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function Load_NhomThamSoHeThong(ByVal ID_ph As Integer) As DataTable
            Return UDB.SelectTable("SELECT DISTINCT Nhom_tham_so FROM htThamSoHeThong WHERE ID_ph = @ID_ph ORDER BY Nhom_tham_so", New SqlParameter("@ID_ph", ID_ph))
        End Function

        Public Function Update_ThamSoHeThong(ByVal ID_tham_so As String, ByVal Gia_tri As String, ByVal UserName As String) As Integer
            Return UDB.Execute("UPDATE htThamSoHeThong SET Gia_tri = @Gia_tri, UserName = @UserName, DateModify = LOCALTIMESTAMP WHERE ID_tham_so = @ID_tham_so", _
                New SqlParameter("@Gia_tri", Gia_tri), New SqlParameter("@UserName", UserName), New SqlParameter("@ID_tham_so", ID_tham_so))
        End Function

        ''' <summary>The backups made, latest first; empty arguments mean every database and device.</summary>
        Public Function Load_LichSu_SaoLuu(ByVal Database_name As String, ByVal Physical_device_name As String) As DataTable
            Return UDB.SelectTableSP("sp_htSaoLuuDuLieu_Load", New SqlParameter("@Database_name", Database_name), _
                New SqlParameter("@Physical_device_name", Physical_device_name))
        End Function

        ''' <summary>Backs the database's data up to file Physical_device_name on the database server
        ''' (its data folder when empty) and records it in the history.</summary>
        Public Function SaoLuuDuLieu(ByVal Database_name As String, ByVal Physical_device_name As String, ByVal Backup_name As String) As Integer
            Return UDB.ExecuteSP("sp_htSaoLuuDuLieu", New SqlParameter("@Database_name", Database_name), _
                New SqlParameter("@Physical_device_name", Physical_device_name), New SqlParameter("@Backup_name", Backup_name))
        End Function
    End Class
End Namespace
