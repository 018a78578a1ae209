Imports EvreNiaMain

''' <summary>The launcher's login hides the password typed.</summary>
Public Class LoginMaskTests
    <Fact>
    Public Sub PasswordTypedShowsStars()
        ' PasswordChar is read after Show, so anything the form sets while loading is already in
        ' place; the form is disposed inside the run.
        Dim c As Char = Ui.Run(Function()
                                   Dim frm As New frmLogin
                                   frm.Show()
                                   Dim k As Char = frm.txtPassWord.PasswordChar
                                   frm.Dispose()
                                   Return k
                               End Function)
        Assert.Equal("*"c, c)
    End Sub
End Class
