Imports System.Runtime.ExceptionServices

''' <summary>
''' Runs test steps on one long-lived UI thread with a running message loop, as the program's
''' own forms live on one thread; the test thread can sleep while the forms go on working.
''' </summary>
Public Module Ui
    Private Pump As Form
    Private ReadOnly PumpLock As New Object

    Public Sub Run(action As Action)
        Run(Function()
                action()
                Return True
            End Function)
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        SyncLock PumpLock
            If Pump Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim thread As New Thread(Sub()
                                             Pump = New Form()
                                             Dim handle = Pump.Handle
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
                thread.IsBackground = True
                thread.SetApartmentState(ApartmentState.STA)
                thread.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Dim result As T
        Dim failure As ExceptionDispatchInfo = Nothing
        Pump.Invoke(Sub()
                        Try
                            result = f()
                        Catch ex As Exception
                            failure = ExceptionDispatchInfo.Capture(ex)
                        End Try
                    End Sub)
        If failure IsNot Nothing Then failure.Throw()
        Return result
    End Function

    ''' <summary>Waits on the test thread until the condition holds on the UI thread.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do
            If Run(condition) Then Return True
            Thread.Sleep(50)
        Loop While DateTime.Now < until
        Return False
    End Function

    ''' <summary>Starts the main window the way the program does, once for all tests.</summary>
    Public Sub StartMain()
        Run(Sub()
                If Not Basic_Screen_Recorder.My.Forms.Frmain.Visible Then Basic_Screen_Recorder.My.Forms.Frmain.Show()
            End Sub)
    End Sub
End Module
