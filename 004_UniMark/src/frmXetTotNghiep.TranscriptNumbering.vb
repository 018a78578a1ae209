' Numbers a transcript view's rows in a column it adds if absent, numbering even positions first
' and then continuing the count on rows still left empty.
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    Private Sub XuLyCotSTT(ByVal dvBangdiem As DataView)
        If Not dvBangdiem.Table.Columns.Contains("STT_mon2") Then
            dvBangdiem.Table.Columns.Add("STT_mon2", GetType(Integer))
        End If
        Dim i, j, iValue As Int32
        iValue = 1
        For i = 0 To dvBangdiem.Count - 1
            ' With five rows, positions 0, 2 and 4 get 1, 2 and 3.
            If i Mod 2 = 0 Then
                dvBangdiem.Item(i).Item("STT_mon2") = iValue
                iValue = iValue + 1
            End If
        Next
        For j = 0 To dvBangdiem.Count - 1
            ' A null cell's ToString is empty, so positions 1 and 3 then get 4 and 5, while any
            ' filled cell keeps its value.
            If dvBangdiem.Item(j).Item("STT_mon2").ToString = "" Then
                dvBangdiem.Item(j).Item("STT_mon2") = iValue
                iValue = iValue + 1
            End If
        Next
    End Sub

End Class
