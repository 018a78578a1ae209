Imports System.Data.SqlClient
Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace GarviLin.BLL.Business
    ''' <summary>
    ''' The users found by a constructor (by name for a subsystem, or all), each with the rights of
    ''' that subsystem that his roles give him; and the login's password check.
    ''' </summary>
    Partial Public Class Users_BLL
        Protected mUsers As New List(Of Users)

        Public Sub New()
        End Sub

        ''' <summary>The user UserName with his rights in subsystem ID_ph.</summary>
        Public Sub New(ByVal ID_ph As Integer, ByVal UserName As String, ByVal Lang_tran As Boolean)
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM htUsers WHERE UserName = @UserName", New SqlParameter("@UserName", UserName))
            For Each dr As DataRow In dt.Rows
                Dim obj As Users = FillUser(dr)
                Load_Quyen(obj, ID_ph, Lang_tran)
                mUsers.Add(obj)
            Next
        End Sub

        ''' <summary>The user UserName, without rights.</summary>
        Public Sub New(ByVal UserName As String)
            Dim dt As DataTable = UDB.SelectTable("SELECT * FROM htUsers WHERE UserName = @UserName", New SqlParameter("@UserName", UserName))
            For Each dr As DataRow In dt.Rows
                mUsers.Add(FillUser(dr))
            Next
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mUsers.Count
            End Get
        End Property

        Public Property Users(ByVal idx As Integer) As Users
            Get
                Return mUsers(idx)
            End Get
            Set(ByVal value As Users)
                mUsers(idx) = value
            End Set
        End Property

        Protected Shared Function FillUser(ByVal dr As DataRow) As Users
            Dim obj As New Users
            obj.UserID = CInt(dr("UserID"))
            obj.UserName = dr("UserName").ToString
            obj.PassWord = dr("PassWord").ToString
            obj.FullName = dr("FullName").ToString
            obj.Email = dr("Email").ToString
            obj.Active = If(CBool(dr("Active")), 1, 0)
            obj.Supervisor = CInt("0" & dr("Supervisor").ToString)
            obj.UserGroup = CInt("0" & dr("UserGroup").ToString)
            obj.ID_dv = dr("ID_dv").ToString
            obj.ID_khoa = CInt("0" & dr("ID_khoa").ToString)
            obj.ID_Bomon = CInt("0" & dr("ID_Bomon").ToString)
            obj.ID_phong = CInt("0" & dr("ID_phong").ToString)
            obj.Phong_ban = dr("Phong_ban").ToString
            Return obj
        End Function

        ''' <summary>The rights of subsystem ID_ph that the user's roles give, the widest of each.</summary>
        Private Shared Sub Load_Quyen(ByVal obj As Users, ByVal ID_ph As Integer, ByVal Lang_tran As Boolean)
            Dim dt As DataTable = UDB.SelectTable("SELECT q.ID_quyen, q.Ten_quyen, q.Ten_quyen_en, q.ID_nhom_quyen, q.ID_ph, " & _
                "MAX(vq.Them) AS Them, MAX(vq.Sua) AS Sua, MAX(vq.Xoa) AS Xoa " & _
                "FROM htQuyen q JOIN htVaiTroQuyen vq ON vq.ID_quyen = q.ID_quyen " & _
                "JOIN htUsersVaiTro uv ON uv.ID_vai_tro = vq.ID_vai_tro " & _
                "WHERE uv.UserID = @UserID AND q.ID_ph = @ID_ph " & _
                "GROUP BY q.ID_quyen, q.Ten_quyen, q.Ten_quyen_en, q.ID_nhom_quyen, q.ID_ph, q.STT ORDER BY q.ID_nhom_quyen, q.STT, q.ID_quyen", _
                New SqlParameter("@UserID", obj.UserID), New SqlParameter("@ID_ph", ID_ph))
            For Each dr As DataRow In dt.Rows
                Dim q As New Quyen
                q.ID_quyen = CInt(dr("ID_quyen"))
                q.Ten_quyen = If(Lang_tran AndAlso dr("Ten_quyen_en").ToString <> "", dr("Ten_quyen_en").ToString, dr("Ten_quyen").ToString)
                q.ID_nhom_quyen = CInt(dr("ID_nhom_quyen"))
                q.ID_ph = CInt(dr("ID_ph"))
                q.Them = CInt(dr("Them"))
                q.Sua = CInt(dr("Sua"))
                q.Xoa = CInt(dr("Xoa"))
                obj.Quyen.Add(q)
            Next
        End Sub

        ''' <summary>
        ''' True when PassWord is the user's password. On success the user's PassWord holds the text
        ''' typed, so the callers can check its strength. bForce is kept for the callers' form.
        ''' </summary>
        Public Function CheckUser(ByRef bForce As Boolean, ByVal obj As Users, ByVal PassWord As String) As Boolean
            If obj Is Nothing OrElse obj.UserID <= 0 Then Return False
            Dim dt As DataTable = UDB.SelectTable("SELECT PassWord FROM htUsers WHERE UserID = @UserID", New SqlParameter("@UserID", obj.UserID))
            If dt.Rows.Count = 0 Then Return False
            If dt.Rows(0)("PassWord").ToString <> HashPassword(PassWord) Then Return False
            obj.PassWord = PassWord
            Return True
        End Function

        Public Sub ChangePassword(ByVal UserName As String, ByVal PassWord As String)
            UDB.Execute("UPDATE htUsers SET PassWord = @PassWord WHERE UserName = @UserName", _
                New SqlParameter("@PassWord", HashPassword(PassWord)), New SqlParameter("@UserName", UserName))
        End Sub

        ''' <summary>The SHA-256 of the password, in hex: passwords are kept only as this.</summary>
        Public Shared Function HashPassword(ByVal PassWord As String) As String
            Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
                Dim h() As Byte = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(PassWord))
                Return BitConverter.ToString(h).Replace("-", "").ToLower()
            End Using
        End Function

        ''' <summary>The address of the web subsystem Ma_phan_he (UniPortal, UniExam...), or "".</summary>
        Public Function Load_PhanHe_URL(ByVal Ma_phan_he As String) As String
            Dim dt As DataTable = UDB.SelectTable("SELECT URL FROM htPhanHe WHERE Ma_phan_he = @Ma_phan_he", New SqlParameter("@Ma_phan_he", Ma_phan_he))
            If dt.Rows.Count = 0 Then Return ""
            Return dt.Rows(0)("URL").ToString
        End Function
    End Class
End Namespace
