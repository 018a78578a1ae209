Imports System.Threading

''' <summary>
''' Runs test code on one WinForms thread with its own message loop, so that the forms, their
''' timers and the modal dialogs they open all live on the same thread, as in the programs.
''' </summary>
Public NotInheritable Class Ui
    Private Shared mThread As Thread
    Private Shared mControl As Control
    Private Shared ReadOnly mReady As New ManualResetEvent(False)

    ''' <summary>How long one call may hold the UI thread before the test fails instead of hanging.</summary>
    Public Shared TimeoutSeconds As Integer = 120

    Public Shared Sub Run(ByVal action As Action)
        Start()
        If Not mControl.InvokeRequired Then
            action()
            Return
        End If
        Dim err As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        mControl.BeginInvoke(New MethodInvoker(Sub()
                                                   Try
                                                       action()
                                                   Catch ex As Exception
                                                       err = ex
                                                   Finally
                                                       done.Set()
                                                   End Try
                                               End Sub))
        If Not done.WaitOne(TimeSpan.FromSeconds(TimeoutSeconds)) Then
            ' A dialog that nobody answers holds the UI thread: close the open forms until it is back.
            Dim names As String = ""
            For i As Integer = 1 To 10
                mControl.BeginInvoke(New MethodInvoker(Sub()
                                                           For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                               names &= f.GetType().Name & " "
                                                               f.Close()
                                                           Next
                                                       End Sub))
                If done.WaitOne(TimeSpan.FromSeconds(3)) Then Exit For
            Next
            Throw New TimeoutException("The UI thread was held past " & TimeoutSeconds & " s; open forms closed: " & names)
        End If
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    Public Shared Function Run(Of T)(ByVal fn As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = fn())
        Return result
    End Function

    ''' <summary>Lets the UI thread handle its pending messages (timers, painting, shown events).</summary>
    Public Shared Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Run(Sub() Application.DoEvents())
            Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Sub Start()
        SyncLock mReady
            If mThread IsNot Nothing Then Return
            TestEnv.Prepare()
            mThread = New Thread(Sub()
                                     mControl = New Control()
                                     mControl.CreateControl()
                                     Dim h As IntPtr = mControl.Handle
                                     mReady.Set()
                                     Application.Run()
                                 End Sub)
            mThread.IsBackground = True
            mThread.SetApartmentState(ApartmentState.STA)
            mThread.Start()
            mReady.WaitOne()
        End SyncLock
    End Sub

    ''' <summary>Whether the grid, painted as it paints itself, shows a tick (a dark mark) in the middle of the box of the cell shown at rc.</summary>
    Public Shared Function Ticked(ByVal grd As DataGridView, ByVal rc As Rectangle) As Boolean
        Using bmp As New Bitmap(grd.Width, grd.Height)
            grd.DrawToBitmap(bmp, New Rectangle(0, 0, grd.Width, grd.Height))
            For x As Integer = rc.X + rc.Width \ 2 - 3 To rc.X + rc.Width \ 2 + 3
                For y As Integer = rc.Y + rc.Height \ 2 - 3 To rc.Y + rc.Height \ 2 + 3
                    If bmp.GetPixel(x, y).GetBrightness() < 0.4 Then Return True
                Next
            Next
        End Using
        Return False
    End Function
End Class
