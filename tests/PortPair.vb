Imports System.IO.Ports

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A socat pty pair: the program opens PortName, and the test plays the module on Device.
''' </summary>
Public Class PortPair
    Implements IDisposable
    Public Const PortName As String = "/dev/ttyUSB7"
    Const DevicePath As String = "/tmp/lc2000-test-device"
    ReadOnly Socat As Process
    Public ReadOnly Device As SerialPort

    Public Sub New()
        Socat = Process.Start("socat", "pty,raw,echo=0,link=" & PortName & " pty,raw,echo=0,link=" & DevicePath)
        Device = New SerialPort(DevicePath, 9600)
        ' Until socat has made them, the links may be missing or left from an earlier run.
        Dim Until As Date = Now.AddSeconds(10)
        Do
            Threading.Thread.Sleep(50)
            Try
                Device.Open()
            Catch ex As IO.IOException When Now < Until
            End Try
        Loop Until Device.IsOpen
    End Sub

    ''' <summary>
    ''' What the program writes, read until it holds Expected or a second has passed.
    ''' </summary>
    Public Function Read(Optional ByVal Expected As String = Nothing) As String
        Dim Text As String = ""
        Dim Until As Date = Now.AddSeconds(1)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            ' Mono's ReadExisting waits while there is nothing to read.
            If Device.BytesToRead > 0 Then Text &= Device.ReadExisting()
        Loop Until (Expected IsNot Nothing AndAlso Text.Contains(Expected)) OrElse Now > Until
        Return Text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Device.Close()
        Socat.Kill()
    End Sub
End Class
