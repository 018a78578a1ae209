Imports System.Threading

''' <summary>
''' Runs test code on one WinForms thread with its own message loop, so that the forms, their
''' timers and the modal dialogs they open all live on the same thread, as in the programs.
''' </summary>
Public NotInheritable Class Ui
    Private Shared mThread As Thread
    Private Shared mControl As Control
    Private Shared ReadOnly mReady As New ManualResetEvent(False)

    Public Shared Sub Run(ByVal action As Action)
        Start()
        Dim err As Exception = Nothing
        mControl.Invoke(New MethodInvoker(Sub()
                                              Try
                                                  action()
                                              Catch ex As Exception
                                                  err = ex
                                              End Try
                                          End Sub))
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
End Class
