''' <summary>
''' Counts the rows of a DataView whose ID_gioi_tinh is 0 and those whose value is 1, skipping other
''' values, then shows both counts and the total row count in three text boxes. A Nothing view
''' leaves them unchanged, and errors are shown in a notice.
''' </summary>
Public Class ThongKeNamNu
    Inherits System.Windows.Forms.UserControl
    Public Sub ThongKe(ByVal dv As DataView)
        Try

            If dv Is Nothing Then Exit Sub
            Dim nam As Integer = 0
            Dim nu As Integer = 0
            For i As Integer = 0 To dv.Count - 1
                If dv.Item(i)("ID_gioi_tinh") = 0 Then
                    nam += 1
                ElseIf dv.Item(i)("ID_gioi_tinh") = 1 Then
                    nu += 1
                End If
            Next
            txtNam.Text = nam
            txtNu.Text = nu
            txtSo_sv.Text = dv.Count
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
