Imports System.Runtime.InteropServices
Imports LC_2000_Debugger

''' <summary>
''' The built program in its own process, as closing it ends the process: driven with xdotool,
''' and closed the way a window manager closes a window.
''' </summary>
Public Class ProgramTests
    Implements IClassFixture(Of PortPair)
    ReadOnly Pair As PortPair

    Public Sub New(ByVal Pair As PortPair)
        Me.Pair = Pair
    End Sub

    <DllImport("libX11.so.6")>
    Shared Function XOpenDisplay(ByVal Name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Shared Function XInternAtom(ByVal Display As IntPtr, ByVal Name As String, ByVal OnlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Shared Function XSendEvent(ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Propagate As Boolean, ByVal Mask As IntPtr, ByVal XEvent() As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Shared Function XCloseDisplay(ByVal Display As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Asks the window to close the way a window manager does, with WM_DELETE_WINDOW.
    ''' </summary>
    Shared Sub CloseWindow(ByVal Window As String)
        Dim Display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim XEvent(23) As IntPtr
        ' The 24 slots give the size of an XEvent on a 64-bit system, one pointer-sized field
        ' each: slot 0 the event type, 4 the window, 5 the message type, 6 the format, 7 the first
        ' data word holding the protocol atom.
        XEvent(0) = New IntPtr(33)
        ' xdotool prints window ids in decimal, so CLng reads them directly.
        XEvent(4) = New IntPtr(CLng(Window))
        XEvent(5) = XInternAtom(Display, "WM_PROTOCOLS", False)
        XEvent(6) = New IntPtr(32)
        XEvent(7) = XInternAtom(Display, "WM_DELETE_WINDOW", False)
        ' With an empty event mask, the event goes to the client that created the window, which is
        ' the program itself.
        XSendEvent(Display, XEvent(4), False, IntPtr.Zero, XEvent)
        XCloseDisplay(Display)
    End Sub

    Shared Function Xdotool(ByVal Args As String) As String
        Dim Tool As Process = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to its end before waiting, so a full pipe cannot hold the tool up.
        Dim Output As String = Tool.StandardOutput.ReadToEnd()
        Tool.WaitForExit()
        Return Output
    End Function

    ''' <summary>
    ''' The first visible window whose name fits the pattern, once there is one.
    ''' </summary>
    Shared Function Window(ByVal Name As String) As String
        Dim Found() As String = {}
        Dim Until As Date = Now.AddSeconds(30)
        ' The program's windows can take a while to appear under mono, so the search is repeated
        ' every 100 ms for up to thirty seconds; with no match by then, Found(0) throws.
        Do While Found.Length = 0 AndAlso Now < Until
            Threading.Thread.Sleep(100)
            Found = Xdotool("search --onlyvisible --name """ & Name & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Loop
        Return Found(0)
    End Function

    Shared Function StartProgram(ByVal Home As String) As Process
        Dim Info As New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """") With {.UseShellExecute = False}
        Info.EnvironmentVariables("HOME") = Home
        Return Process.Start(Info)
    End Function

    <Fact>
    Sub Closing_KeepsPortAndAutoReplyForTheNextStart()
        ' A fresh HOME means the settings the program saves start empty, and both starts share
        ' them.
        Dim Home As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim Program As Process = StartProgram(Home)
        Try
            ' The port box is reached by clicking at an offset from the window named like its
            ' label, and the port name is typed into it.
            Xdotool("mousemove --window " & Window("^Port :$") & " 110 5 click 1 type " & PortPair.PortName)
            Xdotool("mousemove --window " & Window("^Auto Reply$") & " 5 5 click 1")
            ' The main window is the one whose title holds "Bulid".
            CloseWindow(Window("Bulid"))
            ' Exiting within ten seconds shows that closing the window ended the process.
            Assert.True(Program.WaitForExit(10000))
            Program = StartProgram(Home)
            ' No port is typed this time, so Open can only use the port kept from the first start.
            Xdotool("mousemove --window " & Window("^Open$") & " 10 10 click 1")
            Xdotool("mousemove --window " & Window("^Get Version$") & " 10 10 click 1")
            Assert.Equal("=807:" & vbCrLf, Pair.Read(vbLf))
            Pair.Device.Write("=807:V1" & vbCrLf)
            ' The acknowledgement shows that auto reply stayed ticked across the restart.
            Assert.Equal("#807:" & vbCrLf, Pair.Read(vbLf))
            CloseWindow(Window("Bulid"))
            Assert.True(Program.WaitForExit(10000))
        Finally
            ' A program left running after a failure would keep the runner's output open.
            If Not Program.HasExited Then Program.Kill()
        End Try
    End Sub
End Class
