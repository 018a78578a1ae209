''' <summary>
''' Adds display-field records for a database view's columns and passes single-record insert,
''' update, delete and existence checks through to HienThiTruong_DAL. ThemTuDong_TimKiemTruong reads
''' the view's columns through the data layer and skips any name containing "ID_" or already
''' registered. It inserts one record per remaining column with fixed size, alignment and type
''' defaults and ascending STT numbers. Each method creates its own data-layer object, so the class
''' keeps no state between calls.
''' </summary>
Public Class HienThiTruong_BLL
    Private arrHienThiTruong As ArrayList

    Public Function ThemTuDong_TimKiemTruong(ByVal ViewName As String, ByVal FieldGroup As Integer, ByVal STT As Integer) As Integer
        Try
            Dim objHienThiTruong_DAL As New HienThiTruong_DAL
            Dim objHienThiTruong As HienThiTruong
            Dim dt As DataTable = objHienThiTruong_DAL.Load_View_HienThiTruong(ViewName)
            ' The table comes from a query that returns no rows, so only its column list is read
            ' here.
            For count As Integer = 0 To dt.Columns.Count - 1
                ' The match is case-sensitive and looks anywhere in the name, so "MA_ID_X" is
                ' skipped as well as "ID_KHOA".
                If dt.Columns(count).ColumnName.Contains("ID_") = False Then
                    ' Only the column name is passed to the existence check, not ViewName or
                    ' FieldGroup.
                    If Not CheckExist_htHienThiTruong(dt.Columns(count).ColumnName) Then
                        objHienThiTruong = New HienThiTruong
                        ' STT is incremented before use, so a call with STT = 5 that adds three
                        ' columns numbers them 6, 7 and 8. The parameter is ByVal, so the caller's
                        ' variable keeps 5.
                        STT = STT + 1
                        objHienThiTruong.STT = STT
                        objHienThiTruong.FieldID = dt.Columns(count).ColumnName
                        objHienThiTruong.FieldGroup = FieldGroup
                        objHienThiTruong.DTable = ViewName
                        objHienThiTruong.FieldSize = 2
                        objHienThiTruong.Align = 1
                        objHienThiTruong.FieldType = 1
                        Insert_HienThiTruong(objHienThiTruong)
                    End If
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Insert_HienThiTruong(ByVal objHienThiTruong As HienThiTruong) As Integer
        Try
            Dim objHienThiTruong_DAL As New HienThiTruong_DAL
            Return objHienThiTruong_DAL.Insert_HienThiTruong(objHienThiTruong)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Update_HienThiTruong(ByVal objHienThiTruong As HienThiTruong, ByVal FieldID As String) As Integer
        Try
            Dim objHienThiTruong_DAL As New HienThiTruong_DAL
            Return objHienThiTruong_DAL.Update_HienThiTruong(objHienThiTruong, FieldID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function Delete_HienThiTruong(ByVal FieldID As String) As Integer
        Try
            Dim objHienThiTruong_DAL As New HienThiTruong_DAL
            Return objHienThiTruong_DAL.Delete_HienThiTruong(FieldID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function CheckExist_htHienThiTruong(ByVal FieldID As String) As Boolean
        Try
            Dim objHienThiTruong_DAL As New HienThiTruong_DAL
            Return objHienThiTruong_DAL.CheckExist_HienThiTruong(FieldID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
