<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SS1 = New System.Windows.Forms.StatusStrip()
        Me.PB1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.comboBaudRate = New System.Windows.Forms.ComboBox()
        Me.comboPort = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_OpenCloseCommPort = New System.Windows.Forms.Button()
        Me.MSCOMM1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tb_UpgradeTimeout = New System.Windows.Forms.TextBox()
        Me.tb_Local_UID_Tobe_Write = New System.Windows.Forms.TextBox()
        Me.combo_P2P_Baudrate = New System.Windows.Forms.ComboBox()
        Me.combo_UpgradeMode = New System.Windows.Forms.ComboBox()
        Me.combo_WorkMode = New System.Windows.Forms.ComboBox()
        Me.tb_Local_ADD_Tobe_Write = New System.Windows.Forms.TextBox()
        Me.bt_SetP2PBaudrate = New System.Windows.Forms.Button()
        Me.bt_SetUpgradeMode = New System.Windows.Forms.Button()
        Me.bt_SetWorkMode = New System.Windows.Forms.Button()
        Me.btn_Write_Local_Add = New System.Windows.Forms.Button()
        Me.btn_Write_UID = New System.Windows.Forms.Button()
        Me.btn_Read_ADD = New System.Windows.Forms.Button()
        Me.bt_GetP2PBaudrate = New System.Windows.Forms.Button()
        Me.bt_ReadWorkMode = New System.Windows.Forms.Button()
        Me.bt_GetVersion = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.bt_ExitPairingMode = New System.Windows.Forms.Button()
        Me.btn_Enter_Pairing_Mode = New System.Windows.Forms.Button()
        Me.btn_Read_PAIR_Change = New System.Windows.Forms.Button()
        Me.bt_ClearAllBindList = New System.Windows.Forms.Button()
        Me.bt_GetBindList = New System.Windows.Forms.Button()
        Me.bt_SendData = New System.Windows.Forms.Button()
        Me.tb_sent_text = New System.Windows.Forms.TextBox()
        Me.btn_SentStr = New System.Windows.Forms.Button()
        Me.rtb_Log = New System.Windows.Forms.RichTextBox()
        Me.btn_ClrLog = New System.Windows.Forms.Button()
        Me.chk_AutoReply = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tb_SendData = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SS1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SS1
        '
        Me.SS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PB1})
        Me.SS1.Location = New System.Drawing.Point(0, 456)
        Me.SS1.Name = "SS1"
        Me.SS1.Size = New System.Drawing.Size(926, 22)
        Me.SS1.TabIndex = 0
        Me.SS1.Text = "StatusStrip1"
        '
        'PB1
        '
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(300, 16)
        Me.PB1.Step = 1
        Me.PB1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.comboBaudRate)
        Me.Panel1.Controls.Add(Me.comboPort)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btn_OpenCloseCommPort)
        Me.Panel1.Location = New System.Drawing.Point(12, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(281, 53)
        Me.Panel1.TabIndex = 1
        '
        'comboBaudRate
        '
        Me.comboBaudRate.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.comboBaudRate.FormattingEnabled = True
        Me.comboBaudRate.Items.AddRange(New Object() {"2400", "4800", "9600", "14400", "19200", "38400", "56000", "57600", "115200", "128000", "256000", "512000"})
        Me.comboBaudRate.Location = New System.Drawing.Point(87, 25)
        Me.comboBaudRate.Name = "comboBaudRate"
        Me.comboBaudRate.Size = New System.Drawing.Size(81, 23)
        Me.comboBaudRate.TabIndex = 2
        Me.comboBaudRate.Text = "9600"
        '
        'comboPort
        '
        Me.comboPort.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "PORT_NAME", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.comboPort.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.comboPort.FormattingEnabled = True
        Me.comboPort.Location = New System.Drawing.Point(87, 1)
        Me.comboPort.Name = "comboPort"
        Me.comboPort.Size = New System.Drawing.Size(81, 26)
        Me.comboPort.TabIndex = 2
        Me.comboPort.Text = My.MySettings.Default.PORT_NAME
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(11, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "BaudRate :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(11, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Port :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_OpenCloseCommPort
        '
        Me.btn_OpenCloseCommPort.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_OpenCloseCommPort.ForeColor = System.Drawing.Color.Green
        Me.btn_OpenCloseCommPort.Location = New System.Drawing.Point(189, 6)
        Me.btn_OpenCloseCommPort.Name = "btn_OpenCloseCommPort"
        Me.btn_OpenCloseCommPort.Size = New System.Drawing.Size(87, 39)
        Me.btn_OpenCloseCommPort.TabIndex = 0
        Me.btn_OpenCloseCommPort.Text = "Open"
        Me.btn_OpenCloseCommPort.UseVisualStyleBackColor = True
        '
        'MSCOMM1
        '
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 58)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(370, 395)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(362, 369)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Command"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tb_UpgradeTimeout)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tb_Local_UID_Tobe_Write)
        Me.SplitContainer2.Panel1.Controls.Add(Me.combo_P2P_Baudrate)
        Me.SplitContainer2.Panel1.Controls.Add(Me.combo_UpgradeMode)
        Me.SplitContainer2.Panel1.Controls.Add(Me.combo_WorkMode)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tb_Local_ADD_Tobe_Write)
        Me.SplitContainer2.Panel1.Controls.Add(Me.bt_SetP2PBaudrate)
        Me.SplitContainer2.Panel1.Controls.Add(Me.bt_SetUpgradeMode)
        Me.SplitContainer2.Panel1.Controls.Add(Me.bt_SetWorkMode)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_Write_Local_Add)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_Write_UID)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.Panel2.Controls.Add(Me.btn_Read_ADD)
        Me.SplitContainer2.Panel2.Controls.Add(Me.bt_GetP2PBaudrate)
        Me.SplitContainer2.Panel2.Controls.Add(Me.bt_ReadWorkMode)
        Me.SplitContainer2.Panel2.Controls.Add(Me.bt_GetVersion)
        Me.SplitContainer2.Size = New System.Drawing.Size(356, 363)
        Me.SplitContainer2.SplitterDistance = 253
        Me.SplitContainer2.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(141, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "S"
        '
        'tb_UpgradeTimeout
        '
        Me.tb_UpgradeTimeout.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.tb_UpgradeTimeout.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.tb_UpgradeTimeout.ForeColor = System.Drawing.Color.Teal
        Me.tb_UpgradeTimeout.Location = New System.Drawing.Point(14, 175)
        Me.tb_UpgradeTimeout.MaxLength = 6
        Me.tb_UpgradeTimeout.Name = "tb_UpgradeTimeout"
        Me.tb_UpgradeTimeout.Size = New System.Drawing.Size(124, 26)
        Me.tb_UpgradeTimeout.TabIndex = 10
        Me.tb_UpgradeTimeout.Text = "30"
        Me.tb_UpgradeTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_Local_UID_Tobe_Write
        '
        Me.tb_Local_UID_Tobe_Write.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.tb_Local_UID_Tobe_Write.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.tb_Local_UID_Tobe_Write.ForeColor = System.Drawing.Color.Teal
        Me.tb_Local_UID_Tobe_Write.Location = New System.Drawing.Point(13, 9)
        Me.tb_Local_UID_Tobe_Write.Name = "tb_Local_UID_Tobe_Write"
        Me.tb_Local_UID_Tobe_Write.Size = New System.Drawing.Size(142, 26)
        Me.tb_Local_UID_Tobe_Write.TabIndex = 1
        Me.tb_Local_UID_Tobe_Write.Text = "1"
        Me.tb_Local_UID_Tobe_Write.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'combo_P2P_Baudrate
        '
        Me.combo_P2P_Baudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_P2P_Baudrate.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.combo_P2P_Baudrate.FormattingEnabled = True
        Me.combo_P2P_Baudrate.Items.AddRange(New Object() {"2400", "4800", "9600", "14400", "19200", "38400", "56000", "57600", "115200", "128000", "256000", "512000"})
        Me.combo_P2P_Baudrate.Location = New System.Drawing.Point(10, 211)
        Me.combo_P2P_Baudrate.Name = "combo_P2P_Baudrate"
        Me.combo_P2P_Baudrate.Size = New System.Drawing.Size(142, 26)
        Me.combo_P2P_Baudrate.TabIndex = 9
        '
        'combo_UpgradeMode
        '
        Me.combo_UpgradeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_UpgradeMode.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.combo_UpgradeMode.FormattingEnabled = True
        Me.combo_UpgradeMode.Items.AddRange(New Object() {"""0"": Exit Upgrade Mode", """1"": Enter Upgrade Mode"})
        Me.combo_UpgradeMode.Location = New System.Drawing.Point(13, 147)
        Me.combo_UpgradeMode.Name = "combo_UpgradeMode"
        Me.combo_UpgradeMode.Size = New System.Drawing.Size(142, 26)
        Me.combo_UpgradeMode.TabIndex = 9
        '
        'combo_WorkMode
        '
        Me.combo_WorkMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_WorkMode.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.combo_WorkMode.FormattingEnabled = True
        Me.combo_WorkMode.Items.AddRange(New Object() {"""0"": Full Speed Mode", """1"": Power Save Mode", """2"": Sleep Mode"})
        Me.combo_WorkMode.Location = New System.Drawing.Point(13, 102)
        Me.combo_WorkMode.Name = "combo_WorkMode"
        Me.combo_WorkMode.Size = New System.Drawing.Size(142, 26)
        Me.combo_WorkMode.TabIndex = 9
        '
        'tb_Local_ADD_Tobe_Write
        '
        Me.tb_Local_ADD_Tobe_Write.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.tb_Local_ADD_Tobe_Write.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Local_ADD_Tobe_Write.ForeColor = System.Drawing.Color.Maroon
        Me.tb_Local_ADD_Tobe_Write.Location = New System.Drawing.Point(13, 51)
        Me.tb_Local_ADD_Tobe_Write.Name = "tb_Local_ADD_Tobe_Write"
        Me.tb_Local_ADD_Tobe_Write.Size = New System.Drawing.Size(142, 26)
        Me.tb_Local_ADD_Tobe_Write.TabIndex = 3
        Me.tb_Local_ADD_Tobe_Write.Text = "192.168.001"
        Me.tb_Local_ADD_Tobe_Write.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bt_SetP2PBaudrate
        '
        Me.bt_SetP2PBaudrate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_SetP2PBaudrate.Location = New System.Drawing.Point(6, 206)
        Me.bt_SetP2PBaudrate.Name = "bt_SetP2PBaudrate"
        Me.bt_SetP2PBaudrate.Size = New System.Drawing.Size(243, 37)
        Me.bt_SetP2PBaudrate.TabIndex = 0
        Me.bt_SetP2PBaudrate.Text = "Set Baudrate"
        Me.bt_SetP2PBaudrate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_SetP2PBaudrate.UseVisualStyleBackColor = True
        '
        'bt_SetUpgradeMode
        '
        Me.bt_SetUpgradeMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_SetUpgradeMode.Location = New System.Drawing.Point(6, 143)
        Me.bt_SetUpgradeMode.Name = "bt_SetUpgradeMode"
        Me.bt_SetUpgradeMode.Size = New System.Drawing.Size(243, 62)
        Me.bt_SetUpgradeMode.TabIndex = 0
        Me.bt_SetUpgradeMode.Text = "Set Upgrade Mode"
        Me.bt_SetUpgradeMode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_SetUpgradeMode.UseVisualStyleBackColor = True
        '
        'bt_SetWorkMode
        '
        Me.bt_SetWorkMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_SetWorkMode.Location = New System.Drawing.Point(6, 96)
        Me.bt_SetWorkMode.Name = "bt_SetWorkMode"
        Me.bt_SetWorkMode.Size = New System.Drawing.Size(243, 41)
        Me.bt_SetWorkMode.TabIndex = 0
        Me.bt_SetWorkMode.Text = "Set Work Mode"
        Me.bt_SetWorkMode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_SetWorkMode.UseVisualStyleBackColor = True
        '
        'btn_Write_Local_Add
        '
        Me.btn_Write_Local_Add.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Write_Local_Add.Location = New System.Drawing.Point(6, 46)
        Me.btn_Write_Local_Add.Name = "btn_Write_Local_Add"
        Me.btn_Write_Local_Add.Size = New System.Drawing.Size(243, 50)
        Me.btn_Write_Local_Add.TabIndex = 2
        Me.btn_Write_Local_Add.Text = "Write Address Id"
        Me.btn_Write_Local_Add.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn_Write_Local_Add.UseVisualStyleBackColor = True
        '
        'btn_Write_UID
        '
        Me.btn_Write_UID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Write_UID.Location = New System.Drawing.Point(6, 4)
        Me.btn_Write_UID.Name = "btn_Write_UID"
        Me.btn_Write_UID.Size = New System.Drawing.Size(243, 43)
        Me.btn_Write_UID.TabIndex = 0
        Me.btn_Write_UID.Text = "Write Loc Id"
        Me.btn_Write_UID.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn_Write_UID.UseVisualStyleBackColor = True
        '
        'btn_Read_ADD
        '
        Me.btn_Read_ADD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Read_ADD.Location = New System.Drawing.Point(1, 4)
        Me.btn_Read_ADD.Name = "btn_Read_ADD"
        Me.btn_Read_ADD.Size = New System.Drawing.Size(94, 36)
        Me.btn_Read_ADD.TabIndex = 0
        Me.btn_Read_ADD.Text = "Read Address"
        Me.btn_Read_ADD.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn_Read_ADD.UseVisualStyleBackColor = True
        '
        'bt_GetP2PBaudrate
        '
        Me.bt_GetP2PBaudrate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_GetP2PBaudrate.Location = New System.Drawing.Point(1, 206)
        Me.bt_GetP2PBaudrate.Name = "bt_GetP2PBaudrate"
        Me.bt_GetP2PBaudrate.Size = New System.Drawing.Size(94, 44)
        Me.bt_GetP2PBaudrate.TabIndex = 10
        Me.bt_GetP2PBaudrate.Text = "Get Baudrate"
        Me.bt_GetP2PBaudrate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_GetP2PBaudrate.UseVisualStyleBackColor = True
        '
        'bt_ReadWorkMode
        '
        Me.bt_ReadWorkMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_ReadWorkMode.Location = New System.Drawing.Point(1, 104)
        Me.bt_ReadWorkMode.Name = "bt_ReadWorkMode"
        Me.bt_ReadWorkMode.Size = New System.Drawing.Size(94, 33)
        Me.bt_ReadWorkMode.TabIndex = 0
        Me.bt_ReadWorkMode.Text = "Read Work Mode"
        Me.bt_ReadWorkMode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_ReadWorkMode.UseVisualStyleBackColor = True
        '
        'bt_GetVersion
        '
        Me.bt_GetVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_GetVersion.Location = New System.Drawing.Point(1, 39)
        Me.bt_GetVersion.Name = "bt_GetVersion"
        Me.bt_GetVersion.Size = New System.Drawing.Size(94, 33)
        Me.bt_GetVersion.TabIndex = 10
        Me.bt_GetVersion.Text = "Get Version"
        Me.bt_GetVersion.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_GetVersion.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.bt_ExitPairingMode)
        Me.TabPage3.Controls.Add(Me.btn_Enter_Pairing_Mode)
        Me.TabPage3.Controls.Add(Me.btn_Read_PAIR_Change)
        Me.TabPage3.Controls.Add(Me.bt_ClearAllBindList)
        Me.TabPage3.Controls.Add(Me.bt_GetBindList)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(362, 369)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Device List"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'bt_ExitPairingMode
        '
        Me.bt_ExitPairingMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_ExitPairingMode.Location = New System.Drawing.Point(5, 194)
        Me.bt_ExitPairingMode.Name = "bt_ExitPairingMode"
        Me.bt_ExitPairingMode.Size = New System.Drawing.Size(355, 43)
        Me.bt_ExitPairingMode.TabIndex = 8
        Me.bt_ExitPairingMode.Text = "Exit Pairing Mode"
        Me.bt_ExitPairingMode.UseVisualStyleBackColor = True
        '
        'btn_Enter_Pairing_Mode
        '
        Me.btn_Enter_Pairing_Mode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Enter_Pairing_Mode.Location = New System.Drawing.Point(5, 151)
        Me.btn_Enter_Pairing_Mode.Name = "btn_Enter_Pairing_Mode"
        Me.btn_Enter_Pairing_Mode.Size = New System.Drawing.Size(355, 43)
        Me.btn_Enter_Pairing_Mode.TabIndex = 8
        Me.btn_Enter_Pairing_Mode.Text = "Enter Pairing Mode"
        Me.btn_Enter_Pairing_Mode.UseVisualStyleBackColor = True
        '
        'btn_Read_PAIR_Change
        '
        Me.btn_Read_PAIR_Change.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Read_PAIR_Change.Location = New System.Drawing.Point(5, 237)
        Me.btn_Read_PAIR_Change.Name = "btn_Read_PAIR_Change"
        Me.btn_Read_PAIR_Change.Size = New System.Drawing.Size(355, 38)
        Me.btn_Read_PAIR_Change.TabIndex = 7
        Me.btn_Read_PAIR_Change.Text = "Read Pair State"
        Me.btn_Read_PAIR_Change.UseVisualStyleBackColor = True
        '
        'bt_ClearAllBindList
        '
        Me.bt_ClearAllBindList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_ClearAllBindList.Location = New System.Drawing.Point(3, 9)
        Me.bt_ClearAllBindList.Name = "bt_ClearAllBindList"
        Me.bt_ClearAllBindList.Size = New System.Drawing.Size(355, 33)
        Me.bt_ClearAllBindList.TabIndex = 10
        Me.bt_ClearAllBindList.Text = "Clear Device List"
        Me.bt_ClearAllBindList.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_ClearAllBindList.UseVisualStyleBackColor = True
        '
        'bt_GetBindList
        '
        Me.bt_GetBindList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_GetBindList.Location = New System.Drawing.Point(4, 48)
        Me.bt_GetBindList.Name = "bt_GetBindList"
        Me.bt_GetBindList.Size = New System.Drawing.Size(355, 35)
        Me.bt_GetBindList.TabIndex = 0
        Me.bt_GetBindList.Text = "Get Device from List"
        Me.bt_GetBindList.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.bt_GetBindList.UseVisualStyleBackColor = True
        '
        'bt_SendData
        '
        Me.bt_SendData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_SendData.Location = New System.Drawing.Point(466, 51)
        Me.bt_SendData.Name = "bt_SendData"
        Me.bt_SendData.Size = New System.Drawing.Size(81, 37)
        Me.bt_SendData.TabIndex = 3
        Me.bt_SendData.Text = "Send"
        Me.bt_SendData.UseVisualStyleBackColor = True
        '
        'tb_sent_text
        '
        Me.tb_sent_text.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tb_sent_text.Location = New System.Drawing.Point(10, 15)
        Me.tb_sent_text.Name = "tb_sent_text"
        Me.tb_sent_text.Size = New System.Drawing.Size(354, 21)
        Me.tb_sent_text.TabIndex = 1
        '
        'btn_SentStr
        '
        Me.btn_SentStr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SentStr.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SentStr.Location = New System.Drawing.Point(249, 43)
        Me.btn_SentStr.Name = "btn_SentStr"
        Me.btn_SentStr.Size = New System.Drawing.Size(121, 30)
        Me.btn_SentStr.TabIndex = 0
        Me.btn_SentStr.Text = "Send"
        Me.btn_SentStr.UseVisualStyleBackColor = True
        '
        'rtb_Log
        '
        Me.rtb_Log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb_Log.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.rtb_Log.Location = New System.Drawing.Point(12, 92)
        Me.rtb_Log.Name = "rtb_Log"
        Me.rtb_Log.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.rtb_Log.Size = New System.Drawing.Size(535, 345)
        Me.rtb_Log.TabIndex = 3
        Me.rtb_Log.Text = ""
        '
        'btn_ClrLog
        '
        Me.btn_ClrLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_ClrLog.Location = New System.Drawing.Point(12, 436)
        Me.btn_ClrLog.Name = "btn_ClrLog"
        Me.btn_ClrLog.Size = New System.Drawing.Size(118, 20)
        Me.btn_ClrLog.TabIndex = 5
        Me.btn_ClrLog.Text = "Clear"
        Me.btn_ClrLog.UseVisualStyleBackColor = True
        '
        'chk_AutoReply
        '
        Me.chk_AutoReply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_AutoReply.AutoSize = True
        Me.chk_AutoReply.Checked = My.MySettings.Default.CHK_AUTOREPLY
        Me.chk_AutoReply.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CHK_AUTOREPLY", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk_AutoReply.Location = New System.Drawing.Point(140, 438)
        Me.chk_AutoReply.Name = "chk_AutoReply"
        Me.chk_AutoReply.Size = New System.Drawing.Size(84, 16)
        Me.chk_AutoReply.TabIndex = 7
        Me.chk_AutoReply.Text = "Auto Reply"
        Me.chk_AutoReply.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel2.Controls.Add(Me.btn_SentStr)
        Me.Panel2.Controls.Add(Me.tb_sent_text)
        Me.Panel2.Location = New System.Drawing.Point(0, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(370, 44)
        Me.Panel2.TabIndex = 6
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rtb_Log)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btn_ClrLog)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chk_AutoReply)
        Me.SplitContainer1.Panel1.Controls.Add(Me.bt_SendData)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tb_SendData)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(926, 456)
        Me.SplitContainer1.SplitterDistance = 549
        Me.SplitContainer1.TabIndex = 7
        '
        'tb_SendData
        '
        Me.tb_SendData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tb_SendData.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.tb_SendData.Location = New System.Drawing.Point(12, 62)
        Me.tb_SendData.MaxLength = MAX_PACKET_SIZE
        Me.tb_SendData.Name = "tb_SendData"
        Me.tb_SendData.Size = New System.Drawing.Size(452, 26)
        Me.tb_SendData.TabIndex = 0
        '
        'Timer2
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(926, 478)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.SS1)
        Me.Name = "Form1"
        Me.Text = "WELROFEN-2000"
        Me.SS1.ResumeLayout(False)
        Me.SS1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SS1 As System.Windows.Forms.StatusStrip
    Friend WithEvents PB1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_OpenCloseCommPort As System.Windows.Forms.Button
    Friend WithEvents comboPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MSCOMM1 As System.IO.Ports.SerialPort
    Friend WithEvents comboBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents rtb_Log As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_ClrLog As System.Windows.Forms.Button
    Friend WithEvents chk_AutoReply As System.Windows.Forms.CheckBox
    Friend WithEvents btn_SentStr As System.Windows.Forms.Button
    Friend WithEvents tb_sent_text As System.Windows.Forms.TextBox
    Friend WithEvents btn_Read_ADD As System.Windows.Forms.Button
    Friend WithEvents tb_Local_UID_Tobe_Write As System.Windows.Forms.TextBox
    Friend WithEvents btn_Write_UID As System.Windows.Forms.Button
    Friend WithEvents tb_Local_ADD_Tobe_Write As System.Windows.Forms.TextBox
    Friend WithEvents btn_Write_Local_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Read_PAIR_Change As System.Windows.Forms.Button
    Friend WithEvents btn_Enter_Pairing_Mode As System.Windows.Forms.Button
    Friend WithEvents combo_WorkMode As System.Windows.Forms.ComboBox
    Friend WithEvents bt_SetWorkMode As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bt_ClearAllBindList As System.Windows.Forms.Button
    Friend WithEvents bt_ReadWorkMode As System.Windows.Forms.Button
    Friend WithEvents bt_GetBindList As System.Windows.Forms.Button
    Friend WithEvents bt_GetVersion As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents bt_ExitPairingMode As System.Windows.Forms.Button
    Friend WithEvents tb_SendData As System.Windows.Forms.TextBox
    Friend WithEvents bt_SendData As System.Windows.Forms.Button
    Friend WithEvents combo_P2P_Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents bt_SetP2PBaudrate As System.Windows.Forms.Button
    Friend WithEvents bt_GetP2PBaudrate As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents combo_UpgradeMode As System.Windows.Forms.ComboBox
    Friend WithEvents bt_SetUpgradeMode As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents tb_UpgradeTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
