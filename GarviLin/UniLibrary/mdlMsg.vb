Namespace GarviLin.UniLibrary
    ''' <summary>
    ''' The programs' message box: Thongbao shows the text in frmThongBao, aligned as asked, with the
    ''' buttons of the MsgBoxStyle, and returns the button chosen.
    ''' </summary>
    Public Module mdlMsg
        Public Function Thongbao(ByVal Message As String, Optional ByVal Style As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As String = "Thông báo", Optional ByVal Align As ContentAlignment = ContentAlignment.MiddleCenter) As MsgBoxResult
            Using frm As New frmThongBao(Message, Style, Title, Align)
                frm.ShowDialog()
                Return frm.Result
            End Using
        End Function
    End Module
End Namespace
