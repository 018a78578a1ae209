Namespace GarviLin.Catalogue.mdlMsg
    ''' <summary>
    ''' GarviLin.Catalogue.mdlMsg.Thongbao, the message box under its catalogue name: it shows
    ''' GarviLin.UniLibrary.mdlMsg.Thongbao. mdlMsg is a namespace here, not a module, so files that
    ''' import both GarviLin.Catalogue and GarviLin.UniLibrary still find one Thongbao and one mdlMsg.
    ''' </summary>
    Public Module mdlMsgCatalogue
        Public Function Thongbao(ByVal Message As String, Optional ByVal Style As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As String = "Thông báo", Optional ByVal Align As ContentAlignment = ContentAlignment.MiddleCenter) As MsgBoxResult
            Return GarviLin.UniLibrary.mdlMsg.Thongbao(Message, Style, Title, Align)
        End Function
    End Module
End Namespace
