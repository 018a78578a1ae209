''' <summary>
''' While in use, answers each modal dialog that the code under test opens: a Thongbao box is
''' recorded (its text in Messages) and answered with Answer; any other form is handed to
''' OnForm (which may fill and close it) or else recorded by its title and closed.
''' Create and dispose it inside Ui.Run, around the call that opens the dialogs.
''' </summary>
Public Class DialogCloser
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Answer As MsgBoxResult = MsgBoxResult.Ok
    Public OnForm As Func(Of Form, Boolean)
    Private ReadOnly mSeen As New HashSet(Of Form)
    Private ReadOnly mExisting As New HashSet(Of Form)
    Private WithEvents mTimer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal answer As MsgBoxResult = MsgBoxResult.Ok)
        Me.Answer = answer
        For Each f As Form In Application.OpenForms
            mExisting.Add(f)
        Next
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If mExisting.Contains(f) OrElse mSeen.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            mSeen.Add(f)
            Dim lbl() As Control = f.Controls.Find("lblMessage", False)
            If f.GetType().Name = "frmThongBao" AndAlso lbl.Length > 0 Then
                Messages.Add(lbl(0).Text)
                Dim cmd() As Control = f.Controls.Find("cmd" & Answer.ToString(), False)
                If cmd.Length = 0 Then cmd = f.Controls.Find("cmdOk", False)
                If cmd.Length > 0 Then CType(cmd(0), Button).PerformClick() Else f.Close()
            ElseIf OnForm Is Nothing OrElse Not OnForm(f) Then
                Messages.Add(f.Text)
                f.Close()
            End If
        Next
    End Sub

    Public ReadOnly Property Last() As String
        Get
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class
