Namespace GarviLin.MarkCore.Entity
    ''' <summary>The classes of a classification scale, best first.</summary>
    Partial Public Class XepLoaiHocTapList
        Private mList As New List(Of XepLoaiHocTapChiTiet)

        Public ReadOnly Property XepLoaiHocTapChiTiet(ByVal Index As Integer) As XepLoaiHocTapChiTiet
            Get
                Return mList(Index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Add(ByVal obj As XepLoaiHocTapChiTiet)
            mList.Add(obj)
        End Sub

        ''' <summary>The index of the class of a mark (the highest Tu_diem not above it), -1 if none.</summary>
        Public Function Tim_idx(ByVal Diem As Double) As Integer
            For i As Integer = 0 To mList.Count - 1
                If Diem >= mList(i).Tu_diem Then Return i
            Next
            Return -1
        End Function
    End Class
End Namespace
