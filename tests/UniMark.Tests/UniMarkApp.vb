Imports System.Reflection
Imports UniMark

''' <summary>
''' The UniMark main window started once for the tests, as the program starts it (its login dialog
''' answered with the seeded admin), and its forms opened through its own Show_form.
''' </summary>
Public NotInheritable Class UniMarkApp
    Private Shared mMain As frmMain

    Public Shared ReadOnly Property Main() As frmMain
        Get
            If mMain Is Nothing Then
                Ui.Run(Sub()
                           Using dc As New DialogCloser()
                               dc.OnForm = Function(f)
                                               Dim l As frmLogin = TryCast(f, frmLogin)
                                               If l Is Nothing Then Return False
                                               l.BeginInvoke(New MethodInvoker(Sub()
                                                                                   l.txtUserName.Text = "admin"
                                                                                   l.txtPassWord.Text = "Admin@2026"
                                                                                   l.cmdDangNhap.PerformClick()
                                                                               End Sub))
                                               Return True
                                           End Function
                               mMain = UniMark.My.MyProject.Forms.frmMain
                               mMain.Show()
                           End Using
                       End Sub)
            End If
            Return mMain
        End Get
    End Property

    ''' <summary>Opens function ID as the menus do and returns the window it shows (or Nothing).</summary>
    Public Shared Function Mo(Of T As Form)(ByVal ID As String) As T
        Dim m As frmMain = Main
        Return Ui.Run(Function()
                          Using dc As New DialogCloser()
                              GetType(frmMain).GetMethod("Show_form", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, New Object() {ID})
                              Application.DoEvents()
                              Dim f As T = m.MdiChildren.OfType(Of T)().LastOrDefault()
                              If f Is Nothing Then Throw New Exception("Function " & ID & " opened no " & GetType(T).Name & ": " & String.Join(" | ", dc.Messages))
                              Return f
                          End Using
                      End Function)
    End Function

    ''' <summary>Closes the window and its data, so the next test opens a new one.</summary>
    Public Shared Sub Dong(ByVal f As Form)
        If f IsNot Nothing Then Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>A DialogCloser that fills and accepts the dialogs of type T with fill, answering messages with Ok.</summary>
    Public Shared Function Khi(Of T As Form)(ByVal fill As Action(Of T), Optional ByVal answer As MsgBoxResult = MsgBoxResult.Ok) As DialogCloser
        Dim dc As New DialogCloser(answer)
        dc.OnForm = Function(f)
                        Dim d As T = TryCast(f, T)
                        If d Is Nothing Then Return False
                        ' Filled from the dialog's own message loop, so that the messages its buttons
                        ' show are answered by the next tick.
                        d.BeginInvoke(New MethodInvoker(Sub() fill(d)))
                        Return True
                    End Function
        Return dc
    End Function

    Public Shared Function Dem(ByVal sql As String, ByVal ParamArray p() As System.Data.SqlClient.SqlParameter) As Integer
        Return CInt(Db.Scalar(sql, p))
    End Function
End Class
