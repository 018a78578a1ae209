Imports System.Reflection
Imports UniMark

''' <summary>The functions of 004's menus, each opened as the main window opens it.</summary>
Public Class MenuTests
    ''' <summary>Every function in the admin's rights for UniMark opens its window without an error.</summary>
    <Fact>
    Public Sub EveryMenuFunctionOpens()
        ' A class with its system, faculty and programme, as any school has: the lists fill from them.
        Dim data As New MarkData("MENU", 1)
        Dim m As frmMain = UniMarkApp.Main
        Dim failed As New List(Of String)
        Dim ids As DataTable = Db.Table("SELECT q.ID_quyen FROM htQuyen q JOIN htVaiTroQuyen v ON v.ID_quyen = q.ID_quyen WHERE v.ID_vai_tro = 1 AND q.ID_ph = 3 ORDER BY q.ID_quyen")
        ' Windows other tests left open would stand in for the ones opened here.
        Ui.Run(Sub()
                   For Each c As Form In m.MdiChildren
                       c.Close()
                   Next
               End Sub)
        Dim show As MethodInfo = GetType(frmMain).GetMethod("Show_form", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each r As DataRow In ids.Rows
            Dim id As String = r(0).ToString
            Ui.Run(Sub()
                       Dim before As New List(Of Form)(m.MdiChildren)
                       Using d As New DialogCloser()
                           Try
                               show.Invoke(m, New Object() {id})
                               Application.DoEvents()
                           Catch ex As Exception
                               d.Messages.Add(ex.GetBaseException().Message)
                           End Try
                           Dim opened As Boolean = m.MdiChildren.Any(Function(c) Not before.Contains(c) OrElse id.Equals(If(c.Tag, "").ToString))
                           If d.Messages.Count > 0 OrElse Not opened Then failed.Add(id & ": " & String.Join(" | ", d.Messages))
                       End Using
                       For Each c As Form In m.MdiChildren
                           If Not before.Contains(c) Then c.Close()
                       Next
                   End Sub)
        Next
        Assert.True(failed.Count = 0, String.Join(vbLf, failed))
    End Sub
End Class
