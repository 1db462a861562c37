' Wraps a WSMBS Modbus RTU serial connection and exposes a device's holding registers and coils as
' string properties and action subs. InitPort must run first, because it builds and connects the
' control that every other call uses. Each getter calls one of the Get helpers. The helper reads
' one, two or four registers into the shared Registers buffer and turns them into text in
' RcvString. ComAnalysis then sets failures to "err" and raises AckNack, SendString and
' ReceiveString with the error text and hex dumps of the frames. Since Result, Registers, RegValue
' and RcvString are shared fields, each value must be read before the next call starts.
Imports WSMBS

Public Class clsMR330ModBusCommands
    Public Event Time_Out(ByVal Source As String)
    Public Event SendString(ByVal SerialStrg As String)
    Public Event ReceiveString(ByVal SerialStrg As String)
    ''' <summary>
    ''' Raised after every read and write, whether it succeeded or not, with the library's last
    ''' error text and the numeric result code.
    ''' </summary>
    Public Event AckNack(ByVal AckstrgStrg As String, ByVal Errnum As Integer)
#Region "Local..."
    Private WSMBS As WSMBS.WSMBSControl
    ''' <summary>
    ''' Copied into the control only inside InitPort, so a new Baudrate must be set before InitPort
    ''' runs to take effect.
    ''' </summary>
    Private iBaudrate As Integer = 57600
    Private Const CRLF As String = vbCrLf   'CrLf
    Private ReturndDeviceAddress As Byte
    ''' <summary>
    ''' Status of the most recent library call. InitPort and ComAnalysis treat any nonzero value as
    ''' a failure, and P21 checks it right after its own read.
    ''' </summary>
    Private Result As WSMBS.WSMBSControl.Result
    ''' <summary>
    ''' Every request goes to this slave address. Writing P12_DevAddress does not update it, so
    ''' later calls still target this value until the field itself is changed.
    ''' </summary>
    Public DeviceAddress As Byte = 235
    Private VersionLevel As Double
    Private CmdString As String
    Private RawRcvString As String
    Private HumanReadableRCVString As String
    ''' <summary>
    ''' Holds the text of the latest successful read, or "err" after a failed call. Getters return
    ''' whatever is here once their helper finishes.
    ''' </summary>
    Private RcvString As String
    Private TimeExpired As String = "Nothing!"
    Private TrimChars As Char() = {CrLf, vbLf, "<", ">", " "}
    Public OnTimeout, ok, Connected As Boolean
    Public ReportErrors As Boolean = True
