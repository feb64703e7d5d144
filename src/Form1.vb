' A Windows Forms serial console that sends text commands to a device and logs all traffic, with
' timestamps and colours, in a rich text box. Most buttons build a command of the form
' "=<code>:<args>" into tb_sent_text and click btn_SentStr, which adds CRLF and writes it to the
' port. The DataReceived handler only records a time and signals an event. A worker thread started
' at load then reads the port, logs buffered text once the line has been quiet long enough, and,
' when auto reply is on, splits out framed lines and answers each with "#<code>:". The worker and
' the UI thread share the receive buffers and flags, and the worker hands every log write and
' reply to the UI thread through Invoke.
Imports System.Threading

Public Class Form1
    Public Delegate Sub dlUpdateSendCount()
    Public SysTicks_Now As Long = 0
    Public SysTicks_Last As Long = 0
    Public TimeOut_uS As Long = 0
    ''' <summary>
    ''' Text received since the last log flush. Sp_Receiving appends to it, the worker logs and
    ''' clears it after g_RecvTimeout ms of quiet, and btn_SentStr clears it before each send. In
    ''' auto reply mode it is replaced by whatever follows a parsed frame.
    ''' </summary>
    Dim g_Str_Rcvd As String = ""
    ''' <summary>
    ''' Parse buffer for auto reply. Between passes it holds the unparsed tail of the received text,
    ''' so a frame split across reads is joined up.
    ''' </summary>
    Dim g_Str_Rcvd_Thread As String = ""

    Dim g_AutoRepeatSendStart As Boolean = False        '自动发送标志
    Dim g_AutoRepeatSendCount As Integer = 0            '自动发送次数
    Dim g_AutoSendPktCount As Integer = 0               '自动发送数据包计数
    Dim g_AutoPacketsCount As Integer = 0               '发送数据包大小控制。
    Dim g_CheckAutoReply As Boolean = False
    ''' <summary>
    ''' Clock.TickCount at the latest DataReceived event. The worker measures the quiet time from
    ''' it.
    ''' </summary>
    Dim g_RecvTick As Integer = 0
    ''' <summary>
    ''' True while received text is waiting to be flushed to the log.
    ''' </summary>
    Dim g_RecvValid As Boolean = False
    ''' <summary>
    ''' Quiet time in ms before buffered text is logged. OpenDevice recalculates it from the baud
    ''' rate.
    ''' </summary>
    Dim g_RecvTimeout As Integer = 100
    Const MAX_PACKET_SIZE As Integer = 240
    Dim g_ThreadRecv As System.Threading.Thread = Nothing
    ''' <summary>
    ''' Run flag for the worker. It is set before the thread starts, the worker checks it on every
    ''' pass, and RecvThreadClose resets it to stop the loop.
    ''' </summary>
    Dim evt_ThreadStarted As New ManualResetEvent(False)
    Dim evt_ThreadExited As New ManualResetEvent(False)  'Set at the end of the thread's function 
    ''' <summary>
    ''' Set by the DataReceived handler. The worker waits up to 10 ms on it and resets it before
    ''' reading the port.
    ''' </summary>
    Dim evt_ThreadRcvd As New ManualResetEvent(False)

    ''' <summary>
    ''' When a CMD value is concatenated with a string, it becomes its decimal number, e.g. "="
    ''' &amp; APP_CMD_GET_VERSION &amp; ":" gives "=807:". Every code has three digits, which
    ''' matches the ':' position that the auto reply parser checks.
    ''' </summary>
    Enum CMD
        APP_CMD_SET_LOCAL_ID = 900
        APP_CMD_SET_LOCAL_ADDR = 901
        APP_CMD_SET_WORKMODE = 902
        APP_CMD_SET_NET_MODE = 903
        APP_CMD_PURGE_BUFFER = 904
        APP_CMD_SET_PRIORITY = 905
        APP_CMD_CLEAR_ALL_BINDLIST = 906
        APP_CMD_CLEAR_ONE_BINDLIST = 907
        APP_CMD_SET_BINDLIST = 908
        APP_CMD_SET_BINDMODE = 909
        APP_CMD_SET_BAUDRATE_P2P = 910
        APP_CMD_SET_BAUDRATE_DEFAULT = 911
        APP_CMD_SET_SEND_TIMEOUT = 912
        APP_CMD_SET_BROADCAST_TIMEOUT = 913
        APP_CMD_SET_UPGRADEMODE = 914
        APP_CMD_SET_ASSERT_TIMEOUT = 915
        APP_CMD_GET_LOCAL_ADDR = 801
        APP_CMD_GET_WORKMODE = 802
        APP_CMD_GET_NET_MODE = 803
        APP_CMD_GET_BINDLIST_CHANGED_COUNT = 804
        APP_CMD_GET_BINDLIST_ITEM = 805
        APP_CMD_GET_BINDLISTMASK = 806
        APP_CMD_GET_VERSION = 807
        APP_CMD_GET_BINDSTATE = 808
        APP_CMD_BROADCAST = 809
        APP_CMD_GET_BAUDRATE_P2P = 810
        APP_CMD_GET_BAUDRATE_DEFAULT = 811
        APP_CMD_GET_SEND_TIMEOUT = 812
        APP_CMD_GET_BROADCAST_TIMEOUT = 813
        APP_CMD_GET_ASSERT_TIMEOUT = 815
    End Enum

    ''' <summary>
    ''' Selects the prefix and colour in Add_Record. ERR uses the same "Recv:" prefix as RECV but is
    ''' drawn in red.
    ''' </summary>
    Enum RECORD_TYPE
        SEND
        RECV
        ERR
        ACK
    End Enum

    '==========================================================================
    '  NAME:         Form_Load 
    '  DESCRIPTION:  Initialize COMM port and default screen setup
    '==========================================================================
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "WELROFEN-2000-Debugger (Bulid:" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & ")"

        ' Reloads the saved settings so the port name stored by Form1_FormClosing is shown again.
        My.Settings.Reload()

        comboPort.Text = My.Settings.PORT_NAME

        ' The events are prepared before the thread starts. If the run flag were still clear, the
        ' worker would leave its loop on its first check and exit at once.
        evt_ThreadExited.Reset()
        evt_ThreadStarted.Set()             'Tell the thread it must run()

        g_ThreadRecv = New System.Threading.Thread(AddressOf RecvThreadProc)
        g_ThreadRecv.Start()

    End Sub
    Private Sub comboPort_DropDown(sender As Object, e As EventArgs) Handles comboPort.DropDown
        ' The list is rebuilt on every drop-down, so ports plugged in since the last drop-down
        ' appear.
        comboPort.Items.Clear()
        For Each sp As String In My.Computer.Ports.SerialPortNames()
            comboPort.Items.Add(sp)
        Next
    End Sub

    ''' <summary>
    ''' Toggles the port: closes it if it is open, otherwise opens it with the chosen name and baud
    ''' rate and sets the quiet time. A baud text that is not numeric, or a port that fails to open,
    ''' raises an exception that is shown in a message box; in that case the status colours are not
    ''' updated.
    ''' </summary>
    Private Sub OpenDevice()
        Try
            If MSCOMM1.IsOpen = True Then

                MSCOMM1.Close()
            Else

                MSCOMM1.PortName = comboPort.Text
                MSCOMM1.BaudRate = comboBaudRate.Text
                MSCOMM1.Open()
                ' Drops bytes that were queued before the port was opened, so they do not show up
                ' as a reply.
                MSCOMM1.DiscardInBuffer()
                ' At about 10 bit times per character, 10000 / baud is ms per character. The wait
                ' covers a full packet of 240 characters plus 10 ms. At 9600 baud that is 250 + 10 =
                ' 260 ms. At 115200 baud it is about 31 ms, which is raised to 100.
                g_RecvTimeout = ((10000 / CDbl(comboBaudRate.Text) * MAX_PACKET_SIZE) + 10)
                If (g_RecvTimeout < 100) Then
                    g_RecvTimeout = 100
                End If
            End If
            UpdateCommPortStatus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + vbOKOnly, "Warning!")

        End Try
    End Sub

    Private Sub btn_OpenCloseCommPort_Click(sender As Object, e As EventArgs) Handles btn_OpenCloseCommPort.Click
        OpenDevice()
    End Sub
    Delegate Sub dlAdd_Record(ByVal Type As RECORD_TYPE, ByVal Record_Content As String)
    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it re-calls itself through Me.Invoke, so
    ''' the caller waits until the line has been appended. Entries look like "05:07:042 Send: ...",
    ''' using minutes, seconds and milliseconds only.
    ''' </summary>
    Private Sub Add_Record(ByVal Type As RECORD_TYPE, ByVal Record_Content As String)

        If rtb_Log.InvokeRequired Then
            Dim de As dlAdd_Record = AddressOf Add_Record
            Me.Invoke(de, New Object() {Type, Record_Content})
        Else
            Dim Str As String = ""
            Dim Color As Color = Color.Black
            Dim NowTime As Date = Now
            Str = NowTime.Minute.ToString("D02") & ":" & NowTime.Second.ToString("D02") & ":" & NowTime.Millisecond.ToString("D03")
            Select Case (Type)
                Case RECORD_TYPE.SEND
                    Str &= " Send: "
                    Color = Color.MediumBlue
                Case RECORD_TYPE.RECV
                    Str &= " Recv: "
                    Color = Color.DarkGreen
                Case RECORD_TYPE.ERR
                    Str &= " Recv: "
                    Color = Color.Red
                Case RECORD_TYPE.ACK
                    Str &= " ACK: "
                    Color = Color.LightSalmon
            End Select

            Str &= Record_Content
            Str &= vbCrLf

            ' Placing the selection at the end with a colour set first makes the appended text
            ' take that colour.
            rtb_Log.SelectionColor = Color
            rtb_Log.SelectionStart = rtb_Log.TextLength
            rtb_Log.AppendText(Str)
            rtb_Log.ScrollToCaret()
        End If

    End Sub
    Private Sub UpdateCommPortStatus()
        If MSCOMM1.IsOpen = True Then
            comboPort.BackColor = Color.Green

            btn_OpenCloseCommPort.Text = "Close"

            btn_OpenCloseCommPort.ForeColor = Color.Green
        Else
            comboPort.BackColor = Color.Red
            btn_OpenCloseCommPort.Text = "Open"
            btn_OpenCloseCommPort.ForeColor = Color.Red

        End If
    End Sub

    Private Sub btn_ClrLog_Click(sender As Object, e As EventArgs) Handles btn_ClrLog.Click
        rtb_Log.ResetText()
    End Sub

    ''' <summary>
    ''' Every command button funnels into this handler. It refuses to send while the port is closed.
    ''' </summary>
    Private Sub btn_SentStr_Click(sender As Object, e As EventArgs) Handles btn_SentStr.Click
        Dim StrSend As String = ""
        If MSCOMM1.IsOpen = False Then

            MessageBox.Show("Please open COM port frist !")
            Exit Sub
        End If
        Try


            StrSend = tb_sent_text.Text
            StrSend &= vbCrLf
            ' Clearing the receive buffer means the next flushed log entry holds only data that
            ' arrives after this send.
            g_Str_Rcvd = ""

            MSCOMM1.DiscardOutBuffer()
            MSCOMM1.DiscardInBuffer()

            MSCOMM1.Write(StrSend)
            Add_Record(RECORD_TYPE.SEND, StrSend)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + vbOKOnly, "Warning!")

        End Try
    End Sub

    Private Sub btn_Write_UID_Click(sender As Object, e As EventArgs) Handles btn_Write_UID.Click
        ' For example, UID text "1234" gives "=900:1234".
        tb_sent_text.Text = "=" & CMD.APP_CMD_SET_LOCAL_ID & ":" & tb_Local_UID_Tobe_Write.Text
        btn_SentStr.PerformClick()
    End Sub

    Private Sub btn_Write_Local_Add_Click(sender As Object, e As EventArgs) Handles btn_Write_Local_Add.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_SET_LOCAL_ADDR & ":" & tb_Local_ADD_Tobe_Write.Text
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_SetWorkMode_Click(sender As Object, e As EventArgs) Handles bt_SetWorkMode.Click
        ' The selected index is sent as the argument; it is -1 when nothing is selected.
        tb_sent_text.Text = "=" & CMD.APP_CMD_SET_WORKMODE & ":" & combo_WorkMode.SelectedIndex
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_ClearFifo_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_PURGE_BUFFER & ":"
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_ClearAllBindList_Click(sender As Object, e As EventArgs) Handles bt_ClearAllBindList.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_CLEAR_ALL_BINDLIST & ":"
        btn_SentStr.PerformClick()
    End Sub
    Private Sub btn_Read_ADD_Click(sender As Object, e As EventArgs) Handles btn_Read_ADD.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_LOCAL_ADDR & ":"
        btn_SentStr.PerformClick()
    End Sub
    Private Sub bt_ReadWorkMode_Click(sender As Object, e As EventArgs) Handles bt_ReadWorkMode.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_WORKMODE & ":"
        btn_SentStr.PerformClick()
    End Sub
    Private Sub bt_ReadNetMode_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_NET_MODE & ":"
        btn_SentStr.PerformClick()
    End Sub
    Private Sub bt_GetVersion_Click(sender As Object, e As EventArgs) Handles bt_GetVersion.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_VERSION & ":"
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_GetBroadcastTime_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_BROADCAST_TIMEOUT & ":"
        btn_SentStr.PerformClick()
    End Sub


    Private Sub bt_GetBindListChangedCount_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_BINDLIST_CHANGED_COUNT & ":"
        btn_SentStr.PerformClick()
    End Sub


    Private Sub bt_GetBindMask_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_BINDLISTMASK & ":"
        btn_SentStr.PerformClick()
    End Sub


    Private Sub bt_GetBindList_Click(sender As Object, e As EventArgs) Handles bt_GetBindList.Click
        ' The item index is fixed at 0, giving "=805:0".
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_BINDLIST_ITEM & ":" & 0
        btn_SentStr.PerformClick()
    End Sub
    Private Sub btn_Read_PAIR_Change_Click(sender As Object, e As EventArgs) Handles btn_Read_PAIR_Change.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_BINDSTATE & ":"
        btn_SentStr.PerformClick()
    End Sub

    Private Sub btn_Enter_Pairing_Mode_Click(sender As Object, e As EventArgs) Handles btn_Enter_Pairing_Mode.Click
        ' The argument 1 enters the mode, and bt_ExitPairingMode sends 0 with the same code.
        tb_sent_text.Text = "=" & CMD.APP_CMD_SET_BINDMODE & ":1"
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_ExitPairingMode_Click(sender As Object, e As EventArgs) Handles bt_ExitPairingMode.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_SET_BINDMODE & ":0"
        btn_SentStr.PerformClick()
    End Sub

    ''' <summary>
    ''' Empty text is ignored. A closed port is opened first; if opening fails, btn_SentStr repeats
    ''' the open check and shows its warning.
    ''' </summary>
    Private Sub bt_SendData_Click(sender As Object, e As EventArgs) Handles bt_SendData.Click
        Dim StrSend As String

        If (tb_SendData.Text.Length = 0) Then
            Exit Sub
        End If

        StrSend = tb_SendData.Text

        If MSCOMM1.IsOpen = False Then
            OpenDevice()
        End If
        tb_sent_text.Text = StrSend
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_SetP2PBaudrate_Click(sender As Object, e As EventArgs) Handles bt_SetP2PBaudrate.Click
        tb_sent_text.Text = "=" & CMD.APP_CMD_SET_BAUDRATE_P2P & ":" & combo_P2P_Baudrate.Text
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_GetP2PBaudrate_Click(sender As Object, e As EventArgs) Handles bt_GetP2PBaudrate.Click

        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_BAUDRATE_P2P & ":"
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_GetDefaultBaudrate_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_BAUDRATE_DEFAULT & ":"
        btn_SentStr.PerformClick()
    End Sub

    Private Sub bt_GetRXWaitMaxTime_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_SEND_TIMEOUT & ":"
        btn_SentStr.PerformClick()
    End Sub


    Private Sub chk_BroadcastMode_CheckStateChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown


    End Sub

    Private Sub chk_BroadcastMode_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub bt_SetUpgradeMode_Click(sender As Object, e As EventArgs) Handles bt_SetUpgradeMode.Click
        ' Sends two comma-separated arguments, e.g. "=914:1,30" for index 1 and timeout text "30".
        tb_sent_text.Text = "=" & CMD.APP_CMD_SET_UPGRADEMODE & ":" & combo_UpgradeMode.SelectedIndex & "," & tb_UpgradeTimeout.Text
        btn_SentStr.PerformClick()
    End Sub

    ''' <summary>
    ''' msg(255) holds 256 elements, filled with the byte values 0 to 255. All 256 bytes are written
    ''' in one call, and g_AutoSendPktCount records that count.
    ''' </summary>
    Private Sub SendContinueData()
        Dim msg(255) As Byte
        Dim i As Integer

        For i = 0 To msg.Length - 1
            msg(i) = i
        Next
        If MSCOMM1.IsOpen = False Then
            OpenDevice()
        End If
        g_AutoSendPktCount = msg.Length

        MSCOMM1.Write(msg, 0, g_AutoSendPktCount)

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' While the flag is set, each timer tick sends one 256-byte block.
        If g_AutoRepeatSendStart Then
            SendContinueData()
        End If
    End Sub

    Delegate Sub dlSendToDevice(ByVal strSend As String)
    ''' <summary>
    ''' Called from the worker to send an auto reply. It marshals onto the UI thread, logs the reply
    ''' as ACK and then writes it.
    ''' </summary>
    Private Sub SendToDevice(ByVal strSend As String)


        If tb_SendData.InvokeRequired Then
            Dim dl As dlSendToDevice = AddressOf SendToDevice
            Me.Invoke(dl, New Object() {strSend})
        Else
            Add_Record(RECORD_TYPE.ACK, strSend)
            MSCOMM1.Write(strSend)

        End If


    End Sub

    ''' <summary>
    ''' Stops the worker: it clears the run flag and then waits up to 1000 ms for the exit event.
    ''' During that wait it pumps messages, because the worker may be blocked in Me.Invoke inside
    ''' Add_Record or SendToDevice, and that call only completes once the UI thread handles it. The
    ''' thread is aborted if it has not exited in time.
    ''' </summary>
    Private Sub RecvThreadClose()


        evt_ThreadStarted.Reset()

        Dim RunTick As Integer = My.Computer.Clock.TickCount + 1000

        Do

            If evt_ThreadExited.WaitOne(0) Then Exit Do
            Application.DoEvents()
        Loop While My.Computer.Clock.TickCount < RunTick

        If Not evt_ThreadExited.WaitOne(0) Then

            g_ThreadRecv.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. It reads nothing itself; it stamps the time and wakes the
    ''' worker, which does the reading.
    ''' </summary>
    Private Sub MSCOMM1_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles MSCOMM1.DataReceived

        g_RecvTick = My.Computer.Clock.TickCount
        g_RecvValid = True
        evt_ThreadRcvd.Set()

    End Sub

    Delegate Sub dlSp_Receiving()
    ''' <summary>
    ''' Runs on the worker only. ReadExisting takes whatever is buffered, and the text is added both
    ''' to the log buffer and to the parse buffer.
    ''' </summary>
    Private Sub Sp_Receiving()

        Dim StrReceived As String = MSCOMM1.ReadExisting
        g_Str_Rcvd &= StrReceived
        g_Str_Rcvd_Thread &= StrReceived
        ' The worker may have cleared g_RecvValid after the event had set it for this text.
        If (StrReceived.Length > 0) Then g_RecvValid = True


    End Sub

    ''' <summary>
    ''' Each pass checks the run flag, flushes buffered text after the quiet time, waits up to 10 ms
    ''' for a receive signal, then reads and, if auto reply is on, parses. The 10 ms wait bounds how
    ''' late a flush or a stop request can be seen.
    ''' </summary>
    Private Sub RecvThreadProc()
        Dim StrSend As String = ""
        Dim Idx1 As Integer = -1
        Dim StrTemp As String = ""
        Dim LenTemp As Integer = 0
        Dim DelayTick As Integer = 0
        Dim Index_of_ACK As String = ""
        Dim StrRcvdLine As String = ""
        Dim FreeRcvd As Boolean = False
        Dim StrRcvdProxy As String = ""


        While True
            If evt_ThreadStarted.WaitOne(0) = False Then
                Exit While
            End If

            If (g_RecvValid) Then
                ' Example: with g_RecvTimeout 260 and the last data at tick 5000, the text is
                ' logged on the first pass at tick 5260 or later.
                DelayTick = My.Computer.Clock.TickCount - g_RecvTick
                If (DelayTick >= g_RecvTimeout) Then
                    g_RecvValid = False
                    ' Text whose second and third characters are "70" (e.g. "=705:...") is logged
                    ' as ERR in red.
                    If (Mid(g_Str_Rcvd, 2, 2) = "70") Then
                        Add_Record(RECORD_TYPE.ERR, g_Str_Rcvd)

                    Else
                        Add_Record(RECORD_TYPE.RECV, g_Str_Rcvd)
                    End If
                    g_Str_Rcvd = ""
                    g_Str_Rcvd_Thread = ""
                    StrRcvdProxy = ""

                End If
            End If


            If evt_ThreadRcvd.WaitOne(10) = False Then
                Continue While
            End If
            ' The event is reset before reading, so data that arrives during the read signals
            ' again and is picked up on the next pass.
            evt_ThreadRcvd.Reset()
            Sp_Receiving()

            If (g_CheckAutoReply) Then
                StrTemp = g_Str_Rcvd_Thread
                LenTemp = StrTemp.Length
                ' Seven characters is the shortest possible frame: "=", a three-digit code, ":"
                ' and CRLF.
                While LenTemp >= 7
                    FreeRcvd = False
                    ' A frame starts with "=" and has ':' at zero-based index 4.
                    If StrTemp.ElementAt(0) = "=" AndAlso StrTemp.ElementAt(4) = ":" Then

                        ' InStr is 1-based and returns the position of CR. For "=809:\r\n", CR is
                        ' at 6, so Left(StrTemp, 7) is the whole line with CRLF, and Mid(StrTemp,
                        ' 8) is the rest.
                        Idx1 = InStr(StrTemp, vbCrLf)
                        If Idx1 > 5 Then
                            ' Stray text gathered before this frame is logged first, so the log
                            ' keeps the order of arrival.
                            If (StrRcvdProxy.Length > 0) Then
                                Add_Record(RECORD_TYPE.RECV, StrRcvdProxy)
                                StrRcvdProxy = ""
                            End If
                            Index_of_ACK = Mid(StrTemp, 2, 3)
                            StrRcvdLine = Strings.Left(StrTemp, Idx1 + 1)
                            ' The frame is logged here, so only the text after it is left for the
                            ' quiet-time flush, which then fires only if there is some.
                            g_Str_Rcvd = Mid(StrTemp, Idx1 + 2)
                            g_RecvValid = (g_Str_Rcvd.Length > 0)
                            Add_Record(RECORD_TYPE.RECV, StrRcvdLine)
                            StrSend = "#" & Index_of_ACK & ":" & vbCrLf
                            SendToDevice(StrSend)
                            StrTemp = Mid(StrTemp, Idx1 + 2)
                        ElseIf (Idx1 > 0) Then
                            StrRcvdProxy &= Strings.Left(StrTemp, Idx1)
                            If (StrRcvdProxy.Length > 0) Then
                                Add_Record(RECORD_TYPE.RECV, StrRcvdProxy)
                                StrRcvdProxy = ""
                            End If
                            StrTemp = Mid(StrTemp, Idx1 + 2)
                        ElseIf LenTemp < 247 Then
                            FreeRcvd = True
                        Else
                            ' At 247 characters or more with no line end, the text is logged as it
                            ' stands and dropped, so the buffer does not keep growing.
                            Add_Record(RECORD_TYPE.RECV, StrTemp)
                            StrTemp = ""
                        End If
                    Else
                        ' Not a frame start: one character is moved to the stray text and the
                        ' match is retried at the next character, which resynchronises on the next
                        ' "=".
                        StrRcvdProxy &= Strings.Left(StrTemp, 1)
                        StrTemp = Mid(StrTemp, 2)

                    End If

                    LenTemp = StrTemp.Length
                    If FreeRcvd Then
                        Exit While
                    End If

                End While
                ' The unparsed tail is kept for the next read.
                g_Str_Rcvd_Thread = StrTemp


            End If

        End While

        ' Signals RecvThreadClose that the loop has ended.
        evt_ThreadExited.Set()

    End Sub

    ''' <summary>
    ''' Switches auto reply, and drops any half-parsed frame so parsing restarts from fresh data.
    ''' </summary>
    Private Sub chk_AutoReply_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AutoReply.CheckedChanged
        g_CheckAutoReply = chk_AutoReply.Checked
        g_Str_Rcvd_Thread = ""
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim StrTemp As String
        Dim Idx1 As Integer

        StrTemp = vbCrLf
        Idx1 = InStr(StrTemp, vbCrLf)
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The port name is saved so Form1_Load can restore it.
        My.Settings.PORT_NAME = comboPort.Text
        My.Settings.Save()
        ' The worker is stopped before the port is closed, so it does not read from a closed port.
        RecvThreadClose()
        If MSCOMM1.IsOpen Then
            MSCOMM1.Close()
        End If
        End
    End Sub

    Private Sub bt_GetAssertMaxTime_Click(sender As Object, e As EventArgs)
        tb_sent_text.Text = "=" & CMD.APP_CMD_GET_ASSERT_TIMEOUT & ":"
        btn_SentStr.PerformClick()
    End Sub


End Class
