Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' The fields a list shows (field chooser): the groups of fields of a subsystem, the fields chosen
    ''' by default for a group (htHienThiTruongMacDinh) and those a user chose (htHienThiTruongNguoiDung).
    ''' </summary>
    Partial Public Class HienThiTruong_BLL
        ''' <summary>Every field of the groups in FieldGroup_List ("101,102") of subsystem ID_ph, group by group.</summary>
        Public Function Load_NhomTruongHienThi(ByVal ID_ph As Integer, ByVal FieldGroup_List As String) As DataTable
            ' COALESCE makes a group with no ID_ph match every subsystem, so for ID_ph 3 the
            ' groups with ID_ph 3 or null qualify. FieldGroup_List "101,102" is split and cast to
            ' the integers 101 and 102. Fields come out grouped, in STT order.
            Return UDB.SelectTable("SELECT n.FieldGroup, n.GroupName, t.FieldID, t.FieldName, t.FieldSize, t.STT FROM htNhomTruong n " & _
                "JOIN htHienThiTruong t ON t.FieldGroup = n.FieldGroup WHERE COALESCE(n.ID_ph, @ID_ph) = @ID_ph " & _
                "AND n.FieldGroup = ANY (string_to_array(@FieldGroup_List, ',')::int[]) ORDER BY n.FieldGroup, t.STT", _
                hrPar("@ID_ph", ID_ph), hrPar("@FieldGroup_List", FieldGroup_List))
        End Function

        Public Function Load_TruongHienThiMacDinh(ByVal FieldGroup As Integer) As DataTable
            ' The inner join drops default entries whose FieldID has no row in htHienThiTruong.
            ' The rest come in STT order with their name and size.
            Return UDB.SelectTable("SELECT m.FieldGroup, m.FieldID, m.STT, t.FieldName, t.FieldSize FROM htHienThiTruongMacDinh m " & _
                "JOIN htHienThiTruong t ON t.FieldID = m.FieldID WHERE m.FieldGroup = @FieldGroup ORDER BY m.STT", hrPar("@FieldGroup", FieldGroup))
        End Function

        Public Function Load_TruongHienThiNguoiDung(ByVal FieldGroup As Integer, ByVal UserID As Integer) As DataTable
            ' Same shape as the defaults, limited to one user's choices for the group.
            Return UDB.SelectTable("SELECT m.FieldGroup, m.FieldID, m.STT, t.FieldName, t.FieldSize FROM htHienThiTruongNguoiDung m " & _
                "JOIN htHienThiTruong t ON t.FieldID = m.FieldID WHERE m.FieldGroup = @FieldGroup AND m.UserID = @UserID ORDER BY m.STT", _
                hrPar("@FieldGroup", FieldGroup), hrPar("@UserID", UserID))
        End Function

        Public Function Delete_FielDefaul(ByVal FieldGroup As Integer) As Integer
            ' Clears every default field of the group. Rebuilding the list is this call followed
            ' by one Insert_FieldDefault per field.
            Return UDB.Execute("DELETE FROM htHienThiTruongMacDinh WHERE FieldGroup = @FieldGroup", hrPar("@FieldGroup", FieldGroup))
        End Function

        Public Function Delete_FielUser(ByVal FieldGroup As Integer, ByVal UserID As Integer) As Integer
            ' Clears only this user's choices for the group; other users' choices and the defaults
            ' stay.
            Return UDB.Execute("DELETE FROM htHienThiTruongNguoiDung WHERE FieldGroup = @FieldGroup AND UserID = @UserID", _
                hrPar("@FieldGroup", FieldGroup), hrPar("@UserID", UserID))
        End Function

        Public Function Insert_FieldDefault(ByVal FieldGroup As Integer, ByVal FieldID As String, ByVal STT As Integer) As Integer
            ' STT is the position Load_TruongHienThiMacDinh sorts by, so numbering the fields 1,
            ' 2, 3 in insert order keeps them in that order.
            Return UDB.Execute("INSERT INTO htHienThiTruongMacDinh (FieldGroup, FieldID, STT) VALUES (@FieldGroup, @FieldID, @STT)", _
                hrPar("@FieldGroup", FieldGroup), hrPar("@FieldID", FieldID), hrPar("@STT", STT))
        End Function

        Public Function Insert_FieldUser(ByVal UserID As Integer, ByVal FieldID As String, ByVal FieldGroup As Integer, ByVal STT As Integer) As Integer
            ' The arguments run UserID, FieldID, FieldGroup, STT, unlike Insert_FieldDefault,
            ' which takes FieldGroup first.
            Return UDB.Execute("INSERT INTO htHienThiTruongNguoiDung (UserID, FieldGroup, FieldID, STT) VALUES (@UserID, @FieldGroup, @FieldID, @STT)", _
                hrPar("@UserID", UserID), hrPar("@FieldGroup", FieldGroup), hrPar("@FieldID", FieldID), hrPar("@STT", STT))
        End Function
        ''' <summary>Every field the lists can show, group by group.</summary>
        Public Function Load_HienThiTruong_List() As DataTable
            ' Reads FieldType and Align too, which the per-group loads leave out.
            Return UDB.SelectTable("SELECT FieldID, FieldName, FieldGroup, FieldSize, FieldType, STT, Align FROM htHienThiTruong ORDER BY FieldGroup, STT")
        End Function

        ''' <summary>Adds the field of the row, or changes it when its FieldID is already there.</summary>
        Public Function Save_HienThiTruong(ByVal dr As DataRow) As Integer
            ' ON CONFLICT (FieldID) turns the insert into an update of the existing row, with
            ' EXCLUDED holding the values just proposed. PostgreSQL needs a unique index or
            ' constraint on FieldID for this. Row values go through as they are, DBNull included.
            Return UDB.Execute("INSERT INTO htHienThiTruong (FieldID, FieldName, FieldGroup, FieldSize, FieldType, STT, Align) " & _
                "VALUES (@FieldID, @FieldName, @FieldGroup, @FieldSize, @FieldType, @STT, @Align) ON CONFLICT (FieldID) DO UPDATE SET " & _
                "FieldName = EXCLUDED.FieldName, FieldGroup = EXCLUDED.FieldGroup, FieldSize = EXCLUDED.FieldSize, FieldType = EXCLUDED.FieldType, " & _
                "STT = EXCLUDED.STT, Align = EXCLUDED.Align", hrPar("@FieldID", dr("FieldID")), hrPar("@FieldName", dr("FieldName")), _
                hrPar("@FieldGroup", dr("FieldGroup")), hrPar("@FieldSize", dr("FieldSize")), hrPar("@FieldType", dr("FieldType")), _
                hrPar("@STT", dr("STT")), hrPar("@Align", dr("Align")))
        End Function
    End Class
End Namespace
