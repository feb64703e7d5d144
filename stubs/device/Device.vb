' Stand-in for the radio module, which is not to be had here. It speaks the module's text
' commands on standard input and output, one line each way ending in CRLF, so that
' socat pty,raw,echo=0,link=PORT EXEC:"mono Device.exe [peer]" puts it on a serial port.
' It knows only the commands that the program's buttons send, and keeps the module's state.
Module Device
    Dim LocalId As String = "1"
    Dim Address As String = "192.168.001"
    Dim WorkMode As String = "0"
    Dim Baudrate As String = "9600"
    Dim UpgradeMode As String = "0,30"
    Dim Pairing As Boolean = False
    Dim DeviceList As New List(Of String)
    Dim Peer As String = "192.168.002"
    ReadOnly Rates() As String = {"2400", "4800", "9600", "14400", "19200", "38400", "56000", "57600", "115200", "128000", "256000", "512000"}
    Const Version As String = "DEVICE-STAND-IN 1.0"

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then Peer = args(0)
        Dim Line As String = Console.In.ReadLine()
        Do While Line IsNot Nothing
            Line = Line.TrimEnd(ChrW(13))
            If Line.StartsWith("#") Then
                ' The program's acknowledgement: no answer.
                Console.Error.WriteLine(Line)
            ElseIf Line.Length >= 5 AndAlso Line(0) = "=" AndAlso Line(4) = ":" Then
                Reply(Answer(Line.Substring(1, 3), Line.Substring(5)))
            Else
                ' Data for the bound peer, which echoes it.
                Reply(Line)
            End If
            Line = Console.In.ReadLine()
        Loop
    End Sub

    Sub Reply(ByVal Text As String)
        Console.Out.Write(Text & vbCrLf)
        Console.Out.Flush()
    End Sub

    Function IsNumber(ByVal Value As String) As Boolean
        Return Value.Length > 0 AndAlso Value.All(AddressOf Char.IsDigit)
    End Function

    ''' <summary>
    ''' "=701:NNN" answers a command it doesn't know, "=702:NNN" a value it refuses.
    ''' </summary>
    Function Answer(ByVal Code As String, ByVal Value As String) As String
        Dim Refused As String = "=702:" & Code
        Dim Index As Integer
        Select Case Code
            Case "900"
                If Not IsNumber(Value) Then Return Refused
                LocalId = Value
                Return "=900:" & LocalId
            Case "901"
                If Value.Length = 0 Then Return Refused
                Address = Value
                Return "=901:" & Address
            Case "902"
                If Array.IndexOf({"0", "1", "2"}, Value) < 0 Then Return Refused
                WorkMode = Value
                Return "=902:" & WorkMode
            Case "910"
                If Array.IndexOf(Rates, Value) < 0 Then Return Refused
                Baudrate = Value
                Return "=910:" & Baudrate
            Case "914"
                Dim Parts() As String = Value.Split(","c)
                If Parts.Length <> 2 OrElse (Parts(0) <> "0" AndAlso Parts(0) <> "1") OrElse Not IsNumber(Parts(1)) Then Return Refused
                UpgradeMode = Value
                Return "=914:" & UpgradeMode
            Case "909"
                If Value <> "0" AndAlso Value <> "1" Then Return Refused
                Pairing = (Value = "1")
                If Pairing AndAlso Not DeviceList.Contains(Peer) Then DeviceList.Add(Peer)
                Return "=909:" & Value
            Case "906"
                DeviceList.Clear()
                Return "=906:" & DeviceList.Count
            Case "801"
                Return "=801:" & Address
            Case "802"
                Return "=802:" & WorkMode
            Case "807"
                Return "=807:" & Version
            Case "808"
                Return "=808:" & If(Pairing, "1", "0") & "," & DeviceList.Count
            Case "810"
                Return "=810:" & Baudrate
            Case "805"
                If Not Integer.TryParse(Value, Index) OrElse Index < 0 OrElse Index >= DeviceList.Count Then Return Refused
                Return "=805:" & DeviceList(Index)
            Case Else
                Return "=701:" & Code
        End Select
    End Function
End Module