#End Region
    Public Timeout As Boolean = False
    Private RawDataWaitTime As Integer
    ''' <summary>
    ''' Each array is declared with upper bound 250, so it holds 251 elements, indices 0 to 250.
    ''' </summary>
    Public CCD_Count As Integer = 250, CCD_Data(250) As Integer
    Public Edge_Data(250) As Integer, Peaks_Data(250) As Integer
    Public Act_BitCode As Short, Act_Coarse, Act_Position As Short
    Public Act_Pixel_Offset, Act_Video_PeakY, Act_Video_PeakX As Short
    Public Act_Span_Min, Act_Span_Max, Act_Baseline, Act_SmoothFact As Short
    Public Act_Sensor_Status As Short, Act_PeakPos(11) As Short, Act_BitLocation(11) As Short

#Region " ModBus Enumeration "

    ''' <summary>
    ''' These are word addresses. Two-register values start at the listed address and also use the
    ''' next one, so GetPosition at &amp;H1 covers &amp;H1 and &amp;H2, and text values span four
    ''' words from their start.
    ''' </summary>
    Public Enum ModBus

        '// Register Addresses
        SysStatus = &H0&
        GetPosition = &H1&
        GetAngle = &H3&
        GetRPM = &H5&
        PositionSet = &H100&
        DeviceAddress = &H104&
        OperatingMode = &H105&
        EncoderSlits = &H110&
        CalInterval = &H111&
        VideoStart = &H130&
        TargetLevel = &H131&
        VoltageOffset = &H132&
        VoltGainPos = &H133&
        VoltGainNeg = &H134&
        CurrentGain = &H135&
        VoltageMode = &H200&
        VoltageScale = &H201&
        VoltageFilter = &H203&
        CurrentMode = &H204&
        CurrentScale = &H205&
        CurrentFilter = &H207&
        CounterResetMode = &H208&
        HardwareResValue = &H209&
        Direction = &H20B&
        'new
        QuadDivider = &H210&
        CounterMultiplier = &H211&
        ResetOnCount = &H212&

        'Relay Setpoints
        Output1ON = &H230&
        Output1OFF = &H232&
        Output2ON = &H234&
        Output2OFF = &H236&

        '// ADC
        ADCREAD1 = &H300&
        ADCREAD2 = &H301&
        ADCREAD3 = &H302&
        ADCREAD4 = &H303&
        ADCREAD5 = &H304&
        ADCREAD6 = &H305&
        ADCREAD8 = &H306&
        ADCREAD9 = &H307&

        '// DAC Outputs
        VoltageDAC = &H308&
        CurrentDAC = &H309&

        'Output
        VoltageOutput = &H30A&
        CurrentOutput = &H30B&
        POTAState = &H310&
        POTBState = &H311&
        EncoderPeriod = &H312&

        'DAC Slaves
        DAC1CHAN1 = &H330&
        DAC1CHAN2 = &H331&
        DAC1CHAN3 = &H332&
        DAC1CHAN4 = &H333&
        DAC2CHAN1 = &H334&
        DAC2CHAN2 = &H335&
        DAC2CHAN3 = &H336&
        DAC2CHAN4 = &H337&

        ' Information should be NON-VOLATILE
        DeviceName = &H400&
        Version = &H404&
        SerialNumber = &H408&

        ' Actions
        DeviceReset = &H10&
        SaveEEPROM = &H20&
        RestoreFromEEPROM = &H30&
        SourceA = &H10&
        SourceB = &H11&

    End Enum
#End Region

#Region " OPERATING MODES "

    ''' <summary>
    ''' Written to the OperatingMode register (&amp;H105) by the Set*Mode subs and by the
    ''' P38_OperatingMode setter.
    ''' </summary>
    Enum OpMode
        NORMAL = 0
        CAL = 1
        ENG = 2
        RAW = 3
    End Enum


#End Region


    Public Sub InitPort(ByVal PortName As String)
        Dim CommPortNumber As Byte
        ' Drops the first three characters, so "COM7" becomes "7" and Val gives 7, while "COM"
        ' alone gives 0. A name shorter than three characters makes Substring throw
        ' ArgumentOutOfRangeException.
        PortName = PortName.Substring(3)
        CommPortNumber = Val(PortName)

        WSMBS = New WSMBS.WSMBSControl
        With WSMBS
            .BaudRate = iBaudrate
            .CommPort = CommPortNumber
            .Mode = WSMBSControl.MODE_ENUM.RTU
            .Parity = WSMBSControl.PARITY_ENUM.[None]
            .ResponseTimeout = 200
            .StopBits = WSMBSControl.STOPBITS_ENUM.[One]
            .LicenseKey("YOUR-LICENSE-KEY")
        End With
        ' A nonzero result means failure, so Connected becomes True only when Connect returns
        ' zero.
        Result = WSMBS.Connect()
        If Result Then
            Connected = False
        Else
            Connected = True
        End If
    End Sub

    ''' <summary>
    ''' Relies on the control created by InitPort. If InitPort has not run, WSMBS is Nothing and
    ''' this throws NullReferenceException.
    ''' </summary>
    Public Sub Close()
        WSMBS.Disconnect()
    End Sub

    Public Property Baudrate() As Integer
        Get
            Return iBaudrate
        End Get
        Set(ByVal Value As Integer)
            iBaudrate = Value
        End Set
    End Property

#Region "API"

