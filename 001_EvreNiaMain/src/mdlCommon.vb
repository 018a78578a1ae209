Imports GarviLin.Entity.Entity
Imports GarviLin.Client

Module mdlCommon
    Public gFunctionID As Integer = 0
    Public gobjUser As New Users
    ''' <summary>
    ''' These are semi-transparent blues (alpha 100), and frmLogin paints its background as a
    ''' vertical gradient between the two.
    ''' </summary>
    Public gBgColor1 As Color = Color.FromArgb(100, 0, 102, 204)
    Public gBgColor2 As Color = Color.FromArgb(100, 153, 204, 255)
    ''' <summary>
    ''' A shared licence-server client. UCheckEvreNiaServer and Connect_data.ConnectDatabase each
    ''' replace it with a new instance when DBType is 0.
    ''' </summary>
    Public clsClient As New EvreNiaClient
    Public gLanguage As String = ""
    Public gLang_tran As Boolean = False

    ''' <summary>
    ''' Sends a TAB keystroke when the focused control inside Obj is a single-line TextBox, a
    ''' ComboBox or a CheckBox, moving focus as the Tab key would. Members are reached late-bound
    ''' through Object.
    ''' </summary>
    Public Sub HandleNextTAB(ByVal Obj As Object)
        Try
            Dim ctrThis As Object
            For Each ctrThis In Obj.Controls
                If TypeOf ctrThis Is TextBox Then
                    If ctrThis.Focused Then
                        If Not ctrThis.Multiline Then
                            SendKeys.Send("{TAB}")
                        End If
                    End If
                ElseIf TypeOf ctrThis Is ComboBox Then
                    If ctrThis.Focused Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf TypeOf ctrThis Is CheckBox Then
                    If ctrThis.Focused Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf (TypeOf ctrThis Is Panel) Then
                    HandleNextTAB(ctrThis)
                ElseIf (TypeOf ctrThis Is GroupBox) Then
                    HandleNextTAB(ctrThis)
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Module
