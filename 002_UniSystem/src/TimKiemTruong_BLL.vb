' Business layer for htTimKiemTruong rows: each public method creates a new TimKiemTruong_DAL,
' forwards the call to it and rethrows any error. ThemTuDong_TruongTimKiem combines three of these
' calls: it reads a view's columns, checks each column name and inserts the new ones.
Imports GarviLin.Catalogue
Imports GarviLin.Entity
Imports GarviLin.Machine
Imports GarviLin.BLL

Public Class TimKiemTruong_BLL
    Private arrTimKiemTruong As ArrayList
    ''' <summary>
    ''' Adds one row for each column of ViewName whose name is not yet stored. STT is raised before
    ''' each insert: with STT=5 and columns A (already stored), B and C, B gets 6 and C gets 7. The
    ''' check matches on column name only, so a name already stored under another group or view is
    ''' skipped as well.
    ''' </summary>
    Public Function ThemTuDong_TruongTimKiem(ByVal TableName As String, ByVal ViewName As String, _
                                             ByVal FieldGroup As Integer, ByVal STT As Integer) As Integer
        Try
            Dim DAL As New TimKiemTruong_DAL
            ' The DAL query returns no rows, only the view's column schema, which is all the loop
            ' needs.
            Dim tb = DAL.Load_Table_TimKiemTruong(ViewName)

            For i As Integer = 0 To tb.Columns.Count - 1
                If CheckExist_htTimKiemTruong(tb.Columns(i).ColumnName) = False Then
                    Dim objTimKiemTruong As New UniSystem.TimKiemTruong
                    STT = STT + 1
                    objTimKiemTruong.STT = STT
                    objTimKiemTruong.FieldID = tb.Columns(i).ColumnName
                    objTimKiemTruong.FieldGroup = FieldGroup
                    objTimKiemTruong.WTable = ViewName
                    objTimKiemTruong.FieldType = 1
                    Insert_TimKiemTruong(objTimKiemTruong)
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Insert_TimKiemTruong(ByVal objTimKiemTruong As TimKiemTruong) As Integer
        Try
            Dim DAL As New TimKiemTruong_DAL
            Return DAL.Insert_TimKiemTruong(objTimKiemTruong)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function Update_TimKiemTruong(ByVal objTimKiemTruong As TimKiemTruong, ByVal ID As Integer) As Integer
        Try
            Dim DAL As New TimKiemTruong_DAL
            Return DAL.Update_TimKiemTruong(objTimKiemTruong, ID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Delete_TimKiemTruong(ByVal ID As Integer) As Integer
        Try
            Dim DAL As New TimKiemTruong_DAL
            Return DAL.Delete_TimKiemTruong(ID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function CheckExist_htTimKiemTruong(ByVal FieldID As String) As Boolean
        Try
            Dim DAL As New TimKiemTruong_DAL
            Return DAL.CheckExist_TimKiemTruong(FieldID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
