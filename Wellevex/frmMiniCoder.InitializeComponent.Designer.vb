Partial Class frmMiniCoder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GaugeCircularScale1 As DevComponents.Instrumentation.GaugeCircularScale = New DevComponents.Instrumentation.GaugeCircularScale()
        Dim GaugePointer1 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer()
        Dim GaugeRange1 As DevComponents.Instrumentation.GaugeRange = New DevComponents.Instrumentation.GaugeRange()
        Dim GaugeSection1 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection()
        Dim GradientFillColor1 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GradientFillColor2 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMiniCoder))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtSendString = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtReceiveStrg = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txtAckNack = New System.Windows.Forms.TextBox()
        Me.grpSerial = New System.Windows.Forms.GroupBox()
        Me.cbBaudRate = New System.Windows.Forms.ComboBox()
        Me.cbComPort = New System.Windows.Forms.ComboBox()
        Me.txtDeviceAddr = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TaskTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnGGetosHyst = New System.Windows.Forms.Button()
        Me.btnGetPowup = New System.Windows.Forms.Button()
        Me.tabCmd = New System.Windows.Forms.TabPage()
        Me.btnDiarep = New System.Windows.Forms.Button()
        Me.btnGetParams = New System.Windows.Forms.Button()
        Me.btnsaveParams = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnRefreshList = New System.Windows.Forms.Button()
        Me.tabDebug = New System.Windows.Forms.TabPage()
        Me.lblSrcExplanation2 = New System.Windows.Forms.Label()
        Me.lblWriteDAC = New System.Windows.Forms.Label()
        Me.txtDACReadings = New System.Windows.Forms.TextBox()
        Me.lblSrcExplanation1 = New System.Windows.Forms.Label()
        Me.btnGetDACReadings = New System.Windows.Forms.Button()
        Me.txtMinMax = New System.Windows.Forms.TextBox()
        Me.btnMinMax = New System.Windows.Forms.Button()
        Me.txtADCReadings = New System.Windows.Forms.TextBox()
        Me.btnGetVolts = New System.Windows.Forms.Button()
        Me.txtSupplyVoltages = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSetCurrentGain = New System.Windows.Forms.Button()
        Me.txtSetCurrentGain = New System.Windows.Forms.TextBox()
        Me.txtGetCurrentGain = New System.Windows.Forms.TextBox()
        Me.btnGetCurrentGain = New System.Windows.Forms.Button()
        Me.btnSetVoltGainNeg = New System.Windows.Forms.Button()
        Me.txtSetVoltGainNeg = New System.Windows.Forms.TextBox()
        Me.txtGetVoltGainNeg = New System.Windows.Forms.TextBox()
        Me.btnGetVoltGainNeg = New System.Windows.Forms.Button()
        Me.btnSetVoltGainPos = New System.Windows.Forms.Button()
        Me.txtSetVoltGainPos = New System.Windows.Forms.TextBox()
        Me.txtGetVoltGainPos = New System.Windows.Forms.TextBox()
        Me.btnGetVoltGainPos = New System.Windows.Forms.Button()
        Me.btnSetVoltOffset = New System.Windows.Forms.Button()
        Me.txtSetVoltOffset = New System.Windows.Forms.TextBox()
        Me.txtGetVoltOffset = New System.Windows.Forms.TextBox()
        Me.btnGetVoltOffset = New System.Windows.Forms.Button()
        Me.txtGetOpMode = New System.Windows.Forms.TextBox()
        Me.txtSetOpMode = New System.Windows.Forms.TextBox()
        Me.txtDACChan3 = New System.Windows.Forms.TextBox()
        Me.txtDACChan2 = New System.Windows.Forms.TextBox()
        Me.txtDACChan1 = New System.Windows.Forms.TextBox()
        Me.txtDACChan0 = New System.Windows.Forms.TextBox()
        Me.grbBoxOptics = New System.Windows.Forms.GroupBox()
        Me.btnSetPowerB = New System.Windows.Forms.Button()
        Me.txtSetVCSEL = New System.Windows.Forms.TextBox()
        Me.txtSetPowerB = New System.Windows.Forms.TextBox()
        Me.btnSetOfsB = New System.Windows.Forms.Button()
        Me.txtGetPowerB = New System.Windows.Forms.TextBox()
        Me.txtGetVCSEL = New System.Windows.Forms.TextBox()
        Me.btnGetPowerB = New System.Windows.Forms.Button()
        Me.txtSetOfsB = New System.Windows.Forms.TextBox()
        Me.btnSetPowerA = New System.Windows.Forms.Button()
        Me.txtGetOfsB = New System.Windows.Forms.TextBox()
        Me.txtSetPowerA = New System.Windows.Forms.TextBox()
        Me.btnGetOfsB = New System.Windows.Forms.Button()
        Me.txtGetPowerA = New System.Windows.Forms.TextBox()
        Me.btnSetGainB = New System.Windows.Forms.Button()
        Me.btnGetPowerA = New System.Windows.Forms.Button()
        Me.txtSetGainB = New System.Windows.Forms.TextBox()
        Me.txtGetGainB = New System.Windows.Forms.TextBox()
        Me.btnGetGainB = New System.Windows.Forms.Button()
        Me.btnSetOfsA = New System.Windows.Forms.Button()
        Me.txtSetOfsA = New System.Windows.Forms.TextBox()
        Me.txtGetOfsA = New System.Windows.Forms.TextBox()
        Me.btnGetOfsA = New System.Windows.Forms.Button()
        Me.btnSetVCSEL = New System.Windows.Forms.Button()
        Me.btnSetGainA = New System.Windows.Forms.Button()
        Me.txtSetGainA = New System.Windows.Forms.TextBox()
        Me.btnGetVCSEL = New System.Windows.Forms.Button()
        Me.txtGetGainA = New System.Windows.Forms.TextBox()
        Me.btnGetGainA = New System.Windows.Forms.Button()
        Me.btnSetTrimB = New System.Windows.Forms.Button()
        Me.txtSetTrimB = New System.Windows.Forms.TextBox()
        Me.txtGetTrimB = New System.Windows.Forms.TextBox()
        Me.btnGetTrimB = New System.Windows.Forms.Button()
        Me.btnSetPwr1A = New System.Windows.Forms.Button()
        Me.txtSetTrimA = New System.Windows.Forms.TextBox()
        Me.txtGetTrimA = New System.Windows.Forms.TextBox()
        Me.btnGetPwr1A = New System.Windows.Forms.Button()
        Me.rbMode2 = New System.Windows.Forms.RadioButton()
        Me.rbMode0 = New System.Windows.Forms.RadioButton()
        Me.btngetOpMode = New System.Windows.Forms.Button()
        Me.btnSetOpMode = New System.Windows.Forms.Button()
        Me.lblDAC3 = New System.Windows.Forms.Label()
        Me.lblDAC2 = New System.Windows.Forms.Label()
        Me.lblDACPOS = New System.Windows.Forms.Label()
        Me.lblDACNEG = New System.Windows.Forms.Label()
        Me.btnGetADCReadings = New System.Windows.Forms.Button()
        Me.tabSystem = New System.Windows.Forms.TabPage()
        Me.btnExtPulse = New System.Windows.Forms.Button()
        Me.txtSetResolution = New System.Windows.Forms.TextBox()
        Me.txtGetResolution = New System.Windows.Forms.TextBox()
        Me.btnSetResolution = New System.Windows.Forms.Button()
        Me.btnGetResolution = New System.Windows.Forms.Button()
        Me.cbDirection = New System.Windows.Forms.ComboBox()
        Me.txtSetPositionCount = New System.Windows.Forms.TextBox()
        Me.txtGetPositionCount = New System.Windows.Forms.TextBox()
        Me.btnSetPosCount = New System.Windows.Forms.Button()
        Me.btnGetPosCount = New System.Windows.Forms.Button()
        Me.txtSetSerialNum = New System.Windows.Forms.TextBox()
        Me.txtSetDeviceAddress = New System.Windows.Forms.TextBox()
        Me.txtGetSysStatus = New System.Windows.Forms.TextBox()
        Me.txtGetDeviceName = New System.Windows.Forms.TextBox()
        Me.txtGetAddress = New System.Windows.Forms.TextBox()
        Me.txtGetVersion = New System.Windows.Forms.TextBox()
        Me.txtGetSN = New System.Windows.Forms.TextBox()
        Me.btnGetErrors = New System.Windows.Forms.Button()
        Me.btnClearErrCount = New System.Windows.Forms.Button()
        Me.lstErrors = New System.Windows.Forms.ListView()
        Me.btnClearError = New System.Windows.Forms.Button()
        Me.gbSerialPort = New System.Windows.Forms.GroupBox()
        Me.btnSetBaudSerial = New System.Windows.Forms.Button()
        Me.btnGetBaud = New System.Windows.Forms.Button()
        Me.cbbBaudrate = New System.Windows.Forms.ComboBox()
        Me.BtnSetSerialNum = New System.Windows.Forms.Button()
        Me.btnFactoryDefault = New System.Windows.Forms.Button()
        Me.btnSetEEPROM = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnSetOpParams = New System.Windows.Forms.Button()
        Me.btnSetDeviceAddress = New System.Windows.Forms.Button()
        Me.btnGetSysStatus = New System.Windows.Forms.Button()
        Me.btnGetDeviceName = New System.Windows.Forms.Button()
        Me.btnGetAddress = New System.Windows.Forms.Button()
        Me.btnGeVersion = New System.Windows.Forms.Button()
        Me.btnGetSN = New System.Windows.Forms.Button()
        Me.tabCtrl = New System.Windows.Forms.TabControl()
        Me.tabUser = New System.Windows.Forms.TabPage()
        Me.lblDirectionBit = New System.Windows.Forms.Label()
        Me.txtSetDirectionBit = New System.Windows.Forms.TextBox()
        Me.txtGetDirectionBit = New System.Windows.Forms.TextBox()
        Me.btnGetDirectionBit = New System.Windows.Forms.Button()
        Me.btnSetDirectionBit = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSpeedFilter = New System.Windows.Forms.Label()
        Me.txtPosCount3 = New System.Windows.Forms.TextBox()
        Me.txtPosCount2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPositionCount = New System.Windows.Forms.TextBox()
        Me.cbContnous = New System.Windows.Forms.CheckBox()
        Me.GaugeControl1 = New DevComponents.Instrumentation.GaugeControl()
        Me.txtSetRestMode = New System.Windows.Forms.TextBox()
        Me.txtGetRestMode = New System.Windows.Forms.TextBox()
        Me.btnGetRestMode = New System.Windows.Forms.Button()
        Me.btnSetRestMode = New System.Windows.Forms.Button()
        Me.txtSetSpeedFilter = New System.Windows.Forms.TextBox()
        Me.txtGetSpeedFilter = New System.Windows.Forms.TextBox()
        Me.btnGetSpeedFilter = New System.Windows.Forms.Button()
        Me.btnSetSpeedFilter = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSetQuadMult = New System.Windows.Forms.TextBox()
        Me.txtGetQuadMult = New System.Windows.Forms.TextBox()
        Me.btnGetQuadMult = New System.Windows.Forms.Button()
        Me.btnSetQuadMult = New System.Windows.Forms.Button()
        Me.lblQuadVoltage = New System.Windows.Forms.Label()
        Me.lblSetOutput = New System.Windows.Forms.Label()
        Me.txtSetPresetValue = New System.Windows.Forms.TextBox()
        Me.txtGetPresetValue = New System.Windows.Forms.TextBox()
        Me.btnGetPresetValue = New System.Windows.Forms.Button()
        Me.btnSetPresetValue = New System.Windows.Forms.Button()
        Me.txtSetCurrentFilter = New System.Windows.Forms.TextBox()
        Me.txtgetCurrentFilter = New System.Windows.Forms.TextBox()
        Me.GetCurrentFilter = New System.Windows.Forms.Button()
        Me.btnSetCurrentFilter = New System.Windows.Forms.Button()
        Me.txtSetQuadVolt = New System.Windows.Forms.TextBox()
        Me.txtGetQuadVolt = New System.Windows.Forms.TextBox()
        Me.btnGetQuadVolt = New System.Windows.Forms.Button()
        Me.btnSetQuadVolt = New System.Windows.Forms.Button()
        Me.txtSetAnalogSelect = New System.Windows.Forms.TextBox()
        Me.txtGetAnalogSelect = New System.Windows.Forms.TextBox()
        Me.btnGetAnalogSelect = New System.Windows.Forms.Button()
        Me.btnSetAnalogSelect = New System.Windows.Forms.Button()
        Me.txtSetVoltFilter = New System.Windows.Forms.TextBox()
        Me.txtGetVoltFilter = New System.Windows.Forms.TextBox()
        Me.btnGetVoltFilter = New System.Windows.Forms.Button()
        Me.btnSetVoltFilter = New System.Windows.Forms.Button()
        Me.txtSetIMode = New System.Windows.Forms.TextBox()
        Me.txtGetIMode = New System.Windows.Forms.TextBox()
        Me.btnGetIMode = New System.Windows.Forms.Button()
        Me.btnSetIMode = New System.Windows.Forms.Button()
        Me.txtSetIScale = New System.Windows.Forms.TextBox()
        Me.txtGetIScale = New System.Windows.Forms.TextBox()
        Me.btnGetIScale = New System.Windows.Forms.Button()
        Me.btnSetIScale = New System.Windows.Forms.Button()
        Me.txtSetVoltMode = New System.Windows.Forms.TextBox()
        Me.txtGetVoltMode = New System.Windows.Forms.TextBox()
        Me.btnGetVoltMode = New System.Windows.Forms.Button()
        Me.btnSetVoltMode = New System.Windows.Forms.Button()
        Me.txtSetVoltScale = New System.Windows.Forms.TextBox()
        Me.txtGetVoltScale = New System.Windows.Forms.TextBox()
        Me.btnGetVoltScale = New System.Windows.Forms.Button()
        Me.btnSetVoltScale = New System.Windows.Forms.Button()
        Me.txtSetPosCount = New System.Windows.Forms.TextBox()
        Me.txtGetSpeed = New System.Windows.Forms.TextBox()
        Me.btnGetSpeed = New System.Windows.Forms.Button()
        Me.btnSetPositionCount = New System.Windows.Forms.Button()
        Me.txtGetPosCount = New System.Windows.Forms.TextBox()
        Me.btnPosCount = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.btnGetMinMaxReadings = New System.Windows.Forms.Button()
        Me.btnGetADCReadngs = New System.Windows.Forms.Button()
        Me.cbCont = New System.Windows.Forms.CheckBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.grpSerial.SuspendLayout()
        Me.tabCmd.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDebug.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grbBoxOptics.SuspendLayout()
        Me.tabSystem.SuspendLayout()
        Me.gbSerialPort.SuspendLayout()
        Me.tabCtrl.SuspendLayout()
        Me.tabUser.SuspendLayout()
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(121, 54)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(65, 23)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "&Close"
        '
        'txtSendString
        '
        Me.txtSendString.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSendString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSendString.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSendString.Location = New System.Drawing.Point(118, 656)
        Me.txtSendString.Name = "txtSendString"
        Me.txtSendString.ReadOnly = True
        Me.txtSendString.Size = New System.Drawing.Size(397, 27)
        Me.txtSendString.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 659)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Send String"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 692)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 24)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Receive String"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtReceiveStrg
        '
        Me.txtReceiveStrg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtReceiveStrg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiveStrg.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiveStrg.Location = New System.Drawing.Point(118, 689)
        Me.txtReceiveStrg.Name = "txtReceiveStrg"
        Me.txtReceiveStrg.ReadOnly = True
        Me.txtReceiveStrg.Size = New System.Drawing.Size(397, 27)
        Me.txtReceiveStrg.TabIndex = 19
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(121, 25)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(65, 23)
        Me.btnOpen.TabIndex = 22
        Me.btnOpen.Text = "&Open"
        '
        'txtAckNack
        '
        Me.txtAckNack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAckNack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckNack.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckNack.Location = New System.Drawing.Point(118, 620)
        Me.txtAckNack.Name = "txtAckNack"
        Me.txtAckNack.ReadOnly = True
        Me.txtAckNack.Size = New System.Drawing.Size(397, 27)
        Me.txtAckNack.TabIndex = 23
        '
        'grpSerial
        '
        Me.grpSerial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSerial.Controls.Add(Me.cbBaudRate)
        Me.grpSerial.Controls.Add(Me.cbComPort)
        Me.grpSerial.Controls.Add(Me.btnOpen)
        Me.grpSerial.Controls.Add(Me.btnClose)
        Me.grpSerial.Location = New System.Drawing.Point(813, 620)
        Me.grpSerial.Name = "grpSerial"
        Me.grpSerial.Size = New System.Drawing.Size(191, 80)
        Me.grpSerial.TabIndex = 24
        Me.grpSerial.TabStop = False
        Me.grpSerial.Text = "Serial Interface"
        '
        'cbBaudRate
        '
        Me.cbBaudRate.FormattingEnabled = True
        Me.cbBaudRate.Location = New System.Drawing.Point(14, 56)
        Me.cbBaudRate.Name = "cbBaudRate"
        Me.cbBaudRate.Size = New System.Drawing.Size(80, 21)
        Me.cbBaudRate.TabIndex = 24
        '
        'cbComPort
        '
        Me.cbComPort.FormattingEnabled = True
        Me.cbComPort.Location = New System.Drawing.Point(14, 25)
        Me.cbComPort.Name = "cbComPort"
        Me.cbComPort.Size = New System.Drawing.Size(80, 21)
        Me.cbComPort.Sorted = True
        Me.cbComPort.TabIndex = 23
        '
        'txtDeviceAddr
        '
        Me.txtDeviceAddr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeviceAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeviceAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeviceAddr.Location = New System.Drawing.Point(734, 643)
        Me.txtDeviceAddr.Name = "txtDeviceAddr"
        Me.txtDeviceAddr.Size = New System.Drawing.Size(64, 23)
        Me.txtDeviceAddr.TabIndex = 77
        Me.txtDeviceAddr.Text = "235"
        Me.txtDeviceAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(732, 621)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(81, 17)
        Me.Label26.TabIndex = 78
        Me.Label26.Text = "Device addr"
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(14, 625)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 17)
        Me.Label27.TabIndex = 79
        Me.Label27.Text = "ModBus Result"
        '
        'btnGGetosHyst
        '
        Me.btnGGetosHyst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGGetosHyst.Location = New System.Drawing.Point(85, 505)
        Me.btnGGetosHyst.Name = "btnGGetosHyst"
        Me.btnGGetosHyst.Size = New System.Drawing.Size(160, 27)
        Me.btnGGetosHyst.TabIndex = 99
        Me.btnGGetosHyst.Text = "Get Pos Hysteresis [338]"
        '
        'btnGetPowup
        '
        Me.btnGetPowup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPowup.Location = New System.Drawing.Point(711, 480)
        Me.btnGetPowup.Name = "btnGetPowup"
        Me.btnGetPowup.Size = New System.Drawing.Size(79, 27)
        Me.btnGetPowup.TabIndex = 103
        Me.btnGetPowup.Text = "Get PwUp"
        '
        'tabCmd
        '
        Me.tabCmd.Controls.Add(Me.btnDiarep)
        Me.tabCmd.Controls.Add(Me.btnGetParams)
        Me.tabCmd.Controls.Add(Me.btnsaveParams)
        Me.tabCmd.Controls.Add(Me.DataGridView1)
        Me.tabCmd.Controls.Add(Me.btnRefreshList)
        Me.tabCmd.Font = New System.Drawing.Font("Franklin Gothic Book", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabCmd.Location = New System.Drawing.Point(4, 28)
        Me.tabCmd.Name = "tabCmd"
        Me.tabCmd.Size = New System.Drawing.Size(1008, 567)
        Me.tabCmd.TabIndex = 5
        Me.tabCmd.Text = "Command List"
        Me.tabCmd.UseVisualStyleBackColor = True
        '
        'btnDiarep
        '
        Me.btnDiarep.Font = New System.Drawing.Font("Franklin Gothic Book", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiarep.Location = New System.Drawing.Point(861, 189)
        Me.btnDiarep.Name = "btnDiarep"
        Me.btnDiarep.Size = New System.Drawing.Size(115, 31)
        Me.btnDiarep.TabIndex = 4
        Me.btnDiarep.Text = "Diagnostic Report"
        Me.btnDiarep.UseVisualStyleBackColor = True
        '
        'btnGetParams
        '
        Me.btnGetParams.Font = New System.Drawing.Font("Franklin Gothic Book", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetParams.Location = New System.Drawing.Point(861, 135)
        Me.btnGetParams.Name = "btnGetParams"
        Me.btnGetParams.Size = New System.Drawing.Size(115, 31)
        Me.btnGetParams.TabIndex = 3
        Me.btnGetParams.Text = "Load Parameters"
        Me.btnGetParams.UseVisualStyleBackColor = True
        '
        'btnsaveParams
        '
        Me.btnsaveParams.Font = New System.Drawing.Font("Franklin Gothic Book", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsaveParams.Location = New System.Drawing.Point(861, 80)
        Me.btnsaveParams.Name = "btnsaveParams"
        Me.btnsaveParams.Size = New System.Drawing.Size(115, 31)
        Me.btnsaveParams.TabIndex = 2
        Me.btnsaveParams.Text = "Save Parameters"
        Me.btnsaveParams.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(7, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(834, 488)
        Me.DataGridView1.TabIndex = 1
        '
        'btnRefreshList
        '
        Me.btnRefreshList.Location = New System.Drawing.Point(861, 23)
        Me.btnRefreshList.Name = "btnRefreshList"
        Me.btnRefreshList.Size = New System.Drawing.Size(115, 31)
        Me.btnRefreshList.TabIndex = 0
        Me.btnRefreshList.Text = "Refresh List"
        Me.btnRefreshList.UseVisualStyleBackColor = True
        '
        'tabDebug
        '
        Me.tabDebug.Controls.Add(Me.lblSrcExplanation2)
        Me.tabDebug.Controls.Add(Me.lblWriteDAC)
        Me.tabDebug.Controls.Add(Me.txtDACReadings)
        Me.tabDebug.Controls.Add(Me.lblSrcExplanation1)
        Me.tabDebug.Controls.Add(Me.btnGetDACReadings)
        Me.tabDebug.Controls.Add(Me.txtMinMax)
        Me.tabDebug.Controls.Add(Me.btnMinMax)
        Me.tabDebug.Controls.Add(Me.txtADCReadings)
        Me.tabDebug.Controls.Add(Me.btnGetVolts)
        Me.tabDebug.Controls.Add(Me.txtSupplyVoltages)
        Me.tabDebug.Controls.Add(Me.GroupBox2)
        Me.tabDebug.Controls.Add(Me.txtGetOpMode)
        Me.tabDebug.Controls.Add(Me.txtSetOpMode)
        Me.tabDebug.Controls.Add(Me.txtDACChan3)
        Me.tabDebug.Controls.Add(Me.txtDACChan2)
        Me.tabDebug.Controls.Add(Me.txtDACChan1)
        Me.tabDebug.Controls.Add(Me.txtDACChan0)
        Me.tabDebug.Controls.Add(Me.grbBoxOptics)
        Me.tabDebug.Controls.Add(Me.rbMode2)
        Me.tabDebug.Controls.Add(Me.rbMode0)
        Me.tabDebug.Controls.Add(Me.btngetOpMode)
        Me.tabDebug.Controls.Add(Me.btnSetOpMode)
        Me.tabDebug.Controls.Add(Me.lblDAC3)
        Me.tabDebug.Controls.Add(Me.lblDAC2)
        Me.tabDebug.Controls.Add(Me.lblDACPOS)
        Me.tabDebug.Controls.Add(Me.lblDACNEG)
        Me.tabDebug.Controls.Add(Me.btnGetADCReadings)
        Me.tabDebug.Location = New System.Drawing.Point(4, 28)
        Me.tabDebug.Name = "tabDebug"
        Me.tabDebug.Size = New System.Drawing.Size(1008, 567)
        Me.tabDebug.TabIndex = 2
        Me.tabDebug.Text = "Service Functions"
        Me.tabDebug.UseVisualStyleBackColor = True
        '
        'lblSrcExplanation2
        '
        Me.lblSrcExplanation2.AutoSize = True
        Me.lblSrcExplanation2.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSrcExplanation2.Location = New System.Drawing.Point(505, 514)
        Me.lblSrcExplanation2.Name = "lblSrcExplanation2"
        Me.lblSrcExplanation2.Size = New System.Drawing.Size(147, 18)
        Me.lblSrcExplanation2.TabIndex = 136
        Me.lblSrcExplanation2.Text = "Quad B=2 -> 850nm"
        Me.lblSrcExplanation2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWriteDAC
        '
        Me.lblWriteDAC.AutoSize = True
        Me.lblWriteDAC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWriteDAC.Location = New System.Drawing.Point(611, 37)
        Me.lblWriteDAC.Name = "lblWriteDAC"
        Me.lblWriteDAC.Size = New System.Drawing.Size(117, 18)
        Me.lblWriteDAC.TabIndex = 151
        Me.lblWriteDAC.Text = "Set DAC Values"
        '
        'txtDACReadings
        '
        Me.txtDACReadings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtDACReadings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDACReadings.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDACReadings.Location = New System.Drawing.Point(453, 20)
        Me.txtDACReadings.Multiline = True
        Me.txtDACReadings.Name = "txtDACReadings"
        Me.txtDACReadings.ReadOnly = True
        Me.txtDACReadings.Size = New System.Drawing.Size(118, 140)
        Me.txtDACReadings.TabIndex = 150
        '
        'lblSrcExplanation1
        '
        Me.lblSrcExplanation1.AutoSize = True
        Me.lblSrcExplanation1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSrcExplanation1.Location = New System.Drawing.Point(505, 496)
        Me.lblSrcExplanation1.Name = "lblSrcExplanation1"
        Me.lblSrcExplanation1.Size = New System.Drawing.Size(147, 18)
        Me.lblSrcExplanation1.TabIndex = 135
        Me.lblSrcExplanation1.Text = "Quad A=1 -> 980nm"
        Me.lblSrcExplanation1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGetDACReadings
        '
        Me.btnGetDACReadings.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.btnGetDACReadings.Location = New System.Drawing.Point(453, 163)
        Me.btnGetDACReadings.Name = "btnGetDACReadings"
        Me.btnGetDACReadings.Size = New System.Drawing.Size(118, 22)
        Me.btnGetDACReadings.TabIndex = 149
        Me.btnGetDACReadings.Text = "Get DAC"
        '
        'txtMinMax
        '
        Me.txtMinMax.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtMinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMinMax.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMinMax.Location = New System.Drawing.Point(309, 20)
        Me.txtMinMax.Multiline = True
        Me.txtMinMax.Name = "txtMinMax"
        Me.txtMinMax.ReadOnly = True
        Me.txtMinMax.Size = New System.Drawing.Size(126, 140)
        Me.txtMinMax.TabIndex = 148
        '
        'btnMinMax
        '
        Me.btnMinMax.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.btnMinMax.Location = New System.Drawing.Point(309, 163)
        Me.btnMinMax.Name = "btnMinMax"
        Me.btnMinMax.Size = New System.Drawing.Size(126, 22)
        Me.btnMinMax.TabIndex = 147
        Me.btnMinMax.Text = "Min / Max"
        '
        'txtADCReadings
        '
        Me.txtADCReadings.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtADCReadings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtADCReadings.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADCReadings.Location = New System.Drawing.Point(198, 20)
        Me.txtADCReadings.Multiline = True
        Me.txtADCReadings.Name = "txtADCReadings"
        Me.txtADCReadings.ReadOnly = True
        Me.txtADCReadings.Size = New System.Drawing.Size(96, 140)
        Me.txtADCReadings.TabIndex = 146
        '
        'btnGetVolts
        '
        Me.btnGetVolts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVolts.Location = New System.Drawing.Point(84, 163)
        Me.btnGetVolts.Name = "btnGetVolts"
        Me.btnGetVolts.Size = New System.Drawing.Size(96, 22)
        Me.btnGetVolts.TabIndex = 145
        Me.btnGetVolts.Text = "Get Volts"
        '
        'txtSupplyVoltages
        '
        Me.txtSupplyVoltages.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtSupplyVoltages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSupplyVoltages.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupplyVoltages.Location = New System.Drawing.Point(84, 20)
        Me.txtSupplyVoltages.Multiline = True
        Me.txtSupplyVoltages.Name = "txtSupplyVoltages"
        Me.txtSupplyVoltages.ReadOnly = True
        Me.txtSupplyVoltages.Size = New System.Drawing.Size(96, 140)
        Me.txtSupplyVoltages.TabIndex = 144
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSetCurrentGain)
        Me.GroupBox2.Controls.Add(Me.txtSetCurrentGain)
        Me.GroupBox2.Controls.Add(Me.txtGetCurrentGain)
        Me.GroupBox2.Controls.Add(Me.btnGetCurrentGain)
        Me.GroupBox2.Controls.Add(Me.btnSetVoltGainNeg)
        Me.GroupBox2.Controls.Add(Me.txtSetVoltGainNeg)
        Me.GroupBox2.Controls.Add(Me.txtGetVoltGainNeg)
        Me.GroupBox2.Controls.Add(Me.btnGetVoltGainNeg)
        Me.GroupBox2.Controls.Add(Me.btnSetVoltGainPos)
        Me.GroupBox2.Controls.Add(Me.txtSetVoltGainPos)
        Me.GroupBox2.Controls.Add(Me.txtGetVoltGainPos)
        Me.GroupBox2.Controls.Add(Me.btnGetVoltGainPos)
        Me.GroupBox2.Controls.Add(Me.btnSetVoltOffset)
        Me.GroupBox2.Controls.Add(Me.txtSetVoltOffset)
        Me.GroupBox2.Controls.Add(Me.txtGetVoltOffset)
        Me.GroupBox2.Controls.Add(Me.btnGetVoltOffset)
        Me.GroupBox2.Location = New System.Drawing.Point(505, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(441, 175)
        Me.GroupBox2.TabIndex = 135
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Factory Adjustments Analog Outputs"
        '
        'btnSetCurrentGain
        '
        Me.btnSetCurrentGain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetCurrentGain.Location = New System.Drawing.Point(233, 121)
        Me.btnSetCurrentGain.Name = "btnSetCurrentGain"
        Me.btnSetCurrentGain.Size = New System.Drawing.Size(116, 27)
        Me.btnSetCurrentGain.TabIndex = 59
        Me.btnSetCurrentGain.Text = "Set Cur Gain [135]"
        '
        'txtSetCurrentGain
        '
        Me.txtSetCurrentGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetCurrentGain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetCurrentGain.Location = New System.Drawing.Point(360, 124)
        Me.txtSetCurrentGain.Name = "txtSetCurrentGain"
        Me.txtSetCurrentGain.Size = New System.Drawing.Size(57, 20)
        Me.txtSetCurrentGain.TabIndex = 60
        Me.txtSetCurrentGain.Text = "0"
        Me.txtSetCurrentGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetCurrentGain
        '
        Me.txtGetCurrentGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetCurrentGain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetCurrentGain.Location = New System.Drawing.Point(156, 127)
        Me.txtGetCurrentGain.Name = "txtGetCurrentGain"
        Me.txtGetCurrentGain.Size = New System.Drawing.Size(57, 20)
        Me.txtGetCurrentGain.TabIndex = 58
        Me.txtGetCurrentGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetCurrentGain
        '
        Me.btnGetCurrentGain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetCurrentGain.Location = New System.Drawing.Point(26, 124)
        Me.btnGetCurrentGain.Name = "btnGetCurrentGain"
        Me.btnGetCurrentGain.Size = New System.Drawing.Size(118, 27)
        Me.btnGetCurrentGain.TabIndex = 57
        Me.btnGetCurrentGain.Text = "Current Gain  [135]"
        '
        'btnSetVoltGainNeg
        '
        Me.btnSetVoltGainNeg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltGainNeg.Location = New System.Drawing.Point(233, 92)
        Me.btnSetVoltGainNeg.Name = "btnSetVoltGainNeg"
        Me.btnSetVoltGainNeg.Size = New System.Drawing.Size(116, 27)
        Me.btnSetVoltGainNeg.TabIndex = 55
        Me.btnSetVoltGainNeg.Text = "Set V Gain Neg [134]"
        '
        'txtSetVoltGainNeg
        '
        Me.txtSetVoltGainNeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltGainNeg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltGainNeg.Location = New System.Drawing.Point(360, 95)
        Me.txtSetVoltGainNeg.Name = "txtSetVoltGainNeg"
        Me.txtSetVoltGainNeg.Size = New System.Drawing.Size(57, 20)
        Me.txtSetVoltGainNeg.TabIndex = 56
        Me.txtSetVoltGainNeg.Text = "0"
        Me.txtSetVoltGainNeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltGainNeg
        '
        Me.txtGetVoltGainNeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltGainNeg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltGainNeg.Location = New System.Drawing.Point(156, 98)
        Me.txtGetVoltGainNeg.Name = "txtGetVoltGainNeg"
        Me.txtGetVoltGainNeg.Size = New System.Drawing.Size(57, 20)
        Me.txtGetVoltGainNeg.TabIndex = 54
        Me.txtGetVoltGainNeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltGainNeg
        '
        Me.btnGetVoltGainNeg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltGainNeg.Location = New System.Drawing.Point(26, 95)
        Me.btnGetVoltGainNeg.Name = "btnGetVoltGainNeg"
        Me.btnGetVoltGainNeg.Size = New System.Drawing.Size(118, 27)
        Me.btnGetVoltGainNeg.TabIndex = 53
        Me.btnGetVoltGainNeg.Text = "Volt Gain Neg  [134]"
        '
        'btnSetVoltGainPos
        '
        Me.btnSetVoltGainPos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltGainPos.Location = New System.Drawing.Point(233, 64)
        Me.btnSetVoltGainPos.Name = "btnSetVoltGainPos"
        Me.btnSetVoltGainPos.Size = New System.Drawing.Size(116, 27)
        Me.btnSetVoltGainPos.TabIndex = 51
        Me.btnSetVoltGainPos.Text = "Set V Gain Pos[133]"
        '
        'txtSetVoltGainPos
        '
        Me.txtSetVoltGainPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltGainPos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltGainPos.Location = New System.Drawing.Point(360, 67)
        Me.txtSetVoltGainPos.Name = "txtSetVoltGainPos"
        Me.txtSetVoltGainPos.Size = New System.Drawing.Size(57, 20)
        Me.txtSetVoltGainPos.TabIndex = 52
        Me.txtSetVoltGainPos.Text = "0"
        Me.txtSetVoltGainPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltGainPos
        '
        Me.txtGetVoltGainPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltGainPos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltGainPos.Location = New System.Drawing.Point(156, 71)
        Me.txtGetVoltGainPos.Name = "txtGetVoltGainPos"
        Me.txtGetVoltGainPos.Size = New System.Drawing.Size(57, 20)
        Me.txtGetVoltGainPos.TabIndex = 50
        Me.txtGetVoltGainPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltGainPos
        '
        Me.btnGetVoltGainPos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltGainPos.Location = New System.Drawing.Point(26, 67)
        Me.btnGetVoltGainPos.Name = "btnGetVoltGainPos"
        Me.btnGetVoltGainPos.Size = New System.Drawing.Size(118, 27)
        Me.btnGetVoltGainPos.TabIndex = 49
        Me.btnGetVoltGainPos.Text = "Volt Gain Pos  [133]"
        '
        'btnSetVoltOffset
        '
        Me.btnSetVoltOffset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltOffset.Location = New System.Drawing.Point(233, 36)
        Me.btnSetVoltOffset.Name = "btnSetVoltOffset"
        Me.btnSetVoltOffset.Size = New System.Drawing.Size(116, 27)
        Me.btnSetVoltOffset.TabIndex = 47
        Me.btnSetVoltOffset.Text = "Set Volt Offset [132]"
        '
        'txtSetVoltOffset
        '
        Me.txtSetVoltOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltOffset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltOffset.Location = New System.Drawing.Point(360, 39)
        Me.txtSetVoltOffset.Name = "txtSetVoltOffset"
        Me.txtSetVoltOffset.Size = New System.Drawing.Size(57, 20)
        Me.txtSetVoltOffset.TabIndex = 48
        Me.txtSetVoltOffset.Text = "0"
        Me.txtSetVoltOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltOffset
        '
        Me.txtGetVoltOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltOffset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltOffset.Location = New System.Drawing.Point(156, 42)
        Me.txtGetVoltOffset.Name = "txtGetVoltOffset"
        Me.txtGetVoltOffset.Size = New System.Drawing.Size(57, 20)
        Me.txtGetVoltOffset.TabIndex = 46
        Me.txtGetVoltOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltOffset
        '
        Me.btnGetVoltOffset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltOffset.Location = New System.Drawing.Point(26, 39)
        Me.btnGetVoltOffset.Name = "btnGetVoltOffset"
        Me.btnGetVoltOffset.Size = New System.Drawing.Size(118, 27)
        Me.btnGetVoltOffset.TabIndex = 45
        Me.btnGetVoltOffset.Text = "Volt Offset  [132]"
        '
        'txtGetOpMode
        '
        Me.txtGetOpMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetOpMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetOpMode.Location = New System.Drawing.Point(900, 50)
        Me.txtGetOpMode.Name = "txtGetOpMode"
        Me.txtGetOpMode.Size = New System.Drawing.Size(42, 21)
        Me.txtGetOpMode.TabIndex = 110
        Me.txtGetOpMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSetOpMode
        '
        Me.txtSetOpMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetOpMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetOpMode.Location = New System.Drawing.Point(900, 79)
        Me.txtSetOpMode.Name = "txtSetOpMode"
        Me.txtSetOpMode.Size = New System.Drawing.Size(42, 21)
        Me.txtSetOpMode.TabIndex = 108
        Me.txtSetOpMode.Text = "0"
        Me.txtSetOpMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDACChan3
        '
        Me.txtDACChan3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDACChan3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDACChan3.Location = New System.Drawing.Point(661, 140)
        Me.txtDACChan3.Name = "txtDACChan3"
        Me.txtDACChan3.Size = New System.Drawing.Size(62, 20)
        Me.txtDACChan3.TabIndex = 93
        Me.txtDACChan3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDACChan2
        '
        Me.txtDACChan2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDACChan2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDACChan2.Location = New System.Drawing.Point(661, 113)
        Me.txtDACChan2.Name = "txtDACChan2"
        Me.txtDACChan2.Size = New System.Drawing.Size(62, 20)
        Me.txtDACChan2.TabIndex = 92
        Me.txtDACChan2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDACChan1
        '
        Me.txtDACChan1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDACChan1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDACChan1.Location = New System.Drawing.Point(661, 86)
        Me.txtDACChan1.Name = "txtDACChan1"
        Me.txtDACChan1.Size = New System.Drawing.Size(62, 20)
        Me.txtDACChan1.TabIndex = 91
        Me.txtDACChan1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDACChan0
        '
        Me.txtDACChan0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDACChan0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDACChan0.Location = New System.Drawing.Point(661, 59)
        Me.txtDACChan0.Name = "txtDACChan0"
        Me.txtDACChan0.Size = New System.Drawing.Size(62, 20)
        Me.txtDACChan0.TabIndex = 90
        Me.txtDACChan0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grbBoxOptics
        '
        Me.grbBoxOptics.Controls.Add(Me.btnSetPowerB)
        Me.grbBoxOptics.Controls.Add(Me.txtSetVCSEL)
        Me.grbBoxOptics.Controls.Add(Me.txtSetPowerB)
        Me.grbBoxOptics.Controls.Add(Me.btnSetOfsB)
        Me.grbBoxOptics.Controls.Add(Me.txtGetPowerB)
        Me.grbBoxOptics.Controls.Add(Me.txtGetVCSEL)
        Me.grbBoxOptics.Controls.Add(Me.btnGetPowerB)
        Me.grbBoxOptics.Controls.Add(Me.txtSetOfsB)
        Me.grbBoxOptics.Controls.Add(Me.btnSetPowerA)
        Me.grbBoxOptics.Controls.Add(Me.txtGetOfsB)
        Me.grbBoxOptics.Controls.Add(Me.txtSetPowerA)
        Me.grbBoxOptics.Controls.Add(Me.btnGetOfsB)
        Me.grbBoxOptics.Controls.Add(Me.txtGetPowerA)
        Me.grbBoxOptics.Controls.Add(Me.btnSetGainB)
        Me.grbBoxOptics.Controls.Add(Me.btnGetPowerA)
        Me.grbBoxOptics.Controls.Add(Me.txtSetGainB)
        Me.grbBoxOptics.Controls.Add(Me.txtGetGainB)
        Me.grbBoxOptics.Controls.Add(Me.btnGetGainB)
        Me.grbBoxOptics.Controls.Add(Me.btnSetOfsA)
        Me.grbBoxOptics.Controls.Add(Me.txtSetOfsA)
        Me.grbBoxOptics.Controls.Add(Me.txtGetOfsA)
        Me.grbBoxOptics.Controls.Add(Me.btnGetOfsA)
        Me.grbBoxOptics.Controls.Add(Me.btnSetVCSEL)
        Me.grbBoxOptics.Controls.Add(Me.btnSetGainA)
        Me.grbBoxOptics.Controls.Add(Me.txtSetGainA)
        Me.grbBoxOptics.Controls.Add(Me.btnGetVCSEL)
        Me.grbBoxOptics.Controls.Add(Me.txtGetGainA)
        Me.grbBoxOptics.Controls.Add(Me.btnGetGainA)
        Me.grbBoxOptics.Controls.Add(Me.btnSetTrimB)
        Me.grbBoxOptics.Controls.Add(Me.txtSetTrimB)
        Me.grbBoxOptics.Controls.Add(Me.txtGetTrimB)
        Me.grbBoxOptics.Controls.Add(Me.btnGetTrimB)
        Me.grbBoxOptics.Controls.Add(Me.btnSetPwr1A)
        Me.grbBoxOptics.Controls.Add(Me.txtSetTrimA)
        Me.grbBoxOptics.Controls.Add(Me.txtGetTrimA)
        Me.grbBoxOptics.Controls.Add(Me.btnGetPwr1A)
        Me.grbBoxOptics.Location = New System.Drawing.Point(62, 226)
        Me.grbBoxOptics.Name = "grbBoxOptics"
        Me.grbBoxOptics.Size = New System.Drawing.Size(436, 336)
        Me.grbBoxOptics.TabIndex = 129
        Me.grbBoxOptics.TabStop = False
        Me.grbBoxOptics.Text = "Factory Adjustments Optics"
        '
        'btnSetPowerB
        '
        Me.btnSetPowerB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPowerB.Location = New System.Drawing.Point(228, 178)
        Me.btnSetPowerB.Name = "btnSetPowerB"
        Me.btnSetPowerB.Size = New System.Drawing.Size(99, 27)
        Me.btnSetPowerB.TabIndex = 143
        Me.btnSetPowerB.Text = "Set PwrB [147]"
        '
        'txtSetVCSEL
        '
        Me.txtSetVCSEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVCSEL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVCSEL.Location = New System.Drawing.Point(334, 287)
        Me.txtSetVCSEL.Name = "txtSetVCSEL"
        Me.txtSetVCSEL.Size = New System.Drawing.Size(51, 20)
        Me.txtSetVCSEL.TabIndex = 90
        Me.txtSetVCSEL.Text = "3"
        Me.txtSetVCSEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSetPowerB
        '
        Me.txtSetPowerB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetPowerB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetPowerB.Location = New System.Drawing.Point(334, 182)
        Me.txtSetPowerB.Name = "txtSetPowerB"
        Me.txtSetPowerB.Size = New System.Drawing.Size(50, 20)
        Me.txtSetPowerB.TabIndex = 144
        Me.txtSetPowerB.Text = "128"
        Me.txtSetPowerB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetOfsB
        '
        Me.btnSetOfsB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetOfsB.Location = New System.Drawing.Point(228, 237)
        Me.btnSetOfsB.Name = "btnSetOfsB"
        Me.btnSetOfsB.Size = New System.Drawing.Size(99, 27)
        Me.btnSetOfsB.TabIndex = 83
        Me.btnSetOfsB.Text = "Set OfsB [143]"
        '
        'txtGetPowerB
        '
        Me.txtGetPowerB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetPowerB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetPowerB.Location = New System.Drawing.Point(140, 182)
        Me.txtGetPowerB.Name = "txtGetPowerB"
        Me.txtGetPowerB.Size = New System.Drawing.Size(50, 20)
        Me.txtGetPowerB.TabIndex = 142
        Me.txtGetPowerB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVCSEL
        '
        Me.txtGetVCSEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVCSEL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVCSEL.Location = New System.Drawing.Point(140, 287)
        Me.txtGetVCSEL.Name = "txtGetVCSEL"
        Me.txtGetVCSEL.Size = New System.Drawing.Size(50, 20)
        Me.txtGetVCSEL.TabIndex = 91
        Me.txtGetVCSEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetPowerB
        '
        Me.btnGetPowerB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPowerB.Location = New System.Drawing.Point(26, 178)
        Me.btnGetPowerB.Name = "btnGetPowerB"
        Me.btnGetPowerB.Size = New System.Drawing.Size(108, 27)
        Me.btnGetPowerB.TabIndex = 141
        Me.btnGetPowerB.Text = "Get PwrB [147]"
        '
        'txtSetOfsB
        '
        Me.txtSetOfsB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetOfsB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetOfsB.Location = New System.Drawing.Point(334, 241)
        Me.txtSetOfsB.Name = "txtSetOfsB"
        Me.txtSetOfsB.Size = New System.Drawing.Size(50, 20)
        Me.txtSetOfsB.TabIndex = 84
        Me.txtSetOfsB.Text = "0"
        Me.txtSetOfsB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetPowerA
        '
        Me.btnSetPowerA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPowerA.Location = New System.Drawing.Point(228, 55)
        Me.btnSetPowerA.Name = "btnSetPowerA"
        Me.btnSetPowerA.Size = New System.Drawing.Size(99, 27)
        Me.btnSetPowerA.TabIndex = 139
        Me.btnSetPowerA.Text = "Set PwrA [146]"
        '
        'txtGetOfsB
        '
        Me.txtGetOfsB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetOfsB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetOfsB.Location = New System.Drawing.Point(140, 241)
        Me.txtGetOfsB.Name = "txtGetOfsB"
        Me.txtGetOfsB.Size = New System.Drawing.Size(50, 20)
        Me.txtGetOfsB.TabIndex = 82
        Me.txtGetOfsB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSetPowerA
        '
        Me.txtSetPowerA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetPowerA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetPowerA.Location = New System.Drawing.Point(334, 59)
        Me.txtSetPowerA.Name = "txtSetPowerA"
        Me.txtSetPowerA.Size = New System.Drawing.Size(50, 20)
        Me.txtSetPowerA.TabIndex = 140
        Me.txtSetPowerA.Text = "128"
        Me.txtSetPowerA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetOfsB
        '
        Me.btnGetOfsB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetOfsB.Location = New System.Drawing.Point(26, 237)
        Me.btnGetOfsB.Name = "btnGetOfsB"
        Me.btnGetOfsB.Size = New System.Drawing.Size(108, 27)
        Me.btnGetOfsB.TabIndex = 81
        Me.btnGetOfsB.Text = "Get OfsB  [143]"
        '
        'txtGetPowerA
        '
        Me.txtGetPowerA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetPowerA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetPowerA.Location = New System.Drawing.Point(140, 59)
        Me.txtGetPowerA.Name = "txtGetPowerA"
        Me.txtGetPowerA.Size = New System.Drawing.Size(50, 20)
        Me.txtGetPowerA.TabIndex = 138
        Me.txtGetPowerA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetGainB
        '
        Me.btnSetGainB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetGainB.Location = New System.Drawing.Point(228, 207)
        Me.btnSetGainB.Name = "btnSetGainB"
        Me.btnSetGainB.Size = New System.Drawing.Size(99, 27)
        Me.btnSetGainB.TabIndex = 79
        Me.btnSetGainB.Text = "Set GainB [142]"
        '
        'btnGetPowerA
        '
        Me.btnGetPowerA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPowerA.Location = New System.Drawing.Point(26, 55)
        Me.btnGetPowerA.Name = "btnGetPowerA"
        Me.btnGetPowerA.Size = New System.Drawing.Size(108, 27)
        Me.btnGetPowerA.TabIndex = 137
        Me.btnGetPowerA.Text = "Get PwrA [146]"
        '
        'txtSetGainB
        '
        Me.txtSetGainB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetGainB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetGainB.Location = New System.Drawing.Point(333, 211)
        Me.txtSetGainB.Name = "txtSetGainB"
        Me.txtSetGainB.Size = New System.Drawing.Size(50, 20)
        Me.txtSetGainB.TabIndex = 80
        Me.txtSetGainB.Text = "128"
        Me.txtSetGainB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetGainB
        '
        Me.txtGetGainB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetGainB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetGainB.Location = New System.Drawing.Point(140, 211)
        Me.txtGetGainB.Name = "txtGetGainB"
        Me.txtGetGainB.Size = New System.Drawing.Size(50, 20)
        Me.txtGetGainB.TabIndex = 78
        Me.txtGetGainB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetGainB
        '
        Me.btnGetGainB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetGainB.Location = New System.Drawing.Point(26, 207)
        Me.btnGetGainB.Name = "btnGetGainB"
        Me.btnGetGainB.Size = New System.Drawing.Size(108, 27)
        Me.btnGetGainB.TabIndex = 77
        Me.btnGetGainB.Text = "Get GainB [142]"
        '
        'btnSetOfsA
        '
        Me.btnSetOfsA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetOfsA.Location = New System.Drawing.Point(228, 111)
        Me.btnSetOfsA.Name = "btnSetOfsA"
        Me.btnSetOfsA.Size = New System.Drawing.Size(99, 27)
        Me.btnSetOfsA.TabIndex = 75
        Me.btnSetOfsA.Text = "Set OfsA [141]"
        '
        'txtSetOfsA
        '
        Me.txtSetOfsA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetOfsA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetOfsA.Location = New System.Drawing.Point(334, 115)
        Me.txtSetOfsA.Name = "txtSetOfsA"
        Me.txtSetOfsA.Size = New System.Drawing.Size(50, 20)
        Me.txtSetOfsA.TabIndex = 76
        Me.txtSetOfsA.Text = "0"
        Me.txtSetOfsA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetOfsA
        '
        Me.txtGetOfsA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetOfsA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetOfsA.Location = New System.Drawing.Point(140, 115)
        Me.txtGetOfsA.Name = "txtGetOfsA"
        Me.txtGetOfsA.Size = New System.Drawing.Size(50, 20)
        Me.txtGetOfsA.TabIndex = 74
        Me.txtGetOfsA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetOfsA
        '
        Me.btnGetOfsA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetOfsA.Location = New System.Drawing.Point(26, 111)
        Me.btnGetOfsA.Name = "btnGetOfsA"
        Me.btnGetOfsA.Size = New System.Drawing.Size(108, 27)
        Me.btnGetOfsA.TabIndex = 73
        Me.btnGetOfsA.Text = "Get OfsA  [141]"
        '
        'btnSetVCSEL
        '
        Me.btnSetVCSEL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVCSEL.Location = New System.Drawing.Point(229, 283)
        Me.btnSetVCSEL.Name = "btnSetVCSEL"
        Me.btnSetVCSEL.Size = New System.Drawing.Size(99, 27)
        Me.btnSetVCSEL.TabIndex = 89
        Me.btnSetVCSEL.Text = "Set VCSEL [138]"
        '
        'btnSetGainA
        '
        Me.btnSetGainA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetGainA.Location = New System.Drawing.Point(228, 83)
        Me.btnSetGainA.Name = "btnSetGainA"
        Me.btnSetGainA.Size = New System.Drawing.Size(99, 27)
        Me.btnSetGainA.TabIndex = 71
        Me.btnSetGainA.Text = "Set GainA [140]"
        '
        'txtSetGainA
        '
        Me.txtSetGainA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetGainA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetGainA.Location = New System.Drawing.Point(335, 87)
        Me.txtSetGainA.Name = "txtSetGainA"
        Me.txtSetGainA.Size = New System.Drawing.Size(50, 20)
        Me.txtSetGainA.TabIndex = 72
        Me.txtSetGainA.Text = "128"
        Me.txtSetGainA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVCSEL
        '
        Me.btnGetVCSEL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVCSEL.Location = New System.Drawing.Point(26, 283)
        Me.btnGetVCSEL.Name = "btnGetVCSEL"
        Me.btnGetVCSEL.Size = New System.Drawing.Size(108, 27)
        Me.btnGetVCSEL.TabIndex = 66
        Me.btnGetVCSEL.Text = "Get VCSEL [138]"
        '
        'txtGetGainA
        '
        Me.txtGetGainA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetGainA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetGainA.Location = New System.Drawing.Point(140, 87)
        Me.txtGetGainA.Name = "txtGetGainA"
        Me.txtGetGainA.Size = New System.Drawing.Size(50, 20)
        Me.txtGetGainA.TabIndex = 70
        Me.txtGetGainA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetGainA
        '
        Me.btnGetGainA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetGainA.Location = New System.Drawing.Point(26, 83)
        Me.btnGetGainA.Name = "btnGetGainA"
        Me.btnGetGainA.Size = New System.Drawing.Size(108, 27)
        Me.btnGetGainA.TabIndex = 69
        Me.btnGetGainA.Text = "Get GainA [140]"
        '
        'btnSetTrimB
        '
        Me.btnSetTrimB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetTrimB.Location = New System.Drawing.Point(228, 150)
        Me.btnSetTrimB.Name = "btnSetTrimB"
        Me.btnSetTrimB.Size = New System.Drawing.Size(99, 27)
        Me.btnSetTrimB.TabIndex = 67
        Me.btnSetTrimB.Text = "Set TRIMB [145]"
        '
        'txtSetTrimB
        '
        Me.txtSetTrimB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetTrimB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetTrimB.Location = New System.Drawing.Point(335, 154)
        Me.txtSetTrimB.Name = "txtSetTrimB"
        Me.txtSetTrimB.Size = New System.Drawing.Size(50, 20)
        Me.txtSetTrimB.TabIndex = 68
        Me.txtSetTrimB.Text = "128"
        Me.txtSetTrimB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetTrimB
        '
        Me.txtGetTrimB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetTrimB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetTrimB.Location = New System.Drawing.Point(140, 154)
        Me.txtGetTrimB.Name = "txtGetTrimB"
        Me.txtGetTrimB.Size = New System.Drawing.Size(50, 20)
        Me.txtGetTrimB.TabIndex = 66
        Me.txtGetTrimB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetTrimB
        '
        Me.btnGetTrimB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetTrimB.Location = New System.Drawing.Point(26, 150)
        Me.btnGetTrimB.Name = "btnGetTrimB"
        Me.btnGetTrimB.Size = New System.Drawing.Size(108, 27)
        Me.btnGetTrimB.TabIndex = 65
        Me.btnGetTrimB.Text = "Get TRIMB  [145]"
        '
        'btnSetPwr1A
        '
        Me.btnSetPwr1A.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPwr1A.Location = New System.Drawing.Point(228, 27)
        Me.btnSetPwr1A.Name = "btnSetPwr1A"
        Me.btnSetPwr1A.Size = New System.Drawing.Size(99, 27)
        Me.btnSetPwr1A.TabIndex = 63
        Me.btnSetPwr1A.Text = "Set TRIMA [144]"
        '
        'txtSetTrimA
        '
        Me.txtSetTrimA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetTrimA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetTrimA.Location = New System.Drawing.Point(334, 32)
        Me.txtSetTrimA.Name = "txtSetTrimA"
        Me.txtSetTrimA.Size = New System.Drawing.Size(50, 20)
        Me.txtSetTrimA.TabIndex = 64
        Me.txtSetTrimA.Text = "128"
        Me.txtSetTrimA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetTrimA
        '
        Me.txtGetTrimA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetTrimA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetTrimA.Location = New System.Drawing.Point(140, 32)
        Me.txtGetTrimA.Name = "txtGetTrimA"
        Me.txtGetTrimA.Size = New System.Drawing.Size(50, 20)
        Me.txtGetTrimA.TabIndex = 62
        Me.txtGetTrimA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetPwr1A
        '
        Me.btnGetPwr1A.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPwr1A.Location = New System.Drawing.Point(26, 27)
        Me.btnGetPwr1A.Name = "btnGetPwr1A"
        Me.btnGetPwr1A.Size = New System.Drawing.Size(108, 27)
        Me.btnGetPwr1A.TabIndex = 61
        Me.btnGetPwr1A.Text = "Get TRIMA [144]"
        '
        'rbMode2
        '
        Me.rbMode2.AutoSize = True
        Me.rbMode2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMode2.Location = New System.Drawing.Point(769, 125)
        Me.rbMode2.Name = "rbMode2"
        Me.rbMode2.Size = New System.Drawing.Size(202, 22)
        Me.rbMode2.TabIndex = 128
        Me.rbMode2.Text = "Mode 2 (manual adjust)"
        Me.rbMode2.UseVisualStyleBackColor = True
        '
        'rbMode0
        '
        Me.rbMode0.AutoSize = True
        Me.rbMode0.Checked = True
        Me.rbMode0.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMode0.Location = New System.Drawing.Point(769, 106)
        Me.rbMode0.Name = "rbMode0"
        Me.rbMode0.Size = New System.Drawing.Size(181, 22)
        Me.rbMode0.TabIndex = 127
        Me.rbMode0.TabStop = True
        Me.rbMode0.Text = "Mode 0 (auto adjust)"
        Me.rbMode0.UseVisualStyleBackColor = True
        '
        'btngetOpMode
        '
        Me.btngetOpMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngetOpMode.Location = New System.Drawing.Point(769, 45)
        Me.btngetOpMode.Name = "btngetOpMode"
        Me.btngetOpMode.Size = New System.Drawing.Size(117, 27)
        Me.btngetOpMode.TabIndex = 109
        Me.btngetOpMode.Text = "Get Op Mode [105]"
        '
        'btnSetOpMode
        '
        Me.btnSetOpMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetOpMode.Location = New System.Drawing.Point(769, 73)
        Me.btnSetOpMode.Name = "btnSetOpMode"
        Me.btnSetOpMode.Size = New System.Drawing.Size(117, 27)
        Me.btnSetOpMode.TabIndex = 107
        Me.btnSetOpMode.Text = "Set Op Mode [105]"
        '
        'lblDAC3
        '
        Me.lblDAC3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDAC3.Location = New System.Drawing.Point(602, 140)
        Me.lblDAC3.Name = "lblDAC3"
        Me.lblDAC3.Size = New System.Drawing.Size(54, 16)
        Me.lblDAC3.TabIndex = 97
        Me.lblDAC3.Text = "DAC3"
        Me.lblDAC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDAC2
        '
        Me.lblDAC2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDAC2.Location = New System.Drawing.Point(602, 113)
        Me.lblDAC2.Name = "lblDAC2"
        Me.lblDAC2.Size = New System.Drawing.Size(54, 16)
        Me.lblDAC2.TabIndex = 96
        Me.lblDAC2.Text = "DAC2"
        Me.lblDAC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDACPOS
        '
        Me.lblDACPOS.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDACPOS.Location = New System.Drawing.Point(602, 88)
        Me.lblDACPOS.Name = "lblDACPOS"
        Me.lblDACPOS.Size = New System.Drawing.Size(54, 16)
        Me.lblDACPOS.TabIndex = 95
        Me.lblDACPOS.Text = "POS"
        Me.lblDACPOS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDACNEG
        '
        Me.lblDACNEG.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDACNEG.Location = New System.Drawing.Point(602, 64)
        Me.lblDACNEG.Name = "lblDACNEG"
        Me.lblDACNEG.Size = New System.Drawing.Size(54, 16)
        Me.lblDACNEG.TabIndex = 94
        Me.lblDACNEG.Text = "NEG"
        Me.lblDACNEG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGetADCReadings
        '
        Me.btnGetADCReadings.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.btnGetADCReadings.Location = New System.Drawing.Point(198, 163)
        Me.btnGetADCReadings.Name = "btnGetADCReadings"
        Me.btnGetADCReadings.Size = New System.Drawing.Size(96, 22)
        Me.btnGetADCReadings.TabIndex = 27
        Me.btnGetADCReadings.Text = "Get ADC "
        '
        'tabSystem
        '
        Me.tabSystem.Controls.Add(Me.btnExtPulse)
        Me.tabSystem.Controls.Add(Me.txtSetResolution)
        Me.tabSystem.Controls.Add(Me.txtGetResolution)
        Me.tabSystem.Controls.Add(Me.btnSetResolution)
        Me.tabSystem.Controls.Add(Me.btnGetResolution)
        Me.tabSystem.Controls.Add(Me.cbDirection)
        Me.tabSystem.Controls.Add(Me.txtSetPositionCount)
        Me.tabSystem.Controls.Add(Me.txtGetPositionCount)
        Me.tabSystem.Controls.Add(Me.btnSetPosCount)
        Me.tabSystem.Controls.Add(Me.btnGetPosCount)
        Me.tabSystem.Controls.Add(Me.txtSetSerialNum)
        Me.tabSystem.Controls.Add(Me.txtSetDeviceAddress)
        Me.tabSystem.Controls.Add(Me.txtGetSysStatus)
        Me.tabSystem.Controls.Add(Me.txtGetDeviceName)
        Me.tabSystem.Controls.Add(Me.txtGetAddress)
        Me.tabSystem.Controls.Add(Me.txtGetVersion)
        Me.tabSystem.Controls.Add(Me.txtGetSN)
        Me.tabSystem.Controls.Add(Me.btnGetErrors)
        Me.tabSystem.Controls.Add(Me.btnClearErrCount)
        Me.tabSystem.Controls.Add(Me.lstErrors)
        Me.tabSystem.Controls.Add(Me.btnClearError)
        Me.tabSystem.Controls.Add(Me.gbSerialPort)
        Me.tabSystem.Controls.Add(Me.BtnSetSerialNum)
        Me.tabSystem.Controls.Add(Me.btnFactoryDefault)
        Me.tabSystem.Controls.Add(Me.btnSetEEPROM)
        Me.tabSystem.Controls.Add(Me.btnReset)
        Me.tabSystem.Controls.Add(Me.btnSetOpParams)
        Me.tabSystem.Controls.Add(Me.btnSetDeviceAddress)
        Me.tabSystem.Controls.Add(Me.btnGetSysStatus)
        Me.tabSystem.Controls.Add(Me.btnGetDeviceName)
        Me.tabSystem.Controls.Add(Me.btnGetAddress)
        Me.tabSystem.Controls.Add(Me.btnGeVersion)
        Me.tabSystem.Controls.Add(Me.btnGetSN)
        Me.tabSystem.Location = New System.Drawing.Point(4, 28)
        Me.tabSystem.Name = "tabSystem"
        Me.tabSystem.Size = New System.Drawing.Size(1008, 567)
        Me.tabSystem.TabIndex = 0
        Me.tabSystem.Text = "System Functions"
        Me.tabSystem.UseVisualStyleBackColor = True
        '
        'btnExtPulse
        '
        Me.btnExtPulse.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtPulse.Location = New System.Drawing.Point(291, 446)
        Me.btnExtPulse.Name = "btnExtPulse"
        Me.btnExtPulse.Size = New System.Drawing.Size(235, 23)
        Me.btnExtPulse.TabIndex = 112
        Me.btnExtPulse.TabStop = False
        Me.btnExtPulse.Text = "Initiate Ext. Pulse FC05-7"
        '
        'txtSetResolution
        '
        Me.txtSetResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetResolution.Location = New System.Drawing.Point(446, 370)
        Me.txtSetResolution.Name = "txtSetResolution"
        Me.txtSetResolution.Size = New System.Drawing.Size(80, 20)
        Me.txtSetResolution.TabIndex = 111
        Me.txtSetResolution.Text = "0"
        Me.txtSetResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetResolution
        '
        Me.txtGetResolution.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetResolution.Location = New System.Drawing.Point(202, 370)
        Me.txtGetResolution.Name = "txtGetResolution"
        Me.txtGetResolution.ReadOnly = True
        Me.txtGetResolution.Size = New System.Drawing.Size(88, 20)
        Me.txtGetResolution.TabIndex = 109
        Me.txtGetResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetResolution
        '
        Me.btnSetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetResolution.Location = New System.Drawing.Point(316, 369)
        Me.btnSetResolution.Name = "btnSetResolution"
        Me.btnSetResolution.Size = New System.Drawing.Size(114, 25)
        Me.btnSetResolution.TabIndex = 110
        Me.btnSetResolution.Text = "Set Resolution [110]"
        '
        'btnGetResolution
        '
        Me.btnGetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetResolution.Location = New System.Drawing.Point(79, 367)
        Me.btnGetResolution.Name = "btnGetResolution"
        Me.btnGetResolution.Size = New System.Drawing.Size(110, 27)
        Me.btnGetResolution.TabIndex = 108
        Me.btnGetResolution.Text = "Resolution [110]"
        '
        'cbDirection
        '
        Me.cbDirection.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDirection.FormattingEnabled = True
        Me.cbDirection.Items.AddRange(New Object() {"CW - Direction ", "CCW - Direction"})
        Me.cbDirection.Location = New System.Drawing.Point(79, 445)
        Me.cbDirection.MaxDropDownItems = 3
        Me.cbDirection.Name = "cbDirection"
        Me.cbDirection.Size = New System.Drawing.Size(146, 24)
        Me.cbDirection.TabIndex = 107
        Me.cbDirection.Text = "Direction [206]"
        '
        'txtSetPositionCount
        '
        Me.txtSetPositionCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetPositionCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetPositionCount.Location = New System.Drawing.Point(446, 403)
        Me.txtSetPositionCount.Name = "txtSetPositionCount"
        Me.txtSetPositionCount.Size = New System.Drawing.Size(80, 20)
        Me.txtSetPositionCount.TabIndex = 106
        Me.txtSetPositionCount.Text = "0"
        Me.txtSetPositionCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetPositionCount
        '
        Me.txtGetPositionCount.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetPositionCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetPositionCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetPositionCount.Location = New System.Drawing.Point(202, 403)
        Me.txtGetPositionCount.Name = "txtGetPositionCount"
        Me.txtGetPositionCount.ReadOnly = True
        Me.txtGetPositionCount.Size = New System.Drawing.Size(88, 20)
        Me.txtGetPositionCount.TabIndex = 104
        Me.txtGetPositionCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetPosCount
        '
        Me.btnSetPosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPosCount.Location = New System.Drawing.Point(316, 402)
        Me.btnSetPosCount.Name = "btnSetPosCount"
        Me.btnSetPosCount.Size = New System.Drawing.Size(114, 25)
        Me.btnSetPosCount.TabIndex = 105
        Me.btnSetPosCount.Text = "Set Count [001]"
        '
        'btnGetPosCount
        '
        Me.btnGetPosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPosCount.Location = New System.Drawing.Point(79, 400)
        Me.btnGetPosCount.Name = "btnGetPosCount"
        Me.btnGetPosCount.Size = New System.Drawing.Size(110, 27)
        Me.btnGetPosCount.TabIndex = 103
        Me.btnGetPosCount.Text = "Position Count [001]"
        '
        'txtSetSerialNum
        '
        Me.txtSetSerialNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetSerialNum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetSerialNum.Location = New System.Drawing.Point(503, 86)
        Me.txtSetSerialNum.Name = "txtSetSerialNum"
        Me.txtSetSerialNum.Size = New System.Drawing.Size(88, 21)
        Me.txtSetSerialNum.TabIndex = 73
        Me.txtSetSerialNum.Text = "1001"
        Me.txtSetSerialNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSetDeviceAddress
        '
        Me.txtSetDeviceAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetDeviceAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetDeviceAddress.Location = New System.Drawing.Point(503, 126)
        Me.txtSetDeviceAddress.Name = "txtSetDeviceAddress"
        Me.txtSetDeviceAddress.Size = New System.Drawing.Size(88, 21)
        Me.txtSetDeviceAddress.TabIndex = 34
        Me.txtSetDeviceAddress.Text = "235"
        Me.txtSetDeviceAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetSysStatus
        '
        Me.txtGetSysStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetSysStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetSysStatus.Location = New System.Drawing.Point(217, 159)
        Me.txtGetSysStatus.Name = "txtGetSysStatus"
        Me.txtGetSysStatus.Size = New System.Drawing.Size(80, 21)
        Me.txtGetSysStatus.TabIndex = 28
        Me.txtGetSysStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetDeviceName
        '
        Me.txtGetDeviceName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetDeviceName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetDeviceName.Location = New System.Drawing.Point(217, 24)
        Me.txtGetDeviceName.Name = "txtGetDeviceName"
        Me.txtGetDeviceName.Size = New System.Drawing.Size(80, 21)
        Me.txtGetDeviceName.TabIndex = 22
        Me.txtGetDeviceName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetAddress
        '
        Me.txtGetAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetAddress.Location = New System.Drawing.Point(217, 127)
        Me.txtGetAddress.Name = "txtGetAddress"
        Me.txtGetAddress.Size = New System.Drawing.Size(80, 21)
        Me.txtGetAddress.TabIndex = 11
        Me.txtGetAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVersion
        '
        Me.txtGetVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVersion.Location = New System.Drawing.Point(217, 55)
        Me.txtGetVersion.Name = "txtGetVersion"
        Me.txtGetVersion.Size = New System.Drawing.Size(80, 21)
        Me.txtGetVersion.TabIndex = 7
        Me.txtGetVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetSN
        '
        Me.txtGetSN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetSN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetSN.Location = New System.Drawing.Point(217, 87)
        Me.txtGetSN.Name = "txtGetSN"
        Me.txtGetSN.Size = New System.Drawing.Size(80, 21)
        Me.txtGetSN.TabIndex = 24
        Me.txtGetSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetErrors
        '
        Me.btnGetErrors.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetErrors.Location = New System.Drawing.Point(607, 336)
        Me.btnGetErrors.Name = "btnGetErrors"
        Me.btnGetErrors.Size = New System.Drawing.Size(243, 23)
        Me.btnGetErrors.TabIndex = 102
        Me.btnGetErrors.TabStop = False
        Me.btnGetErrors.Text = "Get All Error Registers"
        '
        'btnClearErrCount
        '
        Me.btnClearErrCount.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearErrCount.Location = New System.Drawing.Point(359, 314)
        Me.btnClearErrCount.Name = "btnClearErrCount"
        Me.btnClearErrCount.Size = New System.Drawing.Size(235, 23)
        Me.btnClearErrCount.TabIndex = 101
        Me.btnClearErrCount.TabStop = False
        Me.btnClearErrCount.Text = "Clear Error Counts  FC05-6"
        '
        'lstErrors
        '
        Me.lstErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstErrors.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lstErrors.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstErrors.Location = New System.Drawing.Point(607, 74)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(243, 256)
        Me.lstErrors.TabIndex = 100
        Me.lstErrors.UseCompatibleStateImageBehavior = False
        '
        'btnClearError
        '
        Me.btnClearError.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearError.Location = New System.Drawing.Point(360, 287)
        Me.btnClearError.Name = "btnClearError"
        Me.btnClearError.Size = New System.Drawing.Size(234, 23)
        Me.btnClearError.TabIndex = 99
        Me.btnClearError.TabStop = False
        Me.btnClearError.Text = "Clear Status  FC05-5"
        '
        'gbSerialPort
        '
        Me.gbSerialPort.Controls.Add(Me.lblBaud)
        Me.gbSerialPort.Controls.Add(Me.btnSetBaudSerial)
        Me.gbSerialPort.Controls.Add(Me.btnGetBaud)
        Me.gbSerialPort.Controls.Add(Me.cbbBaudrate)
        Me.gbSerialPort.Location = New System.Drawing.Point(77, 203)
        Me.gbSerialPort.Name = "gbSerialPort"
        Me.gbSerialPort.Size = New System.Drawing.Size(266, 134)
        Me.gbSerialPort.TabIndex = 79
        Me.gbSerialPort.TabStop = False
        Me.gbSerialPort.Text = "Serial Port"
        '
        'btnSetBaudSerial
        '
        Me.btnSetBaudSerial.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetBaudSerial.Location = New System.Drawing.Point(184, 67)
        Me.btnSetBaudSerial.Name = "btnSetBaudSerial"
        Me.btnSetBaudSerial.Size = New System.Drawing.Size(45, 24)
        Me.btnSetBaudSerial.TabIndex = 84
        Me.btnSetBaudSerial.Text = "SET"
        Me.btnSetBaudSerial.UseVisualStyleBackColor = True
        '
        'btnGetBaud
        '
        Me.btnGetBaud.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetBaud.Location = New System.Drawing.Point(184, 37)
        Me.btnGetBaud.Name = "btnGetBaud"
        Me.btnGetBaud.Size = New System.Drawing.Size(45, 24)
        Me.btnGetBaud.TabIndex = 83
        Me.btnGetBaud.Text = "GET"
        Me.btnGetBaud.UseVisualStyleBackColor = True
        '
        'cbbBaudrate
        '
        Me.cbbBaudrate.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbBaudrate.FormattingEnabled = True
        Me.cbbBaudrate.Items.AddRange(New Object() {"9600  baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.cbbBaudrate.Location = New System.Drawing.Point(15, 37)
        Me.cbbBaudrate.MaxDropDownItems = 6
        Me.cbbBaudrate.Name = "cbbBaudrate"
        Me.cbbBaudrate.Size = New System.Drawing.Size(146, 24)
        Me.cbbBaudrate.TabIndex = 78
        Me.cbbBaudrate.Text = "Baudrate"
        '
        'BtnSetSerialNum
        '
        Me.BtnSetSerialNum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSetSerialNum.Location = New System.Drawing.Point(358, 82)
        Me.BtnSetSerialNum.Name = "BtnSetSerialNum"
        Me.BtnSetSerialNum.Size = New System.Drawing.Size(129, 27)
        Me.BtnSetSerialNum.TabIndex = 72
        Me.BtnSetSerialNum.Text = "Set S/N:  [808]"
        '
        'btnFactoryDefault
        '
        Me.btnFactoryDefault.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactoryDefault.Location = New System.Drawing.Point(360, 261)
        Me.btnFactoryDefault.Name = "btnFactoryDefault"
        Me.btnFactoryDefault.Size = New System.Drawing.Size(234, 23)
        Me.btnFactoryDefault.TabIndex = 71
        Me.btnFactoryDefault.Text = "Factory Default  FC05-4"
        '
        'btnSetEEPROM
        '
        Me.btnSetEEPROM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetEEPROM.Location = New System.Drawing.Point(359, 203)
        Me.btnSetEEPROM.Name = "btnSetEEPROM"
        Me.btnSetEEPROM.Size = New System.Drawing.Size(234, 23)
        Me.btnSetEEPROM.TabIndex = 61
        Me.btnSetEEPROM.Text = "SET EEPROM  FC05-2"
        '
        'btnReset
        '
        Me.btnReset.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Location = New System.Drawing.Point(359, 174)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(234, 23)
        Me.btnReset.TabIndex = 38
        Me.btnReset.Text = "RESET FC05-1"
        '
        'btnSetOpParams
        '
        Me.btnSetOpParams.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetOpParams.Location = New System.Drawing.Point(359, 232)
        Me.btnSetOpParams.Name = "btnSetOpParams"
        Me.btnSetOpParams.Size = New System.Drawing.Size(234, 23)
        Me.btnSetOpParams.TabIndex = 35
        Me.btnSetOpParams.Text = "Restore EEPROM  FC05-3"
        '
        'btnSetDeviceAddress
        '
        Me.btnSetDeviceAddress.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetDeviceAddress.Location = New System.Drawing.Point(359, 123)
        Me.btnSetDeviceAddress.Name = "btnSetDeviceAddress"
        Me.btnSetDeviceAddress.Size = New System.Drawing.Size(128, 27)
        Me.btnSetDeviceAddress.TabIndex = 33
        Me.btnSetDeviceAddress.Text = "Set Dev Addr [104]"
        '
        'btnGetSysStatus
        '
        Me.btnGetSysStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetSysStatus.Location = New System.Drawing.Point(77, 154)
        Me.btnGetSysStatus.Name = "btnGetSysStatus"
        Me.btnGetSysStatus.Size = New System.Drawing.Size(134, 27)
        Me.btnGetSysStatus.TabIndex = 27
        Me.btnGetSysStatus.Text = "System Status [000]"
        '
        'btnGetDeviceName
        '
        Me.btnGetDeviceName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetDeviceName.Location = New System.Drawing.Point(77, 19)
        Me.btnGetDeviceName.Name = "btnGetDeviceName"
        Me.btnGetDeviceName.Size = New System.Drawing.Size(134, 27)
        Me.btnGetDeviceName.TabIndex = 21
        Me.btnGetDeviceName.Text = "Device Name [800]"
        '
        'btnGetAddress
        '
        Me.btnGetAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetAddress.Location = New System.Drawing.Point(77, 121)
        Me.btnGetAddress.Name = "btnGetAddress"
        Me.btnGetAddress.Size = New System.Drawing.Size(134, 27)
        Me.btnGetAddress.TabIndex = 10
        Me.btnGetAddress.Text = "Device Addr [104]"
        '
        'btnGeVersion
        '
        Me.btnGeVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeVersion.Location = New System.Drawing.Point(77, 50)
        Me.btnGeVersion.Name = "btnGeVersion"
        Me.btnGeVersion.Size = New System.Drawing.Size(134, 27)
        Me.btnGeVersion.TabIndex = 6
        Me.btnGeVersion.Text = "VERSION [804]"
        '
        'btnGetSN
        '
        Me.btnGetSN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetSN.Location = New System.Drawing.Point(77, 81)
        Me.btnGetSN.Name = "btnGetSN"
        Me.btnGetSN.Size = New System.Drawing.Size(134, 27)
        Me.btnGetSN.TabIndex = 23
        Me.btnGetSN.Text = "Get S/N:  [808]"
        '
        'tabCtrl
        '
        Me.tabCtrl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabCtrl.Controls.Add(Me.tabSystem)
        Me.tabCtrl.Controls.Add(Me.tabUser)
        Me.tabCtrl.Controls.Add(Me.tabDebug)
        Me.tabCtrl.Controls.Add(Me.tabCmd)
        Me.tabCtrl.Enabled = False
        Me.tabCtrl.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabCtrl.Location = New System.Drawing.Point(11, 12)
        Me.tabCtrl.Name = "tabCtrl"
        Me.tabCtrl.SelectedIndex = 0
        Me.tabCtrl.Size = New System.Drawing.Size(1016, 599)
        Me.tabCtrl.TabIndex = 15
        '
        'tabUser
        '
        Me.tabUser.Controls.Add(Me.lblDirectionBit)
        Me.tabUser.Controls.Add(Me.txtSetDirectionBit)
        Me.tabUser.Controls.Add(Me.txtGetDirectionBit)
        Me.tabUser.Controls.Add(Me.btnGetDirectionBit)
        Me.tabUser.Controls.Add(Me.btnSetDirectionBit)
        Me.tabUser.Controls.Add(Me.Label5)
        Me.tabUser.Controls.Add(Me.lblSpeedFilter)
        Me.tabUser.Controls.Add(Me.txtPosCount3)
        Me.tabUser.Controls.Add(Me.txtPosCount2)
        Me.tabUser.Controls.Add(Me.Label3)
        Me.tabUser.Controls.Add(Me.txtPositionCount)
        Me.tabUser.Controls.Add(Me.cbContnous)
        Me.tabUser.Controls.Add(Me.GaugeControl1)
        Me.tabUser.Controls.Add(Me.txtSetRestMode)
        Me.tabUser.Controls.Add(Me.txtGetRestMode)
        Me.tabUser.Controls.Add(Me.btnGetRestMode)
        Me.tabUser.Controls.Add(Me.btnSetRestMode)
        Me.tabUser.Controls.Add(Me.txtSetSpeedFilter)
        Me.tabUser.Controls.Add(Me.txtGetSpeedFilter)
        Me.tabUser.Controls.Add(Me.btnGetSpeedFilter)
        Me.tabUser.Controls.Add(Me.btnSetSpeedFilter)
        Me.tabUser.Controls.Add(Me.Label2)
        Me.tabUser.Controls.Add(Me.txtSetQuadMult)
        Me.tabUser.Controls.Add(Me.txtGetQuadMult)
        Me.tabUser.Controls.Add(Me.btnGetQuadMult)
        Me.tabUser.Controls.Add(Me.btnSetQuadMult)
        Me.tabUser.Controls.Add(Me.lblQuadVoltage)
        Me.tabUser.Controls.Add(Me.lblSetOutput)
        Me.tabUser.Controls.Add(Me.txtSetPresetValue)
        Me.tabUser.Controls.Add(Me.txtGetPresetValue)
        Me.tabUser.Controls.Add(Me.btnGetPresetValue)
        Me.tabUser.Controls.Add(Me.btnSetPresetValue)
        Me.tabUser.Controls.Add(Me.txtSetCurrentFilter)
        Me.tabUser.Controls.Add(Me.txtgetCurrentFilter)
        Me.tabUser.Controls.Add(Me.GetCurrentFilter)
        Me.tabUser.Controls.Add(Me.btnSetCurrentFilter)
        Me.tabUser.Controls.Add(Me.txtSetQuadVolt)
        Me.tabUser.Controls.Add(Me.txtGetQuadVolt)
        Me.tabUser.Controls.Add(Me.btnGetQuadVolt)
        Me.tabUser.Controls.Add(Me.btnSetQuadVolt)
        Me.tabUser.Controls.Add(Me.txtSetAnalogSelect)
        Me.tabUser.Controls.Add(Me.txtGetAnalogSelect)
        Me.tabUser.Controls.Add(Me.btnGetAnalogSelect)
        Me.tabUser.Controls.Add(Me.btnSetAnalogSelect)
        Me.tabUser.Controls.Add(Me.txtSetVoltFilter)
        Me.tabUser.Controls.Add(Me.txtGetVoltFilter)
        Me.tabUser.Controls.Add(Me.btnGetVoltFilter)
        Me.tabUser.Controls.Add(Me.btnSetVoltFilter)
        Me.tabUser.Controls.Add(Me.txtSetIMode)
        Me.tabUser.Controls.Add(Me.txtGetIMode)
        Me.tabUser.Controls.Add(Me.btnGetIMode)
        Me.tabUser.Controls.Add(Me.btnSetIMode)
        Me.tabUser.Controls.Add(Me.txtSetIScale)
        Me.tabUser.Controls.Add(Me.txtGetIScale)
        Me.tabUser.Controls.Add(Me.btnGetIScale)
        Me.tabUser.Controls.Add(Me.btnSetIScale)
        Me.tabUser.Controls.Add(Me.txtSetVoltMode)
        Me.tabUser.Controls.Add(Me.txtGetVoltMode)
        Me.tabUser.Controls.Add(Me.btnGetVoltMode)
        Me.tabUser.Controls.Add(Me.btnSetVoltMode)
        Me.tabUser.Controls.Add(Me.txtSetVoltScale)
        Me.tabUser.Controls.Add(Me.txtGetVoltScale)
        Me.tabUser.Controls.Add(Me.btnGetVoltScale)
        Me.tabUser.Controls.Add(Me.btnSetVoltScale)
        Me.tabUser.Controls.Add(Me.txtSetPosCount)
        Me.tabUser.Controls.Add(Me.txtGetSpeed)
        Me.tabUser.Controls.Add(Me.btnGetSpeed)
        Me.tabUser.Controls.Add(Me.btnSetPositionCount)
        Me.tabUser.Controls.Add(Me.txtGetPosCount)
        Me.tabUser.Controls.Add(Me.btnPosCount)
        Me.tabUser.Controls.Add(Me.ShapeContainer1)
        Me.tabUser.Location = New System.Drawing.Point(4, 28)
        Me.tabUser.Name = "tabUser"
        Me.tabUser.Size = New System.Drawing.Size(1008, 567)
        Me.tabUser.TabIndex = 6
        Me.tabUser.Text = "User Functions"
        Me.tabUser.UseVisualStyleBackColor = True
        '
        'lblDirectionBit
        '
        Me.lblDirectionBit.AutoSize = True
        Me.lblDirectionBit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirectionBit.Location = New System.Drawing.Point(552, 349)
        Me.lblDirectionBit.Name = "lblDirectionBit"
        Me.lblDirectionBit.Size = New System.Drawing.Size(99, 15)
        Me.lblDirectionBit.TabIndex = 182
        Me.lblDirectionBit.Text = "0= CW / 1= CCW"
        '
        'txtSetDirectionBit
        '
        Me.txtSetDirectionBit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetDirectionBit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetDirectionBit.Location = New System.Drawing.Point(466, 348)
        Me.txtSetDirectionBit.Name = "txtSetDirectionBit"
        Me.txtSetDirectionBit.Size = New System.Drawing.Size(80, 20)
        Me.txtSetDirectionBit.TabIndex = 181
        Me.txtSetDirectionBit.Text = "0"
        Me.txtSetDirectionBit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetDirectionBit
        '
        Me.txtGetDirectionBit.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetDirectionBit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetDirectionBit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetDirectionBit.Location = New System.Drawing.Point(203, 352)
        Me.txtGetDirectionBit.Name = "txtGetDirectionBit"
        Me.txtGetDirectionBit.ReadOnly = True
        Me.txtGetDirectionBit.Size = New System.Drawing.Size(88, 20)
        Me.txtGetDirectionBit.TabIndex = 180
        Me.txtGetDirectionBit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetDirectionBit
        '
        Me.btnGetDirectionBit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetDirectionBit.Location = New System.Drawing.Point(76, 347)
        Me.btnGetDirectionBit.Name = "btnGetDirectionBit"
        Me.btnGetDirectionBit.Size = New System.Drawing.Size(111, 27)
        Me.btnGetDirectionBit.TabIndex = 179
        Me.btnGetDirectionBit.Text = "Get Direction [20B]"
        '
        'btnSetDirectionBit
        '
        Me.btnSetDirectionBit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetDirectionBit.Location = New System.Drawing.Point(345, 347)
        Me.btnSetDirectionBit.Name = "btnSetDirectionBit"
        Me.btnSetDirectionBit.Size = New System.Drawing.Size(115, 27)
        Me.btnSetDirectionBit.TabIndex = 178
        Me.btnSetDirectionBit.Text = "Set Direction [20B]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(566, 256)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 60)
        Me.Label5.TabIndex = 176
        Me.Label5.Text = "0 = disabled" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 = Reset Counter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 = Optical Cal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 = Reset + Optical Cal"
        '
        'lblSpeedFilter
        '
        Me.lblSpeedFilter.AutoSize = True
        Me.lblSpeedFilter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeedFilter.Location = New System.Drawing.Point(552, 485)
        Me.lblSpeedFilter.Name = "lblSpeedFilter"
        Me.lblSpeedFilter.Size = New System.Drawing.Size(142, 15)
        Me.lblSpeedFilter.TabIndex = 175
        Me.lblSpeedFilter.Text = "0 to 8 (8 is most filtering)"
        '
        'txtPosCount3
        '
        Me.txtPosCount3.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.txtPosCount3.Font = New System.Drawing.Font("7 Segment", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.txtPosCount3.ForeColor = System.Drawing.Color.Red
        Me.txtPosCount3.Location = New System.Drawing.Point(704, 250)
        Me.txtPosCount3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtPosCount3.Name = "txtPosCount3"
        Me.txtPosCount3.ReadOnly = True
        Me.txtPosCount3.Size = New System.Drawing.Size(249, 88)
        Me.txtPosCount3.TabIndex = 174
        Me.txtPosCount3.Text = "0"
        Me.txtPosCount3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPosCount3.Visible = False
        '
        'txtPosCount2
        '
        Me.txtPosCount2.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.txtPosCount2.Font = New System.Drawing.Font("7 Segment", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.txtPosCount2.ForeColor = System.Drawing.Color.Red
        Me.txtPosCount2.Location = New System.Drawing.Point(704, 152)
        Me.txtPosCount2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtPosCount2.Name = "txtPosCount2"
        Me.txtPosCount2.ReadOnly = True
        Me.txtPosCount2.Size = New System.Drawing.Size(249, 88)
        Me.txtPosCount2.TabIndex = 173
        Me.txtPosCount2.Text = "0"
        Me.txtPosCount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPosCount2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(551, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 15)
        Me.Label3.TabIndex = 171
        Me.Label3.Text = "Set when External Reset"
        '
        'txtPositionCount
        '
        Me.txtPositionCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.txtPositionCount.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPositionCount.ForeColor = System.Drawing.Color.Red
        Me.txtPositionCount.Location = New System.Drawing.Point(704, 54)
        Me.txtPositionCount.Margin = New System.Windows.Forms.Padding(5)
        Me.txtPositionCount.Name = "txtPositionCount"
        Me.txtPositionCount.ReadOnly = True
        Me.txtPositionCount.Size = New System.Drawing.Size(249, 81)
        Me.txtPositionCount.TabIndex = 170
        Me.txtPositionCount.Text = "0"
        Me.txtPositionCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbContnous
        '
        Me.cbContnous.AutoSize = True
        Me.cbContnous.Location = New System.Drawing.Point(702, 23)
        Me.cbContnous.Name = "cbContnous"
        Me.cbContnous.Size = New System.Drawing.Size(250, 23)
        Me.cbContnous.TabIndex = 169
        Me.cbContnous.Text = "Continuous Position & Speed"
        Me.cbContnous.UseVisualStyleBackColor = True
        '
        'GaugeControl1
        '
        GaugeCircularScale1.MaxPin.Name = "MaxPin"
        GaugeCircularScale1.MinPin.Name = "MinPin"
        GaugeCircularScale1.Name = "Scale1"
        GaugePointer1.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.CapFillColor.BorderWidth = 1
        GaugePointer1.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer1.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer1.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.FillColor.BorderWidth = 1
        GaugePointer1.FillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer1.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer1.Length = 0.358!
        GaugePointer1.Name = "Pointer1"
        GaugePointer1.Style = DevComponents.Instrumentation.PointerStyle.Needle
        GaugePointer1.Value = 0.0R
        GaugeCircularScale1.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer1})
        GaugeRange1.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugeRange1.FillColor.BorderWidth = 1
        GaugeRange1.FillColor.Color1 = System.Drawing.Color.Lime
        GaugeRange1.FillColor.Color2 = System.Drawing.Color.Red
        GaugeRange1.Name = "Range1"
        GaugeRange1.ScaleOffset = 0.28!
        GaugeRange1.StartValue = 70.0R
        GaugeCircularScale1.Ranges.AddRange(New DevComponents.Instrumentation.GaugeRange() {GaugeRange1})
        GaugeSection1.FillColor.Color1 = System.Drawing.Color.CornflowerBlue
        GaugeSection1.FillColor.Color2 = System.Drawing.Color.Purple
        GaugeSection1.Name = "Section1"
        GaugeCircularScale1.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection1})
        Me.GaugeControl1.CircularScales.AddRange(New DevComponents.Instrumentation.GaugeCircularScale() {GaugeCircularScale1})
        GradientFillColor1.Color1 = System.Drawing.Color.Gainsboro
        GradientFillColor1.Color2 = System.Drawing.Color.DarkGray
        Me.GaugeControl1.Frame.BackColor = GradientFillColor1
        GradientFillColor2.BorderColor = System.Drawing.Color.Gainsboro
        GradientFillColor2.BorderWidth = 1
        GradientFillColor2.Color1 = System.Drawing.Color.White
        GradientFillColor2.Color2 = System.Drawing.Color.DimGray
        Me.GaugeControl1.Frame.FrameColor = GradientFillColor2
        Me.GaugeControl1.Frame.Style = DevComponents.Instrumentation.GaugeFrameStyle.Circular
        Me.GaugeControl1.LicenseKey = "YOUR-GAUGE-LICENSE-KEY"
        Me.GaugeControl1.Location = New System.Drawing.Point(768, 341)
        Me.GaugeControl1.Name = "GaugeControl1"
        Me.GaugeControl1.Size = New System.Drawing.Size(163, 140)
        Me.GaugeControl1.TabIndex = 168
        Me.GaugeControl1.Text = "GaugeControl1"
        '
        'txtSetRestMode
        '
        Me.txtSetRestMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetRestMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetRestMode.Location = New System.Drawing.Point(465, 280)
        Me.txtSetRestMode.Name = "txtSetRestMode"
        Me.txtSetRestMode.Size = New System.Drawing.Size(80, 20)
        Me.txtSetRestMode.TabIndex = 167
        Me.txtSetRestMode.Text = "0"
        Me.txtSetRestMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetRestMode
        '
        Me.txtGetRestMode.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetRestMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetRestMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetRestMode.Location = New System.Drawing.Point(202, 281)
        Me.txtGetRestMode.Name = "txtGetRestMode"
        Me.txtGetRestMode.ReadOnly = True
        Me.txtGetRestMode.Size = New System.Drawing.Size(88, 20)
        Me.txtGetRestMode.TabIndex = 166
        Me.txtGetRestMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetRestMode
        '
        Me.btnGetRestMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetRestMode.Location = New System.Drawing.Point(75, 277)
        Me.btnGetRestMode.Name = "btnGetRestMode"
        Me.btnGetRestMode.Size = New System.Drawing.Size(111, 27)
        Me.btnGetRestMode.TabIndex = 165
        Me.btnGetRestMode.Text = "Get Reset Mode [208]"
        '
        'btnSetRestMode
        '
        Me.btnSetRestMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetRestMode.Location = New System.Drawing.Point(344, 277)
        Me.btnSetRestMode.Name = "btnSetRestMode"
        Me.btnSetRestMode.Size = New System.Drawing.Size(115, 27)
        Me.btnSetRestMode.TabIndex = 164
        Me.btnSetRestMode.Text = "Set Reset Mode [208]"
        '
        'txtSetSpeedFilter
        '
        Me.txtSetSpeedFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetSpeedFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetSpeedFilter.Location = New System.Drawing.Point(465, 481)
        Me.txtSetSpeedFilter.Name = "txtSetSpeedFilter"
        Me.txtSetSpeedFilter.Size = New System.Drawing.Size(80, 20)
        Me.txtSetSpeedFilter.TabIndex = 163
        Me.txtSetSpeedFilter.Text = "0"
        Me.txtSetSpeedFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetSpeedFilter
        '
        Me.txtGetSpeedFilter.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetSpeedFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetSpeedFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetSpeedFilter.Location = New System.Drawing.Point(202, 485)
        Me.txtGetSpeedFilter.Name = "txtGetSpeedFilter"
        Me.txtGetSpeedFilter.ReadOnly = True
        Me.txtGetSpeedFilter.Size = New System.Drawing.Size(88, 20)
        Me.txtGetSpeedFilter.TabIndex = 162
        Me.txtGetSpeedFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetSpeedFilter
        '
        Me.btnGetSpeedFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetSpeedFilter.Location = New System.Drawing.Point(75, 480)
        Me.btnGetSpeedFilter.Name = "btnGetSpeedFilter"
        Me.btnGetSpeedFilter.Size = New System.Drawing.Size(111, 27)
        Me.btnGetSpeedFilter.TabIndex = 161
        Me.btnGetSpeedFilter.Text = "Get Spd Fltr [216]"
        '
        'btnSetSpeedFilter
        '
        Me.btnSetSpeedFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetSpeedFilter.Location = New System.Drawing.Point(344, 480)
        Me.btnSetSpeedFilter.Name = "btnSetSpeedFilter"
        Me.btnSetSpeedFilter.Size = New System.Drawing.Size(115, 27)
        Me.btnSetSpeedFilter.TabIndex = 160
        Me.btnSetSpeedFilter.Text = "SetSpd Fltr [216]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(552, 383)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 15)
        Me.Label2.TabIndex = 159
        Me.Label2.Text = "0= x2 / 1= x4"
        '
        'txtSetQuadMult
        '
        Me.txtSetQuadMult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetQuadMult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetQuadMult.Location = New System.Drawing.Point(466, 382)
        Me.txtSetQuadMult.Name = "txtSetQuadMult"
        Me.txtSetQuadMult.Size = New System.Drawing.Size(80, 20)
        Me.txtSetQuadMult.TabIndex = 158
        Me.txtSetQuadMult.Text = "0"
        Me.txtSetQuadMult.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetQuadMult
        '
        Me.txtGetQuadMult.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetQuadMult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetQuadMult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetQuadMult.Location = New System.Drawing.Point(203, 386)
        Me.txtGetQuadMult.Name = "txtGetQuadMult"
        Me.txtGetQuadMult.ReadOnly = True
        Me.txtGetQuadMult.Size = New System.Drawing.Size(88, 20)
        Me.txtGetQuadMult.TabIndex = 157
        Me.txtGetQuadMult.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetQuadMult
        '
        Me.btnGetQuadMult.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetQuadMult.Location = New System.Drawing.Point(76, 381)
        Me.btnGetQuadMult.Name = "btnGetQuadMult"
        Me.btnGetQuadMult.Size = New System.Drawing.Size(111, 27)
        Me.btnGetQuadMult.TabIndex = 156
        Me.btnGetQuadMult.Text = "Get Quad Multip [211]"
        '
        'btnSetQuadMult
        '
        Me.btnSetQuadMult.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetQuadMult.Location = New System.Drawing.Point(345, 381)
        Me.btnSetQuadMult.Name = "btnSetQuadMult"
        Me.btnSetQuadMult.Size = New System.Drawing.Size(115, 27)
        Me.btnSetQuadMult.TabIndex = 155
        Me.btnSetQuadMult.Text = "Set Quad Multip [211]"
        '
        'lblQuadVoltage
        '
        Me.lblQuadVoltage.AutoSize = True
        Me.lblQuadVoltage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadVoltage.Location = New System.Drawing.Point(551, 416)
        Me.lblQuadVoltage.Name = "lblQuadVoltage"
        Me.lblQuadVoltage.Size = New System.Drawing.Size(159, 15)
        Me.lblQuadVoltage.TabIndex = 154
        Me.lblQuadVoltage.Text = "0=off / 1=5V / 2=12V / 3=24V"
        '
        'lblSetOutput
        '
        Me.lblSetOutput.AutoSize = True
        Me.lblSetOutput.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetOutput.Location = New System.Drawing.Point(551, 448)
        Me.lblSetOutput.Name = "lblSetOutput"
        Me.lblSetOutput.Size = New System.Drawing.Size(168, 15)
        Me.lblSetOutput.TabIndex = 153
        Me.lblSetOutput.Text = "0 = Volt / 1 = 4-20mA (Mode 2)"
        '
        'txtSetPresetValue
        '
        Me.txtSetPresetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetPresetValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetPresetValue.Location = New System.Drawing.Point(466, 318)
        Me.txtSetPresetValue.Name = "txtSetPresetValue"
        Me.txtSetPresetValue.Size = New System.Drawing.Size(80, 21)
        Me.txtSetPresetValue.TabIndex = 152
        Me.txtSetPresetValue.Text = "0"
        Me.txtSetPresetValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetPresetValue
        '
        Me.txtGetPresetValue.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetPresetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetPresetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetPresetValue.Location = New System.Drawing.Point(203, 319)
        Me.txtGetPresetValue.Name = "txtGetPresetValue"
        Me.txtGetPresetValue.ReadOnly = True
        Me.txtGetPresetValue.Size = New System.Drawing.Size(88, 20)
        Me.txtGetPresetValue.TabIndex = 151
        Me.txtGetPresetValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetPresetValue
        '
        Me.btnGetPresetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPresetValue.Location = New System.Drawing.Point(76, 314)
        Me.btnGetPresetValue.Name = "btnGetPresetValue"
        Me.btnGetPresetValue.Size = New System.Drawing.Size(111, 27)
        Me.btnGetPresetValue.TabIndex = 150
        Me.btnGetPresetValue.Text = "Preset Value [209]"
        '
        'btnSetPresetValue
        '
        Me.btnSetPresetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPresetValue.Location = New System.Drawing.Point(345, 314)
        Me.btnSetPresetValue.Name = "btnSetPresetValue"
        Me.btnSetPresetValue.Size = New System.Drawing.Size(115, 27)
        Me.btnSetPresetValue.TabIndex = 149
        Me.btnSetPresetValue.Text = "Preset Value  [209]"
        '
        'txtSetCurrentFilter
        '
        Me.txtSetCurrentFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetCurrentFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetCurrentFilter.Location = New System.Drawing.Point(465, 249)
        Me.txtSetCurrentFilter.Name = "txtSetCurrentFilter"
        Me.txtSetCurrentFilter.Size = New System.Drawing.Size(80, 20)
        Me.txtSetCurrentFilter.TabIndex = 148
        Me.txtSetCurrentFilter.Text = "2"
        Me.txtSetCurrentFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtgetCurrentFilter
        '
        Me.txtgetCurrentFilter.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtgetCurrentFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtgetCurrentFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgetCurrentFilter.Location = New System.Drawing.Point(202, 249)
        Me.txtgetCurrentFilter.Name = "txtgetCurrentFilter"
        Me.txtgetCurrentFilter.ReadOnly = True
        Me.txtgetCurrentFilter.Size = New System.Drawing.Size(88, 20)
        Me.txtgetCurrentFilter.TabIndex = 147
        Me.txtgetCurrentFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GetCurrentFilter
        '
        Me.GetCurrentFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetCurrentFilter.Location = New System.Drawing.Point(76, 244)
        Me.GetCurrentFilter.Name = "GetCurrentFilter"
        Me.GetCurrentFilter.Size = New System.Drawing.Size(110, 27)
        Me.GetCurrentFilter.TabIndex = 146
        Me.GetCurrentFilter.Text = "Current Filter [207]"
        '
        'btnSetCurrentFilter
        '
        Me.btnSetCurrentFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetCurrentFilter.Location = New System.Drawing.Point(345, 244)
        Me.btnSetCurrentFilter.Name = "btnSetCurrentFilter"
        Me.btnSetCurrentFilter.Size = New System.Drawing.Size(114, 27)
        Me.btnSetCurrentFilter.TabIndex = 145
        Me.btnSetCurrentFilter.Text = "SetCurrent Filter [207]"
        '
        'txtSetQuadVolt
        '
        Me.txtSetQuadVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetQuadVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetQuadVolt.Location = New System.Drawing.Point(465, 415)
        Me.txtSetQuadVolt.Name = "txtSetQuadVolt"
        Me.txtSetQuadVolt.Size = New System.Drawing.Size(80, 20)
        Me.txtSetQuadVolt.TabIndex = 144
        Me.txtSetQuadVolt.Text = "0"
        Me.txtSetQuadVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetQuadVolt
        '
        Me.txtGetQuadVolt.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetQuadVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetQuadVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetQuadVolt.Location = New System.Drawing.Point(202, 419)
        Me.txtGetQuadVolt.Name = "txtGetQuadVolt"
        Me.txtGetQuadVolt.ReadOnly = True
        Me.txtGetQuadVolt.Size = New System.Drawing.Size(88, 20)
        Me.txtGetQuadVolt.TabIndex = 143
        Me.txtGetQuadVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetQuadVolt
        '
        Me.btnGetQuadVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetQuadVolt.Location = New System.Drawing.Point(75, 414)
        Me.btnGetQuadVolt.Name = "btnGetQuadVolt"
        Me.btnGetQuadVolt.Size = New System.Drawing.Size(111, 27)
        Me.btnGetQuadVolt.TabIndex = 142
        Me.btnGetQuadVolt.Text = "Get Quad Volt [214]"
        '
        'btnSetQuadVolt
        '
        Me.btnSetQuadVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetQuadVolt.Location = New System.Drawing.Point(344, 414)
        Me.btnSetQuadVolt.Name = "btnSetQuadVolt"
        Me.btnSetQuadVolt.Size = New System.Drawing.Size(115, 27)
        Me.btnSetQuadVolt.TabIndex = 141
        Me.btnSetQuadVolt.Text = "Set Quad Voltage [214]"
        '
        'txtSetAnalogSelect
        '
        Me.txtSetAnalogSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetAnalogSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetAnalogSelect.Location = New System.Drawing.Point(465, 448)
        Me.txtSetAnalogSelect.Name = "txtSetAnalogSelect"
        Me.txtSetAnalogSelect.Size = New System.Drawing.Size(80, 20)
        Me.txtSetAnalogSelect.TabIndex = 140
        Me.txtSetAnalogSelect.Text = "0"
        Me.txtSetAnalogSelect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetAnalogSelect
        '
        Me.txtGetAnalogSelect.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetAnalogSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetAnalogSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetAnalogSelect.Location = New System.Drawing.Point(202, 452)
        Me.txtGetAnalogSelect.Name = "txtGetAnalogSelect"
        Me.txtGetAnalogSelect.ReadOnly = True
        Me.txtGetAnalogSelect.Size = New System.Drawing.Size(88, 20)
        Me.txtGetAnalogSelect.TabIndex = 139
        Me.txtGetAnalogSelect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetAnalogSelect
        '
        Me.btnGetAnalogSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetAnalogSelect.Location = New System.Drawing.Point(75, 447)
        Me.btnGetAnalogSelect.Name = "btnGetAnalogSelect"
        Me.btnGetAnalogSelect.Size = New System.Drawing.Size(111, 27)
        Me.btnGetAnalogSelect.TabIndex = 138
        Me.btnGetAnalogSelect.Text = "Get Analog Sel [215]"
        '
        'btnSetAnalogSelect
        '
        Me.btnSetAnalogSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetAnalogSelect.Location = New System.Drawing.Point(344, 447)
        Me.btnSetAnalogSelect.Name = "btnSetAnalogSelect"
        Me.btnSetAnalogSelect.Size = New System.Drawing.Size(115, 27)
        Me.btnSetAnalogSelect.TabIndex = 137
        Me.btnSetAnalogSelect.Text = "Set Analog Sel [215]"
        '
        'txtSetVoltFilter
        '
        Me.txtSetVoltFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltFilter.Location = New System.Drawing.Point(465, 149)
        Me.txtSetVoltFilter.Name = "txtSetVoltFilter"
        Me.txtSetVoltFilter.Size = New System.Drawing.Size(80, 20)
        Me.txtSetVoltFilter.TabIndex = 132
        Me.txtSetVoltFilter.Text = "2"
        Me.txtSetVoltFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltFilter
        '
        Me.txtGetVoltFilter.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetVoltFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltFilter.Location = New System.Drawing.Point(202, 149)
        Me.txtGetVoltFilter.Name = "txtGetVoltFilter"
        Me.txtGetVoltFilter.ReadOnly = True
        Me.txtGetVoltFilter.Size = New System.Drawing.Size(88, 20)
        Me.txtGetVoltFilter.TabIndex = 131
        Me.txtGetVoltFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltFilter
        '
        Me.btnGetVoltFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltFilter.Location = New System.Drawing.Point(76, 144)
        Me.btnGetVoltFilter.Name = "btnGetVoltFilter"
        Me.btnGetVoltFilter.Size = New System.Drawing.Size(110, 27)
        Me.btnGetVoltFilter.TabIndex = 130
        Me.btnGetVoltFilter.Text = "Volt Filter [203]"
        '
        'btnSetVoltFilter
        '
        Me.btnSetVoltFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltFilter.Location = New System.Drawing.Point(345, 144)
        Me.btnSetVoltFilter.Name = "btnSetVoltFilter"
        Me.btnSetVoltFilter.Size = New System.Drawing.Size(114, 27)
        Me.btnSetVoltFilter.TabIndex = 129
        Me.btnSetVoltFilter.Text = "Set Volt Filter [203]"
        '
        'txtSetIMode
        '
        Me.txtSetIMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetIMode.Location = New System.Drawing.Point(465, 186)
        Me.txtSetIMode.Name = "txtSetIMode"
        Me.txtSetIMode.Size = New System.Drawing.Size(80, 20)
        Me.txtSetIMode.TabIndex = 116
        Me.txtSetIMode.Text = "0"
        Me.txtSetIMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetIMode
        '
        Me.txtGetIMode.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetIMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetIMode.Location = New System.Drawing.Point(202, 186)
        Me.txtGetIMode.Name = "txtGetIMode"
        Me.txtGetIMode.ReadOnly = True
        Me.txtGetIMode.Size = New System.Drawing.Size(88, 20)
        Me.txtGetIMode.TabIndex = 115
        Me.txtGetIMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetIMode
        '
        Me.btnGetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetIMode.Location = New System.Drawing.Point(76, 181)
        Me.btnGetIMode.Name = "btnGetIMode"
        Me.btnGetIMode.Size = New System.Drawing.Size(110, 27)
        Me.btnGetIMode.TabIndex = 114
        Me.btnGetIMode.Text = "Current Mode [204]"
        '
        'btnSetIMode
        '
        Me.btnSetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetIMode.Location = New System.Drawing.Point(345, 181)
        Me.btnSetIMode.Name = "btnSetIMode"
        Me.btnSetIMode.Size = New System.Drawing.Size(114, 24)
        Me.btnSetIMode.TabIndex = 113
        Me.btnSetIMode.Text = "SetCurrent  Mode [204]"
        '
        'txtSetIScale
        '
        Me.txtSetIScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetIScale.Location = New System.Drawing.Point(465, 218)
        Me.txtSetIScale.Name = "txtSetIScale"
        Me.txtSetIScale.Size = New System.Drawing.Size(80, 20)
        Me.txtSetIScale.TabIndex = 112
        Me.txtSetIScale.Text = "1000"
        Me.txtSetIScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetIScale
        '
        Me.txtGetIScale.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetIScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetIScale.Location = New System.Drawing.Point(202, 218)
        Me.txtGetIScale.Name = "txtGetIScale"
        Me.txtGetIScale.ReadOnly = True
        Me.txtGetIScale.Size = New System.Drawing.Size(88, 20)
        Me.txtGetIScale.TabIndex = 111
        Me.txtGetIScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetIScale
        '
        Me.btnGetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetIScale.Location = New System.Drawing.Point(76, 213)
        Me.btnGetIScale.Name = "btnGetIScale"
        Me.btnGetIScale.Size = New System.Drawing.Size(110, 27)
        Me.btnGetIScale.TabIndex = 110
        Me.btnGetIScale.Text = "Current Scale [205]"
        '
        'btnSetIScale
        '
        Me.btnSetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetIScale.Location = New System.Drawing.Point(345, 213)
        Me.btnSetIScale.Name = "btnSetIScale"
        Me.btnSetIScale.Size = New System.Drawing.Size(114, 27)
        Me.btnSetIScale.TabIndex = 109
        Me.btnSetIScale.Text = "Set Current Scale [205]"
        '
        'txtSetVoltMode
        '
        Me.txtSetVoltMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltMode.Location = New System.Drawing.Point(465, 94)
        Me.txtSetVoltMode.Name = "txtSetVoltMode"
        Me.txtSetVoltMode.Size = New System.Drawing.Size(80, 20)
        Me.txtSetVoltMode.TabIndex = 108
        Me.txtSetVoltMode.Text = "2"
        Me.txtSetVoltMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltMode
        '
        Me.txtGetVoltMode.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetVoltMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltMode.Location = New System.Drawing.Point(202, 94)
        Me.txtGetVoltMode.Name = "txtGetVoltMode"
        Me.txtGetVoltMode.ReadOnly = True
        Me.txtGetVoltMode.Size = New System.Drawing.Size(88, 20)
        Me.txtGetVoltMode.TabIndex = 107
        Me.txtGetVoltMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltMode
        '
        Me.btnGetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltMode.Location = New System.Drawing.Point(76, 86)
        Me.btnGetVoltMode.Name = "btnGetVoltMode"
        Me.btnGetVoltMode.Size = New System.Drawing.Size(110, 27)
        Me.btnGetVoltMode.TabIndex = 106
        Me.btnGetVoltMode.Text = "Voltage Mode [200]"
        '
        'btnSetVoltMode
        '
        Me.btnSetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltMode.Location = New System.Drawing.Point(345, 86)
        Me.btnSetVoltMode.Name = "btnSetVoltMode"
        Me.btnSetVoltMode.Size = New System.Drawing.Size(114, 27)
        Me.btnSetVoltMode.TabIndex = 105
        Me.btnSetVoltMode.Text = "Set Volt Mode [200]"
        '
        'txtSetVoltScale
        '
        Me.txtSetVoltScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltScale.Location = New System.Drawing.Point(465, 123)
        Me.txtSetVoltScale.Name = "txtSetVoltScale"
        Me.txtSetVoltScale.Size = New System.Drawing.Size(80, 20)
        Me.txtSetVoltScale.TabIndex = 104
        Me.txtSetVoltScale.Text = "1000"
        Me.txtSetVoltScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltScale
        '
        Me.txtGetVoltScale.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetVoltScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltScale.Location = New System.Drawing.Point(202, 123)
        Me.txtGetVoltScale.Name = "txtGetVoltScale"
        Me.txtGetVoltScale.ReadOnly = True
        Me.txtGetVoltScale.Size = New System.Drawing.Size(88, 20)
        Me.txtGetVoltScale.TabIndex = 103
        Me.txtGetVoltScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltScale
        '
        Me.btnGetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltScale.Location = New System.Drawing.Point(76, 115)
        Me.btnGetVoltScale.Name = "btnGetVoltScale"
        Me.btnGetVoltScale.Size = New System.Drawing.Size(110, 27)
        Me.btnGetVoltScale.TabIndex = 102
        Me.btnGetVoltScale.Text = "Voltage Scale [201]"
        '
        'btnSetVoltScale
        '
        Me.btnSetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltScale.Location = New System.Drawing.Point(345, 115)
        Me.btnSetVoltScale.Name = "btnSetVoltScale"
        Me.btnSetVoltScale.Size = New System.Drawing.Size(114, 27)
        Me.btnSetVoltScale.TabIndex = 101
        Me.btnSetVoltScale.Text = "Set Volt Scale [201]"
        '
        'txtSetPosCount
        '
        Me.txtSetPosCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetPosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetPosCount.Location = New System.Drawing.Point(465, 22)
        Me.txtSetPosCount.Name = "txtSetPosCount"
        Me.txtSetPosCount.Size = New System.Drawing.Size(80, 20)
        Me.txtSetPosCount.TabIndex = 100
        Me.txtSetPosCount.Text = "0"
        Me.txtSetPosCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetSpeed
        '
        Me.txtGetSpeed.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetSpeed.Location = New System.Drawing.Point(202, 50)
        Me.txtGetSpeed.Name = "txtGetSpeed"
        Me.txtGetSpeed.ReadOnly = True
        Me.txtGetSpeed.Size = New System.Drawing.Size(88, 20)
        Me.txtGetSpeed.TabIndex = 99
        Me.txtGetSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetSpeed
        '
        Me.btnGetSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetSpeed.Location = New System.Drawing.Point(76, 44)
        Me.btnGetSpeed.Name = "btnGetSpeed"
        Me.btnGetSpeed.Size = New System.Drawing.Size(110, 27)
        Me.btnGetSpeed.TabIndex = 98
        Me.btnGetSpeed.Text = "Speed [003]"
        '
        'btnSetPositionCount
        '
        Me.btnSetPositionCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPositionCount.Location = New System.Drawing.Point(345, 20)
        Me.btnSetPositionCount.Name = "btnSetPositionCount"
        Me.btnSetPositionCount.Size = New System.Drawing.Size(114, 25)
        Me.btnSetPositionCount.TabIndex = 97
        Me.btnSetPositionCount.Text = "Set PosCount[001]"
        '
        'txtGetPosCount
        '
        Me.txtGetPosCount.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetPosCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetPosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetPosCount.Location = New System.Drawing.Point(202, 20)
        Me.txtGetPosCount.Name = "txtGetPosCount"
        Me.txtGetPosCount.ReadOnly = True
        Me.txtGetPosCount.Size = New System.Drawing.Size(88, 20)
        Me.txtGetPosCount.TabIndex = 96
        Me.txtGetPosCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPosCount
        '
        Me.btnPosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPosCount.Location = New System.Drawing.Point(76, 12)
        Me.btnPosCount.Name = "btnPosCount"
        Me.btnPosCount.Size = New System.Drawing.Size(110, 27)
        Me.btnPosCount.TabIndex = 95
        Me.btnPosCount.Text = "Position Count [001]"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1008, 567)
        Me.ShapeContainer1.TabIndex = 177
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 542
        Me.LineShape2.X2 = 567
        Me.LineShape2.Y1 = 298
        Me.LineShape2.Y2 = 312
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 545
        Me.LineShape1.X2 = 566
        Me.LineShape1.Y1 = 280
        Me.LineShape1.Y2 = 260
        '
        'btnGetMinMaxReadings
        '
        Me.btnGetMinMaxReadings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetMinMaxReadings.Location = New System.Drawing.Point(76, 32)
        Me.btnGetMinMaxReadings.Name = "btnGetMinMaxReadings"
        Me.btnGetMinMaxReadings.Size = New System.Drawing.Size(128, 27)
        Me.btnGetMinMaxReadings.TabIndex = 27
        Me.btnGetMinMaxReadings.Text = "Get Min/Max Readings"
        '
        'btnGetADCReadngs
        '
        Me.btnGetADCReadngs.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.btnGetADCReadngs.Location = New System.Drawing.Point(768, 139)
        Me.btnGetADCReadngs.Name = "btnGetADCReadngs"
        Me.btnGetADCReadngs.Size = New System.Drawing.Size(86, 22)
        Me.btnGetADCReadngs.TabIndex = 27
        Me.btnGetADCReadngs.Text = "Get ADC "
        '
        'cbCont
        '
        Me.cbCont.AutoSize = True
        Me.cbCont.Location = New System.Drawing.Point(675, 27)
        Me.cbCont.Name = "cbCont"
        Me.cbCont.Size = New System.Drawing.Size(118, 23)
        Me.cbCont.TabIndex = 169
        Me.cbCont.Text = "CheckBox1"
        Me.cbCont.UseVisualStyleBackColor = True
        '
        'lblBaud
        '
        Me.lblBaud.AutoSize = True
        Me.lblBaud.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaud.Location = New System.Drawing.Point(12, 70)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Size = New System.Drawing.Size(82, 51)
        Me.lblBaud.TabIndex = 85
        Me.lblBaud.Text = "1 Stop Bit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "No Parity" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Half Duplex"
        '
        'frmMiniCoder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1016, 726)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.grpSerial)
        Me.Controls.Add(Me.txtDeviceAddr)
        Me.Controls.Add(Me.txtAckNack)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtReceiveStrg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tabCtrl)
        Me.Controls.Add(Me.txtSendString)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(850, 760)
        Me.Name = "frmMiniCoder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mini Encoder - Setup & Diagnostic Software"
        Me.grpSerial.ResumeLayout(False)
        Me.tabCmd.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDebug.ResumeLayout(False)
        Me.tabDebug.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grbBoxOptics.ResumeLayout(False)
        Me.grbBoxOptics.PerformLayout()
        Me.tabSystem.ResumeLayout(False)
        Me.tabSystem.PerformLayout()
        Me.gbSerialPort.ResumeLayout(False)
        Me.gbSerialPort.PerformLayout()
        Me.tabCtrl.ResumeLayout(False)
        Me.tabUser.ResumeLayout(False)
        Me.tabUser.PerformLayout()
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
