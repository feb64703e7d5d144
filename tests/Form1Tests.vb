Imports LC_2000_Debugger

''' <summary>
''' Drives the real Form1 through its own controls. The form is disposed of at the end, never
''' closed: its FormClosing ends the process.
''' </summary>
Public Class Form1Tests
    Implements IClassFixture(Of PortPair), IDisposable
    ReadOnly Pair As PortPair
    ReadOnly Form As New Form1()

    Public Sub New(ByVal Pair As PortPair)
        Me.Pair = Pair
        Form.Show()
        Pair.Device.DiscardInBuffer()
    End Sub

    ''' <summary>
    ''' Each step undoes something the next test's form would otherwise meet: the ticked box in the
    ''' shared setting, an open port on the one pty link, and a live receive worker.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The box is bound to the shared setting, which the next form would start from.
        Ctl(Of CheckBox)("chk_AutoReply").Checked = False
        ' "Close" on this button is how the form shows an open port, so clicking it then closes
        ' the port and frees the link for the next form.
        If Ctl(Of Button)("btn_OpenCloseCommPort").Text = "Close" Then Click("btn_OpenCloseCommPort")
        ' RecvThreadClose is private, so it is reached by reflection, and it runs while the form
        ' still exists, before Dispose.
        GetType(Form1).GetMethod("RecvThreadClose", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, Nothing)
        Form.Dispose()
    End Sub

    Function Ctl(Of T As Control)(ByVal Name As String) As T
        ' Find searches nested containers too; a name no control has leaves the array empty, and
        ' indexing it throws.
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function

    Sub Click(ByVal Name As String)
        Ctl(Of Button)(Name).PerformClick()
    End Sub

    Sub OpenPort()
        Ctl(Of ComboBox)("comboPort").Text = PortPair.PortName
        Click("btn_OpenCloseCommPort")
    End Sub

    ''' <summary>
    ''' The log's lines without their timestamps, once Count of them are there and half a second
    ''' has passed, so that a line logged twice shows; at most two seconds.
    ''' </summary>
    Function Log(ByVal Count As Integer) As List(Of String)
        Dim Lines As List(Of String)
        ' The deadline is two seconds from the start, so Until.AddSeconds(-1.5) is half a second
        ' after the start.
        Dim Until As Date = Now.AddSeconds(2)
        ' AndAlso binds tighter than OrElse: the loop ends once Count lines are there and half a
        ' second has passed, or at two seconds; with both lines in at 100 ms it still runs to 500
        ' ms, so a line logged again at 300 ms is counted.
        Do
            ' DoEvents lets the form's pending log updates run on this thread between looks.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            ' Each non-empty line is taken to start with a ten-character timestamp, which
            ' Substring(10) drops.
            Lines = Ctl(Of RichTextBox)("rtb_Log").Lines.Where(Function(L) L.Length > 0).Select(Function(L) L.Substring(10)).ToList()
        Loop Until Lines.Count >= Count AndAlso Now > Until.AddSeconds(-1.5) OrElse Now > Until
        Return Lines
    End Function

    <Fact>
    Sub Start_SetsTitleAndRunsTheReceiveWorker()
        Dim Version As Version = GetType(Form1).Assembly.GetName().Version
        ' For assembly version 1.2 the title must end in "(Bulid:1.2)".
        Assert.EndsWith("(Bulid:" & Version.Major & "." & Version.Minor & ")", Form.Text)
        Dim Worker As Threading.Thread = GetType(Form1).GetField("g_ThreadRecv", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form)
        Assert.True(Worker.IsAlive)
    End Sub

    <Fact>
    Sub PortList_HoldsThePtyLink()
        Dim Box As ComboBox = Ctl(Of ComboBox)("comboPort")
        ' The items are checked only after the list has been dropped down and its messages
        ' processed.
        Box.DroppedDown = True
        Application.DoEvents()
        Box.DroppedDown = False
        Assert.Contains(PortPair.PortName, Box.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub OpenAndClose_ShowThePortState()
        OpenPort()
        Assert.Equal(Color.Green, Ctl(Of ComboBox)("comboPort").BackColor)
        Assert.Equal("Close", Ctl(Of Button)("btn_OpenCloseCommPort").Text)
        Click("btn_OpenCloseCommPort")
        Assert.Equal(Color.Red, Ctl(Of ComboBox)("comboPort").BackColor)
        Assert.Equal("Open", Ctl(Of Button)("btn_OpenCloseCommPort").Text)
    End Sub

    <Fact>
    Sub TypedCommand_IsSentAndItsReplyLoggedAsOneLine()
        OpenPort()
        Ctl(Of TextBox)("tb_sent_text").Text = "=801:"
        Click("btn_SentStr")
        ' Reading up to vbLf waits for the whole command with its CRLF.
        Assert.Equal("=801:" & vbCrLf, Pair.Read(vbLf))
        ' The reply comes in two writes 50 ms apart, so the form sees it in pieces; Log(2) and its
        ' half second would show a split reply as three lines.
        Pair.Device.Write("=801:192.")
        Threading.Thread.Sleep(50)
        Pair.Device.Write("168.005" & vbCrLf)
        Assert.Equal({"Send: =801:", "Recv: =801:192.168.005"}, Log(2))
    End Sub

    <Fact>
    Sub CommandButtons_WriteTheirCommands()
        OpenPort()
        ' These choices set the values in the expected commands below: mode index 2 gives
        ' "=902:2", upgrade index 1 gives "=914:1,30".
        Ctl(Of ComboBox)("combo_WorkMode").SelectedIndex = 2
        Ctl(Of ComboBox)("combo_P2P_Baudrate").Text = "115200"
        Ctl(Of ComboBox)("combo_UpgradeMode").SelectedIndex = 1
        Dim Rows(,) As String = {
            {"btn_Write_UID", "=900:1"}, {"btn_Write_Local_Add", "=901:192.168.001"},
            {"bt_SetWorkMode", "=902:2"}, {"btn_Read_ADD", "=801:"}, {"bt_GetVersion", "=807:"},
            {"bt_ReadWorkMode", "=802:"}, {"bt_SetP2PBaudrate", "=910:115200"}, {"bt_GetP2PBaudrate", "=810:"},
            {"bt_SetUpgradeMode", "=914:1,30"}, {"bt_ClearAllBindList", "=906:"}, {"bt_GetBindList", "=805:0"},
            {"btn_Read_PAIR_Change", "=808:"}, {"btn_Enter_Pairing_Mode", "=909:1"}, {"bt_ExitPairingMode", "=909:0"}}
        For Row As Integer = 0 To Rows.GetLength(0) - 1
            Dim Button As Button = Ctl(Of Button)(Rows(Row, 0))
            ' PerformClick does nothing when the button cannot be selected, as on a hidden tab
            ' page, so the button's tab is shown first.
            Ctl(Of TabControl)("TabControl1").SelectedTab = TabOf(Button)
            Button.PerformClick()
            ' One line is read per button, so each command is matched in click order.
            Assert.Equal(Rows(Row, 1) & vbCrLf, Pair.Read(vbLf))
        Next
    End Sub

    Function TabOf(ByVal Control As Control) As TabPage
        ' A control in no tab page walks up to Nothing, and reading its Parent then throws.
        Do Until TypeOf Control Is TabPage
            Control = Control.Parent
        Loop
        Return Control
    End Function

    <Fact>
    Sub SendData_OpensThePortAndWritesTheText()
        Ctl(Of ComboBox)("comboPort").Text = PortPair.PortName
        Click("bt_SendData")
        ' With no text the first click must write nothing and leave the port closed; Read with no
        ' expected text waits the full second.
        Assert.Equal("", Pair.Read())
        Assert.Equal("Open", Ctl(Of Button)("btn_OpenCloseCommPort").Text)
        Ctl(Of TextBox)("tb_SendData").Text = "hello"
        Click("bt_SendData")
        Assert.Equal("Close", Ctl(Of Button)("btn_OpenCloseCommPort").Text)
        Assert.Equal("hello" & vbCrLf, Pair.Read(vbLf))
    End Sub

    <Fact>
    Sub Clear_EmptiesTheLog()
        OpenPort()
        Click("bt_GetVersion")
        Assert.NotEmpty(Log(1))
        Click("btn_ClrLog")
        Assert.Equal("", Ctl(Of RichTextBox)("rtb_Log").Text)
    End Sub

    <Fact>
    Sub AutoReply_AcknowledgesFramesOnlyWhileTicked()
        OpenPort()
        Ctl(Of CheckBox)("chk_AutoReply").Checked = True
        Pair.Device.Write("=807:V1" & vbCrLf)
        ' A frame starting "=807:" is answered with "#807:" and CRLF while the box is ticked.
        Assert.Equal("#807:" & vbCrLf, Pair.Read(vbLf))
        Assert.Equal({"Recv: =807:V1", "ACK: #807:"}, Log(2))
        Ctl(Of CheckBox)("chk_AutoReply").Checked = False
        Pair.Device.Write("=807:V1" & vbCrLf)
        ' Once unticked, the same frame gets no answer within the second.
        Assert.Equal("", Pair.Read())
    End Sub

    <Fact>
    Sub ErrorReply_IsLoggedRed()
        OpenPort()
        Pair.Device.Write("=702:902" & vbCrLf)
        Assert.Equal({"Recv: =702:902"}, Log(1))
        Dim Rtb As RichTextBox = Ctl(Of RichTextBox)("rtb_Log")
        ' The four characters "=702" are selected so their colour can be read.
        Rtb.Select(Rtb.Text.IndexOf("=702"), 4)
        Assert.Equal(Color.Red, Rtb.SelectionColor)
    End Sub

    ''' <summary>
    ''' With auto reply, what the module writes ("|" is a pause between two writes) is cut into
    ''' frames: each is logged once and whole, and answered.
    ''' </summary>
    <Theory>
    <InlineData("=807:A" & vbCrLf & "=808:B" & vbCrLf, "Recv: =807:A|ACK: #807:|Recv: =808:B|ACK: #808:")>
    <InlineData("=807:AB|CD" & vbCrLf, "Recv: =807:ABCD|ACK: #807:")>
    <InlineData("xy=807:A" & vbCrLf, "Recv: xy|Recv: =807:A|ACK: #807:")>
    <InlineData("hello" & vbCrLf, "Recv: hello")>
    <InlineData("=807:A" & vbCrLf & "hello" & vbCrLf, "Recv: =807:A|ACK: #807:|Recv: hello")>
    Sub AutoReply_CutsFrames(ByVal Written As String, ByVal Logged As String)
        OpenPort()
        Ctl(Of CheckBox)("chk_AutoReply").Checked = True
        For Each Part As String In Written.Split("|"c)
            ' Each part is a separate write with 50 ms after it, so a frame can arrive split, as
            ' in "=807:AB|CD".
            Pair.Device.Write(Part)
            Threading.Thread.Sleep(50)
        Next
        Dim Lines() As String = Logged.Split("|"c)
        ' The expected answers are the ACK lines without their prefix, each with CRLF; for
        ' "=807:A" then "hello" that is just "#807:" and CRLF.
        Dim Acks As String = String.Concat(Lines.Where(Function(L) L.StartsWith("ACK: ")).Select(Function(L) L.Substring(5) & vbCrLf))
        ' With no answers expected, Read gets Nothing and waits the whole second, so anything
        ' written fails the test.
        Assert.Equal(Acks, Pair.Read(If(Acks = "", Nothing, Acks)))
        Assert.Equal(Lines, Log(Lines.Length))
    End Sub
End Class
