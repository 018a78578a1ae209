Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>The fields a grid of a field group shows (htHienThiTruong), as chosen by default or by the user.</summary>
    Partial Public Class TimKiemNangCao_BLL
        Protected mFieldShow As New FieldShowList

        Public ReadOnly Property FieldShow() As FieldShowList
            Get
                Return mFieldShow
            End Get
        End Property

        ''' <summary>
        ''' Fills FieldShow with the fields of FieldGroup: the default choice where Truong_he_thong is
        ''' True, else the user's own (the default where he chose none).
        ''' </summary>
        Public Sub AddFieldShow(ByVal FieldGroup As Integer, ByVal UserID As Integer, ByVal ID_ph As Integer, ByVal Truong_he_thong As Boolean, ByVal UserName As Object)
            Dim dt As DataTable = Nothing
            If Not Truong_he_thong Then
                dt = UDB.SelectTable("SELECT t.* FROM htHienThiTruongNguoiDung m JOIN htHienThiTruong t ON t.FieldID = m.FieldID " & _
                    "WHERE m.FieldGroup = @FieldGroup AND m.UserID = @UserID ORDER BY m.STT", hrPar("@FieldGroup", FieldGroup), hrPar("@UserID", UserID))
            End If
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                dt = UDB.SelectTable("SELECT t.* FROM htHienThiTruongMacDinh m JOIN htHienThiTruong t ON t.FieldID = m.FieldID " & _
                    "WHERE m.FieldGroup = @FieldGroup ORDER BY m.STT", hrPar("@FieldGroup", FieldGroup))
            End If
            For Each dr As DataRow In dt.Rows
                Dim f As New FieldShow
                f.FieldID = dr("FieldID").ToString
                f.FieldName = dr("FieldName").ToString
                f.FieldType = CInt("0" & dr("FieldType").ToString)
                f.FieldSize = CInt("0" & dr("FieldSize").ToString)
                f.Align = CInt("0" & dr("Align").ToString)
                mFieldShow.Add(f)
            Next
        End Sub
    End Class
End Namespace
