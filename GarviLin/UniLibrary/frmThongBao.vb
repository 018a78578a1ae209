Namespace GarviLin.UniLibrary
    ''' <summary>
    ''' The dialog behind mdlMsg.Thongbao: the message in lblMessage and one button for each result
    ''' that the MsgBoxStyle offers, each named after its result (cmdOk, cmdCancel, cmdYes, cmdNo...).
    ''' </summary>
    Public Class frmThongBao
        Inherits Form

        ''' <summary>
        ''' This stays Cancel unless the constructor chooses another default; it is what the caller
        ''' gets when the dialog closes without a button click, for example through the title-bar
        ''' close box.
        ''' </summary>
        Public Result As MsgBoxResult = MsgBoxResult.Cancel
        Friend WithEvents lblMessage As Label

        Public Sub New(ByVal Message As String, ByVal Style As MsgBoxStyle, ByVal Title As String, ByVal Align As ContentAlignment)
            Text = Title
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(420, 150)
            lblMessage = New Label With {.Name = "lblMessage", .Text = Message, .TextAlign = Align, .Location = New Point(12, 12), .Size = New Size(396, 90)}
            Controls.Add(lblMessage)
            Dim results As MsgBoxResult()
            ' Only the low three bits choose the buttons, so icon, default-button and modality
            ' flags in Style are ignored; any value without a match gets a single Ok.
            Select Case Style And &H7
                Case MsgBoxStyle.OkCancel : results = {MsgBoxResult.Ok, MsgBoxResult.Cancel}
                Case MsgBoxStyle.AbortRetryIgnore : results = {MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore}
                Case MsgBoxStyle.YesNoCancel : results = {MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel}
                Case MsgBoxStyle.YesNo : results = {MsgBoxResult.Yes, MsgBoxResult.No}
                Case MsgBoxStyle.RetryCancel : results = {MsgBoxResult.Retry, MsgBoxResult.Cancel}
                Case Else : results = {MsgBoxResult.Ok}
            End Select
            ' The buttons are right-aligned at 80 pixels wide with an 88-pixel step; for example,
            ' three buttons start at 420 - 264 - 4 = 152, and the last one ends at 408, leaving a
            ' 12-pixel margin.
            Dim x As Integer = ClientSize.Width - results.Length * 88 - 4
            For Each r As MsgBoxResult In results
                ' The name and caption come from the enum name (cmdOk, cmdYes...), and Tag holds
                ' the result that cmd_Click reads back.
                Dim cmd As New Button With {.Name = "cmd" & r.ToString(), .Text = r.ToString(), .Tag = r, .Location = New Point(x, 112), .Size = New Size(80, 26)}
                AddHandler cmd.Click, AddressOf cmd_Click
                Controls.Add(cmd)
                x += 88
            Next
            ' Closing without a click returns the last button's result unless that button is
            ' Cancel; for example, YesNo gives No, OkCancel keeps Cancel and a lone Ok gives Ok.
            If results.Length = 1 OrElse results(results.Length - 1) <> MsgBoxResult.Cancel Then Result = results(results.Length - 1)
        End Sub

        Private Sub cmd_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Every button's Tag was set to its MsgBoxResult in the constructor, so this cast
            ' matches the buttons created there.
            Result = CType(CType(sender, Button).Tag, MsgBoxResult)
            Close()
        End Sub
    End Class
End Namespace
