' Stand-in for SerialPort.DataReceived, which Mono never raises. Compiled into the program only
' where it is not built on Windows; under Mono it looks at MSCOMM1 from the form's Load on and
' calls the form's own MSCOMM1_DataReceived whenever the open port has bytes to read.
Partial Class Form1
    Private Sub MSCOMM1_PollDataReceived(sender As Object, e As EventArgs) Handles MyBase.Load
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Poll As New Threading.Thread(
            Sub()
                Do
                    Try
                        If MSCOMM1.IsOpen AndAlso MSCOMM1.BytesToRead > 0 Then
                            MSCOMM1_DataReceived(MSCOMM1, Nothing)
                            ' Mono's ReadExisting waits while there is nothing to read, so the worker
                            ' takes this signal and reads before the next look.
                            Do While evt_ThreadRcvd.WaitOne(0)
                                Threading.Thread.Sleep(1)
                            Loop
                        End If
                    Catch ex As Exception
                        ' The port was closed in the middle of the look.
                    End Try
                    Threading.Thread.Sleep(5)
                Loop
            End Sub)
        Poll.IsBackground = True
        Poll.Start()
    End Sub
End Class
