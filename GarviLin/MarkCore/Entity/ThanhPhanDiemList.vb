Namespace GarviLin.MarkCore.Entity
    ''' <summary>The components of a subject's mark, in the order they are shown (STT).</summary>
    Partial Public Class ThanhPhanDiemList
        Private mList As New List(Of ThanhPhanDiem)

        ''' <summary>
        ''' This is the Default property, so a list can be indexed as lst(i); an index outside 0 to
        ''' Count - 1 throws, as List(Of T) does.
        ''' </summary>
        Default Public Property ThanhPhanDiem(ByVal Index As Integer) As ThanhPhanDiem
            Get
                Return mList(Index)
            End Get
            Set(ByVal value As ThanhPhanDiem)
                mList(Index) = value
            End Set
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>
        ''' Appends without checking for a duplicate ID_thanh_phan, so Tim_idx finds only the
        ''' earliest of any duplicates.
        ''' </summary>
        Public Sub Add(ByVal obj As ThanhPhanDiem)
            mList.Add(obj)
        End Sub

        ''' <summary>
        ''' A linear search in list order that returns the first matching position, or -1 when
        ''' nothing matches, for example on an empty list.
        ''' </summary>
        Public Function Tim_idx(ByVal ID_thanh_phan As Integer) As Integer
            For i As Integer = 0 To mList.Count - 1
                If mList(i).ID_thanh_phan = ID_thanh_phan Then Return i
            Next
            Return -1
        End Function
    End Class
End Namespace
