Imports Fennonex
Imports WSMBS

''' <summary>
''' The jobs of the device library's classes, against the stand-in devices.
''' </summary>
Public Class DriverTests

    ''' <summary>
    ''' Sets every listed property by name and checks the device registers, then changes the
    ''' registers directly and checks that the property reads them back. It goes on to the read-only
    ''' values, the indexed channels, the mode and coil commands, the events raised by one write,
    ''' and the err results for an absent slave and a closed port.
    ''' </summary>
    <Fact>
    Public Sub MR330ReadsAndWritesEveryRegisterAndCoil()
        Dim Encoder As New clsMR330ModBusCommands With {.Baudrate = 19200}
        Dim Traffic As New List(Of String)
        ' The three handlers append to one list in the order the events fire, and the checks at
        ' the end pick entries by their position in it.
        AddHandler Encoder.AckNack, Sub(Text, Number) Traffic.Add(Text & " " & Number)
        AddHandler Encoder.SendString, Sub(Text) Traffic.Add(Text)
        AddHandler Encoder.ReceiveString, Sub(Text) Traffic.Add(Text)
        Encoder.InitPort("COM7")
        Assert.True(Encoder.Connected)
        ' Put and Held work on this object, so every register check below compares what the
        ' encoder sent or read with the device opened on COM7.
        Dim Device As EncoderDevice = EncoderDevice.OnPort("COM7")
        ' Property, register, width in registers; each is written and read back through the device.
        Dim Rows(,) As Object = {{"P20_PositionOffset", &H100, 2}, {"P23_VoltMode", &H200, 1}, {"P24_VoltScale", &H201, 2},
            {"P25_VoltFilter", &H203, 1}, {"P26_CurrentMode", &H204, 1}, {"P27_CurrentScale", &H205, 2},
            {"P28_CurrentFilter", &H207, 1}, {"P29_ResetMode", &H208, 1}, {"P2A_ResetValue", &H209, 2},
            {"P2B_Direction", &H20B, 1}, {"P2C_SetPoint1_ON", &H230, 2}, {"P2D_SetPoint1_OFF", &H232, 2},
            {"P2E_SetPoint2_ON", &H234, 2}, {"P2F_SetPoint2_OFF", &H236, 2}, {"P18_SerialNumber", &H408, 2},
            {"P1A_VideoStart", &H130, 1}, {"P1B_VoltOutOffset", &H132, 1}, {"P1C_VoltGainPositive", &H133, 1},
            {"P1D_VoltGainNegative", &H134, 1}, {"P1E_CurrentGain", &H135, 1}, {"P1F_Target_Level", &H131, 1},
            {"P37_OutputVoltage", &H308, 1}, {"P36_OutputCurrent", &H309, 1}, {"P38_OperatingMode", &H105, 1},
            {"P3A_LED_Current", &H338, 1}, {"P39_LED_Pulsewidth", &H339, 1}}
        For i As Integer = 0 To Rows.GetUpperBound(0)
            Dim Name As String = CStr(Rows(i, 0)), Register As Integer = CInt(Rows(i, 1)), Words As Integer = CInt(Rows(i, 2))
            ' Two-register rows use 70000 + i, which is above 65535, so both words carry data
            ' (70000 is high word 1 and low word 4464) and a lost or swapped word would fail.
            ' One-register rows use 300 + i, which fits in one word.
            Dim Value As Integer = If(Words = 2, 70000 + i, 300 + i)
            ' CallByName with CallType.Let assigns the property named in the row, passing the
            ' value as a string, the same form the read back is compared in.
            CallByName(Encoder, Name, CallType.Let, Value.ToString)
            Assert.Equal(Value, MiniCoderTests.Held(Device, Register, Words))
            ' Writing Value + 1 straight into the registers makes the next read differ from the
            ' value just set, so that read can only match by fetching from the device.
            MiniCoderTests.Put(Device, Register, Words, Value + 1)
            Assert.Equal((Value + 1).ToString, CallByName(Encoder, Name, CallType.Get))
        Next
        ' Two-register values are signed both ways.
        Encoder.P20_PositionOffset = "-5"
        Assert.Equal("-5", Encoder.P20_PositionOffset)
        ' Registers 1-2, 3-4 and 5-6 are each read as a high-then-low pair. 1 and 2 give 1 × 65536
        ' + 2 = 65538, 0 and 12345 give 12345, shown as 123.45, and 0 and 1500 give 1500.
        Device.Registers(1) = 1
        Device.Registers(2) = 2
        Device.Registers(3) = 0
        Device.Registers(4) = 12345
        Device.Registers(5) = 0
        Device.Registers(6) = 1500
        ' P12_DevAddress is not set in this test, so the 235 it returns is the address the device
        ' already holds.
        Device.Registers(0) = 9
        Device.Registers(&H400) = &H4D52
        Device.Registers(&H404) = &H3256
        Assert.Equal({"65538", "123.45", "1500", "9", "MR", "2V", "235"}, {Encoder.P20_PositionCount, Encoder.P21_PositionAngle, Encoder.P22_RPM,
                     Encoder.P15_SystemStatus, Encoder.P16_DeviceName, Encoder.P17_Version, Encoder.P12_DevAddress})
        ' The channel argument picks the register: ADC channel 2 is read from &H302 and DAC
        ' channel 1 is written to &H331.
        Device.Registers(&H302) = 77
        Assert.Equal("77", Encoder.P30_ADCRead("2"))
        Encoder.P31_DACWrite("1") = "88"
        Assert.Equal(88US, Device.Registers(&H331))
        Assert.Equal("88", Encoder("1"))
        ' The four mode setters are expected to write 0 to 3 into &H105, in the order of this
        ' array.
        Dim Modes() As Action = {AddressOf Encoder.SetNormalMode, AddressOf Encoder.SetCalMode, AddressOf Encoder.SetDdebugMode, AddressOf Encoder.SetRAWOutMode}
        For Mode As Integer = 0 To 3
            Modes(Mode)()
            Assert.Equal(CUShort(Mode), Device.Registers(&H105))
        Next
        ' Each coil is cleared first, so the check passes only if the command set it. The commands
        ' map to coils 1 to 4 in array order, and P19_Reset sets coil 1 as DeviceReset does.
        Dim Coils() As Action = {AddressOf Encoder.DeviceReset, AddressOf Encoder.SaveEEPROM, AddressOf Encoder.RestoreEEPROM, AddressOf Encoder.RestoreFactoyValues}
        For Coil As Integer = 1 To 4
            Device.Coils(Coil) = False
            Coils(Coil - 1)()
            Assert.True(Device.Coils(Coil))
        Next
        Device.Coils(1) = False
        Encoder.P19_Reset()
        Assert.True(Device.Coils(1))
        ' Each exchange reports the library's answer, then the request and reply frames.
        Traffic.Clear()
        ' One write of 235 raises three events: the AckNack text with the number 0, then the
        ' request frame in hex, then the reply. The request holds slave &HEB (235), function &H10,
        ' register &H104, one register, 2 data bytes and the value 00 EB. The reply echoes the
        ' register and count. Cutting each text to 27 characters keeps nine bytes, which drops the
        ' request's CRC.
        Encoder.P12_DevAddress = "235"
        Assert.Equal({"OK 0", "EB 10 01 04 00 01 02 00 EB ", "EB 10 01 04 00 01 57 3E 00 "}, Traffic.Select(Function(t) t.Substring(0, Math.Min(t.Length, 27))))
        ' A device that does not answer, and a closed port, give "err".
        Encoder.DeviceAddress = 17
        Assert.Equal("err", Encoder.P15_SystemStatus)
        Assert.StartsWith("Timeout", Traffic(Traffic.Count - 3))
        Assert.Equal("err", Encoder.P21_PositionAngle)
        ' With the address back at 235, closing the port is enough on its own to give err.
        Encoder.DeviceAddress = 235
        Encoder.Close()
        Assert.Equal("err", Encoder.P15_SystemStatus)
    End Sub

    <Fact>
    Public Sub MR330OnPortZeroIsNotConnected()
        ' COM0 gives port number 0, which WSMBSControl.Connect refuses with IllegalPortName, so
        ' the encoder reports not connected and its reads give err.
        Dim Encoder As New clsMR330ModBusCommands
        Encoder.InitPort("COM0")
        Assert.False(Encoder.Connected)
        Assert.Equal("err", Encoder.P15_SystemStatus)
    End Sub

    <Fact>
    Public Sub MotorSendsItsCommandsAndReadsTheAnswersBack()
        Dim Motor As New clsMotor(3)
        Dim Controller As MotorController = MotorController.OnPort(3)
        Assert.True(Motor.ok)
        ' Velocity follows the speed argument in proportion: 60 gives 6400 here, and SetSpeed(30)
        ' gives 3200 further down.
        Motor.Init(32, 60, 500, 50, 10)
        Assert.Equal({32, 6400, 10, 50, 3200}, {Controller.Resolution, Controller.Velocity, Controller.HoldCurrent, Controller.RunCurrent, Controller.Acceleration})
        Assert.Equal({6400, 3200, 32}, {Motor.GetVelocity, Motor.GetAcceleration, Motor.GetResolution})
        ' After SetAbsZero the position reads 12800. Position(90) adds 1600, and MoveUp(10) with
        ' MoveDown(4) gives 12800 + 1600 + 10 - 4 = 14406.
        Motor.SetAbsZero()
        Assert.Equal("12800", Motor.GetPosition())
        Motor.Position(90)
        Motor.MoveUp(10)
        Motor.MoveDown(4)
        Assert.Equal(12800 + 1600 + 10 - 4, Controller.Position)
        ' A negative angle turns the sense round, and so does the clockwise direction.
        Motor.Position(-90)
        Assert.Equal(12800 + 10 - 4, Controller.Position)
        Motor.Direction(False)
        Motor.MoveUp(6)
        Assert.Equal("12812", Motor.GetPosition())
        ' SetAbsPosition(-90) places the shaft 1600 below the zero of 12800, at 11200, regardless
        ' of the earlier moves.
        Motor.SetAbsPosition(-90)
        Assert.Equal(11200, Controller.Position)
        Motor.Smooth(5)
        Assert.Equal("5", Motor.GetSmooth())
        Motor.SetSpeed(30)
        Assert.Equal(3200, Controller.Velocity)
        Motor.Run(60)
        Motor.StopRun()
        Assert.True(Controller.Position > 11200)
        Motor.ClearBuffer()
        ' After CloseComPort, moves are not sent and GetPosition gives an empty string, unlike the
        ' Nothing returned by a port that never opened in the next test.
        Motor.CloseComPort()
        Motor.MoveUp(100)
        Assert.Equal("", Motor.GetPosition())
    End Sub

    <Fact>
    Public Sub MotorOnAPortThatCannotOpenDoesNothing()
        ' Rs232.Open throws for a port number below 1, so the motor reports not ok and GetPosition
        ' gives Nothing.
        Dim Motor As New clsMotor(-1)
        Assert.False(Motor.ok)
        Motor.Init(32, 60, 500, 50, 10)
        Motor.MoveUp(100)
        Assert.Null(Motor.GetPosition())
    End Sub

    <Fact>
    Public Sub NanoStepMovesTheShaftAndKeepsTotalSteps()
        Dim Stepper As New clsNanoStepCommands
        ' Steps per turn is 360 divided by the step angle: 360 / 0.18 = 2000, and after the second
        ' Init, 360 / 0.288 = 1250.
        Stepper.Init(3, 100, 100, 50, 10)
        Assert.Equal({0.18, 2000.0}, {Stepper.GetStepAngle, CDbl(Stepper.StepsPerTurn)})
        Stepper.Init(2, 100, 100, 50, 10)
        Assert.Equal({2.5, 0.288, 1250.0}, {Stepper.GetResolution, Stepper.GetStepAngle, CDbl(Stepper.StepsPerTurn)})
        Stepper.Direction = False
        ' StepDirectionDriver.Position is read through the type, so it is shared across tests, and
        ' each test measures from its own Start.
        Dim Start As Integer = StepDirectionDriver.Position
        Stepper.Move(300)
        Stepper.Move(-100)
        Assert.Equal(200, Stepper.TotalSteps)
        Assert.Equal(Start + 200, StepDirectionDriver.Position)
        Stepper.SetAbsZero()
        Assert.Equal(0, Stepper.TotalSteps)
    End Sub

    <Fact>
    Public Sub LIN417MovesTheShaftTheWayItsDirectionSays()
        Dim Stepper As New clsLIN417_15Commands
        ' A step angle of 0.028125 gives 360 / 0.028125 = 12800 steps per turn.
        Stepper.Init(5, 100, 100, 50, 10)
        Assert.Equal({0.028125, 12800.0}, {Stepper.GetStepAngle, CDbl(Stepper.StepsPerTurn)})
        Stepper.Direction = True
        Assert.True(Stepper.Direction)
        Dim Start As Integer = StepDirectionDriver.Position
        ' With Direction True the shaft follows the sign of each move: -100 then +40 leaves both
        ' TotalSteps and the shared position at -60 from Start.
        Stepper.Move(-100)
        Assert.Equal(-100, Stepper.TotalSteps)
        Assert.Equal(Start - 100, StepDirectionDriver.Position)
        Stepper.Move(40)
        Assert.Equal(-60, Stepper.TotalSteps)
        Assert.Equal(Start - 60, StepDirectionDriver.Position)
    End Sub

    <Fact>
    Public Sub KueblerOnAMissingPortIsNotConnected()
        Dim Encoder As New clsKuebler
        Encoder.InitPort("/dev/no-such-port")
        Assert.False(Encoder.ok)
        Assert.False(Encoder.Connected)
    End Sub

End Class
