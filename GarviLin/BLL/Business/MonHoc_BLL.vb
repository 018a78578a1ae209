Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>Subjects (svMonHoc), all of them or those of the programmes dsID_dt (term Ky_thu, 0 all).</summary>
    Partial Public Class MonHoc_BLL
        ''' <summary>
        ''' The empty string means no programme filter, and DanhSachMonHoc then returns every
        ''' subject.
        ''' </summary>
        Protected mdsID_dt As String = ""
        Protected mKy_thu As Integer

        ''' <summary>
        ''' Leaves mdsID_dt as "" and mKy_thu as 0, so DanhSachMonHoc lists all subjects.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal dsID_dt As String, ByVal Ky_thu As Integer)
            mdsID_dt = dsID_dt
            mKy_thu = Ky_thu
        End Sub

        ''' <summary>
        ''' A Nothing value is sent as DBNull.Value, that is, SQL NULL.
        ''' </summary>
        Protected Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
            Return New SqlParameter(Name, If(Value, DBNull.Value))
        End Function

        Public Function DanhSachMonHoc() As DataTable
            ' Any non-empty programme text switches to the programme-filtered list.
            If mdsID_dt <> "" Then Return DanhSach_MonHoc()
            Return UDB.SelectTable("SELECT 0 AS Chon, m.* FROM svMonHoc m ORDER BY m.Ten_mon")
        End Function

        ''' <summary>The subjects of the programmes with their credits and term; ID_mon and Ten_mon first, as the subject combos take value and text from the first two columns.</summary>
        ''' <remarks>The class picker hands the programmes either as a list of IDs or as its query of them (ID_dt_list_new).</remarks>
        Public Function DanhSach_MonHoc() As DataTable
            ' By default mdsID_dt is read as a comma-separated id list. For example, "3,7" becomes
            ' the array {3,7}, and c.ID_dt must be one of them.
            Dim ds As String = "c.ID_dt = ANY(string_to_array(@dsID_dt, ',')::int[])"
            ' Text that starts with SELECT, ignoring leading spaces and case, is written into the
            ' statement as an IN subquery instead of being split into ids.
            If mdsID_dt.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then ds = "(c.ID_dt IN (" & mdsID_dt & ") OR @dsID_dt='')"
            ' DISTINCT merges a subject that appears in several programmes with the same credits
            ' and term; differing So_hoc_trinh or Ky_thu still give separate rows. An empty
            ' mdsID_dt is sent as "0", so the array is {0}. With mKy_thu 2, only rows with Ky_thu
            ' 2 are kept.
            Return UDB.SelectTable("SELECT DISTINCT m.ID_mon, m.Ten_mon, m.Ky_hieu, m.ID_bm, c.So_hoc_trinh, c.Ky_thu, 0 AS Chon FROM svMonHoc m INNER JOIN svChuongTrinhDaoTaoChiTiet c ON c.ID_mon=m.ID_mon " & _
                "WHERE " & ds & " AND (c.Ky_thu=@Ky_thu OR @Ky_thu=0) ORDER BY m.Ten_mon", P("@dsID_dt", If(mdsID_dt = "", "0", mdsID_dt)), P("@Ky_thu", mKy_thu))
        End Function

        ''' <summary>
        ''' Runs DanhSach_MonHoc with the constructor's programmes and term, then filters in memory.
        ''' ToTable returns a new table holding only the rows with that ID_bm.
        ''' </summary>
        Public Function DanhSach_MonHoc_BoMon(ByVal ID_bm As Integer) As DataTable
            Dim dt As DataTable = DanhSach_MonHoc()
            dt.DefaultView.RowFilter = "ID_bm=" & ID_bm
            Return dt.DefaultView.ToTable()
        End Function

        ''' <summary>The subjects as "code - name" for choosing.</summary>
        Public Function DanhSachHocPhan() As DataTable
            ' Ky_hieu "CS101" and Ten_mon "Intro" give "CS101 - Intro". A null on either side
            ' makes Ten_hoc_phan null.
            Return UDB.SelectTable("SELECT CAST(0 AS bit) AS Chon, ID_mon, Ky_hieu, Ten_mon, Ky_hieu || ' - ' || Ten_mon AS Ten_hoc_phan FROM svMonHoc ORDER BY Ten_mon")
        End Function

        ''' <summary>
        ''' When no row matches, a new MonHoc with its default field values is returned rather than
        ''' Nothing.
        ''' </summary>
        Public Function GetMonHoc(ByVal ID_mon As Integer) As MonHoc
            Dim o As New MonHoc
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM svMonHoc WHERE ID_mon=@ID_mon", P("@ID_mon", ID_mon))
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    o.ID_mon = CInt(.Item("ID_mon")) : o.Ky_hieu = .Item("Ky_hieu").ToString() : o.Ten_mon = .Item("Ten_mon").ToString()
                    o.Ten_tieng_anh = .Item("Ten_tieng_anh").ToString() : o.ID_bm = CInt(.Item("ID_bm")) : o.ID_he = CInt(.Item("ID_he"))
                    ' The value is turned into text with the invariant culture and read by Val,
                    ' which expects "." as the decimal point. So 2.5 gives 2.5 whatever the
                    ' machine culture, and a null gives "" and so 0.
                    o.So_hoc_trinh = Val(Convert.ToString(.Item("So_hoc_trinh"), Globalization.CultureInfo.InvariantCulture))
                    ' The integer flag columns become Booleans, where any non-zero value is True.
                    o.Chat_luong_cao = CInt(.Item("Chat_luong_cao")) <> 0 : o.HP_thuc_hanh = CInt(.Item("HP_thuc_hanh")) <> 0 : o.Mon_chung_chi = CInt(.Item("Mon_chung_chi")) <> 0
                End With
            End If
            Return o
        End Function

        ''' <summary>
        ''' Codes need only be unique within one ID_he; the same Ky_hieu under a different ID_he
        ''' gives False.
        ''' </summary>
        Public Function CheckExistKyHieu(ByVal Ky_hieu As String, ByVal ID_he As Integer) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svMonHoc WHERE Ky_hieu=@Ky_hieu AND ID_he=@ID_he", P("@Ky_hieu", Ky_hieu), P("@ID_he", ID_he))) > 0
        End Function

        ''' <summary>Whether a programme or a mark uses the subject.</summary>
        Public Function CheckUsed_MonHoc(ByVal ID_mon As Integer) As Boolean
            ' The two counts are added: 0 programme rows and 3 marks give 3, so True.
            Return CInt(UDB.ExecuteScalar("SELECT (SELECT COUNT(*) FROM svChuongTrinhDaoTaoChiTiet WHERE ID_mon=@ID_mon) + (SELECT COUNT(*) FROM svDiem WHERE ID_mon=@ID_mon)", P("@ID_mon", ID_mon))) > 0
        End Function

        Public Function Insert_MonHoc(ByVal o As MonHoc) As Integer
            ' RETURNING hands back the new ID_mon through ExecuteScalar. Booleans are stored as 1
            ' and 0, and a Nothing English name is stored as "".
            Return CInt(UDB.ExecuteScalar("INSERT INTO svMonHoc (Ky_hieu, Ten_mon, Ten_tieng_anh, ID_bm, ID_he, So_hoc_trinh, Chat_luong_cao, HP_thuc_hanh, Mon_chung_chi) " & _
                "VALUES (@Ky_hieu, @Ten_mon, @Ten_tieng_anh, @ID_bm, @ID_he, @So_hoc_trinh, @Chat_luong_cao, @HP_thuc_hanh, @Mon_chung_chi) RETURNING ID_mon", _
                P("@Ky_hieu", o.Ky_hieu), P("@Ten_mon", o.Ten_mon), P("@Ten_tieng_anh", If(o.Ten_tieng_anh, "")), P("@ID_bm", o.ID_bm), P("@ID_he", o.ID_he), P("@So_hoc_trinh", o.So_hoc_trinh), _
                P("@Chat_luong_cao", If(o.Chat_luong_cao, 1, 0)), P("@HP_thuc_hanh", If(o.HP_thuc_hanh, 1, 0)), P("@Mon_chung_chi", If(o.Mon_chung_chi, 1, 0))))
        End Function

        Public Function Update_MonHoc(ByVal o As MonHoc, ByVal ID_mon As Integer) As Integer
            ' The row is chosen by the ID_mon argument, not by o.ID_mon.
            Return UDB.Execute("UPDATE svMonHoc SET Ky_hieu=@Ky_hieu, Ten_mon=@Ten_mon, Ten_tieng_anh=@Ten_tieng_anh, ID_bm=@ID_bm, ID_he=@ID_he, So_hoc_trinh=@So_hoc_trinh, " & _
                "Chat_luong_cao=@Chat_luong_cao, HP_thuc_hanh=@HP_thuc_hanh, Mon_chung_chi=@Mon_chung_chi WHERE ID_mon=@ID_mon", _
                P("@Ky_hieu", o.Ky_hieu), P("@Ten_mon", o.Ten_mon), P("@Ten_tieng_anh", If(o.Ten_tieng_anh, "")), P("@ID_bm", o.ID_bm), P("@ID_he", o.ID_he), P("@So_hoc_trinh", o.So_hoc_trinh), _
                P("@Chat_luong_cao", If(o.Chat_luong_cao, 1, 0)), P("@HP_thuc_hanh", If(o.HP_thuc_hanh, 1, 0)), P("@Mon_chung_chi", If(o.Mon_chung_chi, 1, 0)), P("@ID_mon", ID_mon))
        End Function

        ''' <summary>
        ''' Nothing is checked here; CheckUsed_MonHoc tells whether programme rows or marks still
        ''' refer to the subject.
        ''' </summary>
        Public Function Delete_MonHoc(ByVal ID_mon As Integer) As Integer
            Return UDB.Execute("DELETE FROM svMonHoc WHERE ID_mon=@ID_mon", P("@ID_mon", ID_mon))
        End Function

        Public Function Update_MonHoc_ID_bomon(ByVal ID_mon As Integer, ByVal ID_bm As Integer) As Integer
            ' Changes only ID_bm and leaves every other column as it is.
            Return UDB.Execute("UPDATE svMonHoc SET ID_bm=@ID_bm WHERE ID_mon=@ID_mon", P("@ID_bm", ID_bm), P("@ID_mon", ID_mon))
        End Function
    End Class
End Namespace