#Region "API Tables"


    ''' <summary>
    ''' Reads the two-word count at &amp;H1 and &amp;H2 as a signed 32-bit number. On failure the
    ''' caller gets "err".
    ''' </summary>
    Public ReadOnly Property P20_PositionCount() As String
        Get
            GetDoubleRegister(ModBus.GetPosition)
            Return RcvString
        End Get
    End Property

    Property P20_PositionOffset() As String
        Get
            GetDoubleRegister(ModBus.PositionSet)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            ' Int(Val(...)) keeps the leading number and rounds it down: "12.7V" gives 12, "-2.5"
            ' gives -3, and text without a leading number gives 0.
            SendDoubleRegister(ModBus.PositionSet, Int(Val(Value)))
        End Set
    End Property

    Public ReadOnly Property P21_PositionAngle() As String  'Get Encoder Angle in deg*100
        Get
            GetDoubleRegister(ModBus.GetAngle)
            ' The device reports hundredths of a degree, so a RegValue of 12345 gives "123.45". A
            ' failed read keeps "err".
            If Result = WSMBSControl.RESULT.SUCCESS Then RcvString = (RegValue / 100).ToString("0.00")
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property P22_RPM() As String
        Get
            GetDoubleRegister(ModBus.GetRPM)
            Return RcvString
        End Get
    End Property

    Property P23_VoltMode() As String
        Get
            GetSingleRegister(ModBus.VoltageMode)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            ' Single-register writes only accept 0 to 65535. A value such as "-1" makes
            ' Convert.ToUInt16 in SendSingleRegister throw OverflowException.
            SendSingleRegister(ModBus.VoltageMode, Int(Val(Value)))
        End Set
    End Property

    Property P24_VoltScale() As String
        Get
            GetDoubleRegister(ModBus.VoltageScale)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendDoubleRegister(ModBus.VoltageScale, Int(Val(Value)))
        End Set
    End Property
    Property P25_VoltFilter() As String
        Get
            GetSingleRegister(ModBus.VoltageFilter)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.VoltageFilter, Int(Val(Value)))
        End Set
    End Property
    Property P26_CurrentMode() As String
        Get
            GetSingleRegister(ModBus.CurrentMode)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.CurrentMode, Int(Val(Value)))
        End Set
    End Property
    Property P27_CurrentScale() As String
        Get
            GetDoubleRegister(ModBus.CurrentScale)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendDoubleRegister(ModBus.CurrentScale, Int(Val(Value)))
        End Set
    End Property
    Property P28_CurrentFilter() As String
        Get
            GetSingleRegister(ModBus.CurrentFilter)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.CurrentFilter, Int(Val(Value)))
        End Set
    End Property
    Property P29_ResetMode() As String
        Get
            GetSingleRegister(ModBus.CounterResetMode)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.CounterResetMode, Int(Val(Value)))
        End Set
    End Property
    Property P2A_ResetValue() As String
        Get
            GetDoubleRegister(ModBus.HardwareResValue)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendDoubleRegister(ModBus.HardwareResValue, Int(Val(Value)))
        End Set
    End Property
    Property P2B_Direction() As String
        Get
            GetSingleRegister(ModBus.Direction)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.Direction, Int(Val(Value)))
        End Set
    End Property
    Property P2C_SetPoint1_ON() As String
        Get
            GetDoubleRegister(ModBus.Output1ON)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendDoubleRegister(ModBus.Output1ON, Int(Val(Value)))
        End Set
    End Property
    Property P2D_SetPoint1_OFF() As String
        Get
            GetDoubleRegister(ModBus.Output1OFF)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendDoubleRegister(ModBus.Output1OFF, Int(Val(Value)))
        End Set
    End Property
    Property P2E_SetPoint2_ON() As String
        Get
            GetDoubleRegister(ModBus.Output2ON)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendDoubleRegister(ModBus.Output2ON, Int(Val(Value)))
        End Set
    End Property
    Property P2F_SetPoint2_OFF() As String
        Get
            GetDoubleRegister(ModBus.Output2OFF)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendDoubleRegister(ModBus.Output2OFF, Int(Val(Value)))
        End Set
    End Property
    ''' <summary>
    ''' The setter changes only the device's address register. The DeviceAddress field used for
    ''' every request is left unchanged.
    ''' </summary>
    Property P12_DevAddress() As String
        Get
            GetSingleRegister(ModBus.DeviceAddress)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.DeviceAddress, Int(Val(Value)))
        End Set
    End Property
    ''' <summary>
    ''' Each action is a coil write. DeviceReset, SaveEEPROM, RestoreEEPROM and RestoreFactoyValues
    ''' switch on coils 1, 2, 3 and 4, not the Actions values listed in the enum.
    ''' </summary>
    Sub DeviceReset()
        SendSingleAction(&H1, &H1)
    End Sub
    Sub SaveEEPROM()
        SendSingleAction(&H2, &H1)
    End Sub
    Sub RestoreEEPROM()
        SendSingleAction(&H3, &H1)
    End Sub
    Sub RestoreFactoyValues()
        SendSingleAction(&H4, &H1)
    End Sub
    Public ReadOnly Property P15_SystemStatus() As String
        Get
            GetSingleRegister(ModBus.SysStatus)
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property P16_DeviceName() As String
        Get
            ' Returns up to eight characters taken from four registers, with trailing NUL
            ' characters removed.
            GetTextRegister(ModBus.DeviceName)
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property P17_Version() As String
        Get
            GetTextRegister(ModBus.Version)
            Return RcvString
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other setters, this one assigns Val's Double straight to an Integer, which rounds
    ''' half to even instead of truncating: "12.5" gives 12, "13.5" gives 14 and "2.7" gives 3.
    ''' </summary>
    Property P18_SerialNumber() As String
        Get
            GetDoubleRegister(ModBus.SerialNumber)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            Dim SN As Integer = Val(Value)
            SendDoubleRegister(ModBus.SerialNumber, SN)
        End Set
    End Property


    ''' <summary>
    ''' Writes coil 1, the same coil as DeviceReset.
    ''' </summary>
    Public Sub P19_Reset()
        SendSingleAction(&H1, &H1)
    End Sub

    Property P1A_VideoStart() As String
        Get
            GetSingleRegister(ModBus.VideoStart)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.VideoStart, Int(Val(Value)))
        End Set
    End Property

#Region " Calibrate "

    Property P1B_VoltOutOffset() As String
        Get
            GetSingleRegister(ModBus.VoltageOffset)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.VoltageOffset, Int(Val(Value)))
        End Set
    End Property
    Property P1C_VoltGainPositive() As String
        Get
            GetSingleRegister(ModBus.VoltGainPos)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.VoltGainPos, Int(Val(Value)))
        End Set
    End Property
    Property P1D_VoltGainNegative() As String
        Get
            GetSingleRegister(ModBus.VoltGainNeg)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.VoltGainNeg, Int(Val(Value)))
        End Set
    End Property
    Property P1E_CurrentGain() As String
        Get
            GetSingleRegister(ModBus.CurrentGain)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.CurrentGain, Int(Val(Value)))
        End Set
    End Property
#End Region

    Property P1F_Target_Level() As String
        Get
            GetSingleRegister(ModBus.TargetLevel)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.TargetLevel, Int(Val(Value)))
        End Set
    End Property

    ''' <summary>
    ''' The four mode subs write the matching OpMode number (0 to 3) to the OperatingMode register
    ''' and do not read it back.
    ''' </summary>
    Sub SetNormalMode()
        SendSingleRegister(ModBus.OperatingMode, OpMode.NORMAL)
    End Sub
    Sub SetCalMode()
        SendSingleRegister(ModBus.OperatingMode, OpMode.CAL)
    End Sub
    Sub SetDdebugMode()
        SendSingleRegister(ModBus.OperatingMode, OpMode.ENG)
    End Sub
    Sub SetRAWOutMode()
        SendSingleRegister(ModBus.OperatingMode, OpMode.RAW)
    End Sub
    ''' <summary>
    ''' Channel is a zero-based offset from ADCREAD1, so "2" reads &amp;H302. The string is
    ''' converted to a number implicitly, so non-numeric text throws InvalidCastException before any
    ''' request is sent.
    ''' </summary>
    Public Function P30_ADCRead(ByVal Channel As String) As String
        Dim Address As Integer = CDbl(ModBus.ADCREAD1) + Channel
        GetSingleRegister(Address)
        ' The 1 ms pause comes after the read has finished and does not change the RcvString that
        ' is returned.
        System.Threading.Thread.Sleep(1)
        Return RcvString
    End Function
    ''' <summary>
    ''' As the default property, obj("5") reads DAC1CHAN1 + 5, which is DAC2CHAN2 at &amp;H335.
    ''' Channel 8 and 9 reach the LED registers at &amp;H338 and &amp;H339.
    ''' </summary>
    Default Public ReadOnly Property P31_DACRead(ByVal Channel As String) As String
        Get
            Dim Address As Integer = CDbl(ModBus.DAC1CHAN1) + Channel
            GetSingleRegister(Address)
            System.Threading.Thread.Sleep(1)
            Return RcvString
        End Get
    End Property
    Public WriteOnly Property P31_DACWrite(ByVal Channel As String) As String
        Set(ByVal Value As String)
            Dim Address As Integer = CDbl(ModBus.DAC1CHAN1) + Channel
            ' Value goes through an implicit string-to-Integer conversion. That rounds "2.5" to 2
            ' and throws InvalidCastException for non-numeric text, whereas the Int(Val()) setters
            ' yield 0.
            SendSingleRegister(Address, Value)
            System.Threading.Thread.Sleep(1)
        End Set
    End Property

    Property P32_Raw_CCD_Data() As String
        Get
            ' Reading clears indices 0 to 249 of CCD_Data and returns an empty string. No device
            ' read happens here.
            System.Array.Clear(CCD_Data, 0, 250)
            Return ""
        End Get
        Set(ByVal Value As String)
            ' CCD_Count is stored before SendCommand is called, so the count is updated even when
            ' the text is not a number (Val gives 0).
            CCD_Count = Val(Value)
            SendCommand("32", Value)
        End Set
    End Property

    Property P33_Edge_Data() As String
        Get
            System.Array.Clear(Edge_Data, 0, 250)
            Return ""
        End Get
        Set(ByVal Value As String)
            ' This setter only updates CCD_Count and sends nothing.
            CCD_Count = Val(Value)
        End Set
    End Property

    Property P34_Peaks_Data() As String
        Get
            System.Array.Clear(Peaks_Data, 0, 250)
            Return ""
        End Get
        Set(ByVal Value As String)
            CCD_Count = Val(Value)
            SendCommand("34", Value)
        End Set
    End Property

    ''' <summary>
    ''' Returns the CCD_Data array itself, not a copy, so a later read of P32_Raw_CCD_Data also
    ''' clears the array the caller holds.
    ''' </summary>
    Public ReadOnly Property CCD_Raw_Data() As Integer()
        Get
            Return (CCD_Data)
        End Get
    End Property

    Sub P36_GetCCD_Data(ByVal NumPoints As Integer)
        ' Both arguments are converted implicitly to the strings SendCommand takes, so 36 becomes
        ' "36".
        SendCommand(36, NumPoints)
    End Sub

    Property P37_OutputVoltage() As String
        Get
            GetSingleRegister(ModBus.VoltageDAC)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            ' The string is converted implicitly to Integer, so "abc" throws InvalidCastException
            ' and "-1" throws OverflowException in SendSingleRegister.
            SendSingleRegister(ModBus.VoltageDAC, Value)
        End Set
    End Property
    Property P36_OutputCurrent() As String
        Get
            GetSingleRegister(ModBus.CurrentDAC)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.CurrentDAC, Value)
        End Set
    End Property
    Property P38_OperatingMode() As String
        Get
            GetSingleRegister(ModBus.OperatingMode)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(ModBus.OperatingMode, Value)
        End Set
    End Property
    Property P3A_LED_Current() As String
        Get
            ' &H338 and &H339 come right after DAC2CHAN4 and have no enum names, so they are
            ' written as raw addresses.
            GetSingleRegister(&H338)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(&H338, Value)
        End Set
    End Property
    Property P39_LED_Pulsewidth() As String
        Get
            GetSingleRegister(&H339)
            Return RcvString
        End Get
        Set(ByVal Value As String)
            SendSingleRegister(&H339, Value)
        End Set
    End Property

#End Region

    Private Sub SendCommand(ByVal Register As String, ByVal Cmd As String)
    End Sub

#End Region

#Region " Get Values from Sensor "

    ''' <summary>
    ''' RegisterValue is only a working string for GetTextRegister.
    ''' </summary>
    Private RegisterValue As String
    ''' <summary>
    ''' This four-word buffer is shared by every read and write. Text reads fill all four words,
    ''' double reads use the first two, and single reads, writes and coil calls use index 0.
    ''' </summary>
    Private Registers(3) As UShort
    Private RegValue As Integer


    Private Sub GetTextRegister(ByVal RegAddress As UInt16)
        Dim RawData(7) As Byte
        Dim Text(7) As Char
        ' Asks for four consecutive words starting at RegAddress. That is exactly what the
        ' Registers buffer holds, so eight characters is the maximum.
        Result = WSMBS.ReadHoldingRegisters( _
            DeviceAddress, RegAddress, _
            4, _
            Registers)

        If Result = WSMBSControl.RESULT.SUCCESS Then
            'Split Registers (UInt Values) into Bytes

            For i As Integer = 0 To 3
                ' High byte first: a register holding &H4142 yields bytes &H41 and then &H42,
                ' giving "A" and then "B".
                RawData(i * 2) = CByte(Registers(i) \ 256)
                RawData(i * 2 + 1) = CByte(Registers(i) Mod 256)
            Next

            RegisterValue = ""
            'Build string for sensor
            For i As Integer = 0 To 7
                ' Convert.ToChar maps each byte to the character with the same code, so bytes
                ' above 127 are not decoded as multi-byte text.
                RegisterValue = RegisterValue & System.Convert.ToChar(RawData(i))
            Next
            ' Only trailing NULs are removed. A NUL in the middle stays in the string.
            RcvString = RegisterValue.TrimEnd(Chr(0))
        End If
        ComAnalysis(Result)

    End Sub

    Private Sub GetDoubleRegister(ByVal RegAddress As UInt16)

        ' Reads two words with the high word first, matching the order SendDoubleRegister writes.
        Result = WSMBS.ReadHoldingRegisters( _
                DeviceAddress, RegAddress, _
                2, _
                Registers)

        If Result = WSMBSControl.RESULT.SUCCESS Then
            ' Shifting an Integer drops bits instead of overflowing. Words &HFFFF and &HFFFB give
            ' -65536 + 65531 = -5, which matches what SendDoubleRegister sends for -5.
            RegValue = System.Convert.ToInt32(Registers(0)) << 16
            RegValue += System.Convert.ToInt32(Registers(1))
            ' On failure RcvString keeps its earlier value until ComAnalysis replaces it with
            ' "err".
            RcvString = RegValue.ToString
        End If
        ComAnalysis(Result)

    End Sub

    Private Sub GetSingleRegister(ByVal RegAddress As UInt16)

        Result = WSMBS.ReadHoldingRegisters( _
            DeviceAddress, RegAddress, _
            1, _
            Registers)

        If Result = WSMBSControl.RESULT.SUCCESS Then
            ' The word is unsigned, so results range from 0 to 65535, and a device value of -1
            ' reads as "65535".
            RegValue = System.Convert.ToInt32(Registers(0))
            RcvString = RegValue.ToString
        End If
        ComAnalysis(Result)

    End Sub

#End Region

#Region " Send Values to Sensor "
    Private Sub SendSingleRegister( _
        ByVal RegAddress As UInt16, _
        ByVal value As Integer)

        ' Only index 0 is set. The count of 1 below makes the library send just that word.
        Registers(0) = System.Convert.ToUInt16(value)
        Result = WSMBS.WriteMultipleRegisters( _
            DeviceAddress, RegAddress, _
            1, _
            Registers)

        ComAnalysis(Result)
    End Sub

    Private Sub SendDoubleRegister( _
        ByVal RegAddress As UInt16, _
        ByVal value As Integer)

        ' Splits the value into high and low words: 70000 becomes high 1 and low 4464, and -5
        ' becomes high &HFFFF and low &HFFFB.
        Registers(1) = System.Convert.ToUInt16(value And &HFFFF)
        Registers(0) = System.Convert.ToUInt16((value >> 16) And &HFFFF)
        Result = WSMBS.WriteMultipleRegisters( _
            DeviceAddress, RegAddress, _
            2, _
            Registers)

        ComAnalysis(Result)
    End Sub

    Private Sub SendSingleAction( _
        ByVal RegAddress As UInt16, _
        ByVal value As Integer)
        ' Any nonzero value switches the coil on by passing 65535, and zero switches it off.
        If (value = 0) Then
            Registers(0) = 0
        Else
            Registers(0) = 65535
        End If
        Result = WSMBS.WriteSingleCoil( _
            DeviceAddress, RegAddress, _
            Registers(0))

        ComAnalysis(Result)
    End Sub

    ''' <summary>
    ''' Reads one coil at RegAddress into Registers(0) and reports it through RcvString, the same
    ''' way the single-register read does.
    ''' </summary>
    Private Sub GetSingleAction(ByVal RegAddress As UInt16, ByVal value As Integer)

        Result = WSMBS.ReadCoils( _
            DeviceAddress, RegAddress, _
            1, _
            Registers)
        If Result = WSMBSControl.RESULT.SUCCESS Then
            RegValue = System.Convert.ToInt32(Registers(0))
            RcvString = RegValue.ToString
        End If
        ComAnalysis(Result)
    End Sub

#End Region

    Private Sub ComAnalysis(ByVal Result As WSMBS.WSMBSControl.Result)
        ' The If tests the enum as a number, so every nonzero code turns RcvString into "err",
        ' whatever the error was.
        If Result Then
            RcvString = "err"
        End If
        ' Runs after successful calls too, so listeners get an error string, a code and both frame
        ' dumps for every request.
        RaiseEvent AckNack(WSMBS.GetLastErrorString, Val(Result))
        RaiseEvent SendString(TXString())
        RaiseEvent ReceiveString(RXString())

    End Sub

#Region " Diagnostic view to see what's going on "

    ''' <summary>
    ''' Formats the library's last transmit frame as hex text for the SendString event.
    ''' </summary>
    Private Function TXString() As String
        Dim txbuffer(12) As Byte, strng As String
        Dim I As Integer, cnt As Integer
        strng = ""
        ' The dump always has 13 entries. Buffer positions the library does not fill stay 0 and
        ' print as "00".
        cnt = WSMBS.GetTXBuffer(txbuffer)
        For I = 0 To txbuffer.Length - 1
            ' Hex gives no leading zero for values under 16, so PadLeft turns 5 into "05". Every
            ' byte is followed by a space, which leaves a trailing space.
            strng = strng & Hex(txbuffer(I)).PadLeft(2, "0"c) & " "
        Next
        Return (strng)
    End Function

    ''' <summary>
    ''' Works like TXString on the receive frame, but always gives 15 entries.
    ''' </summary>
    Private Function RXString() As String
        Dim rxbuffer(14) As Byte, strng As String
        Dim I As Integer, cnt As Integer
        strng = ""
        cnt = WSMBS.GetRXBuffer(rxbuffer)

        For I = 0 To rxbuffer.Length - 1
            strng = strng & Hex(rxbuffer(I)).PadLeft(2, "0"c) & " "
        Next
        Return (strng)
    End Function

#End Region

End Class
