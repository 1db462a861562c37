Imports System.IO
Imports WSMBS
Imports DevComponents.Instrumentation

''' <summary>
''' The jobs of frmMiniCoder, each run from the window against the stand-in device.
''' </summary>
Public Class MiniCoderTests

    ''' <summary>
    ''' Stores Value the way Held reads it back. For width 2 the high word goes to Register and the
    ''' low word to Register + 1, so 70000 becomes 1 and 4464; for width 1 only the low 16 bits are
    ''' kept. The And &amp;HFFFF masks are needed because CUShort throws OverflowException on a
    ''' negative number: -250000 is &amp;HFFFC2F70, which is stored as 65532 and 12144.
    ''' </summary>
    Friend Shared Sub Put(ByVal Device As EncoderDevice, ByVal Register As Integer, ByVal Words As Integer, ByVal Value As Integer)
        If Words = 2 Then
            Device.Registers(Register) = CUShort((Value >> 16) And &HFFFF)
            Device.Registers(Register + 1) = CUShort(Value And &HFFFF)
        Else
            Device.Registers(Register) = CUShort(Value And &HFFFF)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the number Put stored. CInt comes before the shift because Visual Basic takes the
    ''' shift count modulo the type's width, so a UShort shifted by 16 does not move at all. A high
    ''' word of &amp;H8000 or more gives a negative result, so 65532 and 12144 read back as -250000.
    ''' A one-register value is read unsigned, so Put(-1200) with width 1 reads back as 64336.
    ''' </summary>
    Friend Shared Function Held(ByVal Device As EncoderDevice, ByVal Register As Integer, ByVal Words As Integer) As Integer
        If Words = 2 Then Return (CInt(Device.Registers(Register)) << 16) Or Device.Registers(Register + 1)
        Return Device.Registers(Register)
    End Function

    ''' <summary>
    ''' Each row: Get button, its box, Set button, its box, register, width in registers. Every Get
    ''' must show what the device holds, and every Set must write its box to the device.
    ''' </summary>
    Private Shared Sub GetAndSet(ByVal Rows(,) As Object)
        ' Each Get starts from a nonzero value (70000 + i for two registers, 1 for one) and each
        ' Set writes 0. A button that does nothing, or writes the wrong register, therefore leaves
        ' a value that fails the check. All rows run one after another in the same window.
        Using w As New Window
            For i As Integer = 0 To Rows.GetUpperBound(0)
                Dim Register As Integer = CInt(Rows(i, 4)), Words As Integer = CInt(Rows(i, 5))
                Dim Value As Integer = If(Words = 2, 70000 + i, 1)
                Put(w.Device, Register, Words, Value)
                w.Click(CStr(Rows(i, 0)))
                Assert.Equal(Value.ToString, w.Box(CStr(Rows(i, 1))))
                w.Type(CStr(Rows(i, 3)), "0")
                w.Click(CStr(Rows(i, 2)))
                Assert.Equal(0, Held(w.Device, Register, Words))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The first window only closes its port. The second start is expected to open the saved port
    ''' again, read the device name from &amp;H400 onward and fill the register grid with more than
    ''' 60 rows.
    ''' </summary>
    <Fact>
    Public Sub StartOpensTheSavedPortAndProbesTheDevice()
        Using First As New Window
            Dim Port As String = CStr(First.Control(Of ComboBox)("cbComPort").SelectedItem)
            ' These three registers are expected to come back as the five-character name checked
            ' in the second window.
            Put(First.Device, &H400, 1, &H4D52)
            Put(First.Device, &H401, 1, &H3330)
            Put(First.Device, &H402, 1, &H3200)
            ' Closing the port enables Open and disables the tabs.
            First.Click("btnClose")
            Assert.True(First.Control(Of Button)("btnOpen").Enabled)
            Assert.False(First.Control(Of TabControl)("tabCtrl").Enabled)
        End Using
        Using w As New Window
            Assert.Equal("ZAPPY for MR302 VER 1.7 - ModBus - ComPort: " & CStr(w.Control(Of ComboBox)("cbComPort").SelectedItem) & "      Baudrate: 57600", w.Form.Text)
            Assert.Equal("MR302", w.Box("txtGetDeviceName"))
            Assert.True(w.Control(Of DataGridView)("DataGridView1").Rows.Count > 60)
            Assert.False(w.Control(Of Button)("btnOpen").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChoicesAreSavedOnCloseAndComeBackAtTheNextStart()
        ' Changing the baud choice and disposing the window saves it. Settings.Reload then reads
        ' the store again, so the second window sees what was written rather than what was held in
        ' memory. The Finally block puts index 3 back and saves it, because the start test expects
        ' 57600 in the title with that setting.
        Using w As New Window
            w.Control(Of ComboBox)("cbBaudRate").SelectedIndex = 1
        End Using
        Window.Settings.Reload()
        Try
            Using w As New Window
                Assert.Equal(1, w.Control(Of ComboBox)("cbBaudRate").SelectedIndex)
                Assert.EndsWith("Baudrate: 19200", w.Form.Text)
            End Using
        Finally
            Window.Settings("Baudrate") = 3
            Window.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyPortChoiceLeavesThePortClosed()
        ' A saved port index of 999 leaves no port chosen, so the title keeps its default text,
        ' nothing opens and the AckNack box turns red. The setting is put back to 0 and saved for
        ' the tests that follow.
        Window.Settings("Comport") = 999
        Try
            Using w As New Window
                Assert.Equal("Mini Encoder - Setup & Diagnostic Software", w.Form.Text)
                Assert.Equal("Port not open", w.Box("txtAckNack"))
                Assert.Equal(Color.Red, w.Control(Of TextBox)("txtAckNack").BackColor)
            End Using
        Finally
            Window.Settings("Comport") = 0
            Window.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub SystemFunctionsGetAndSetTheDevice()
        ' Resolution is one register at &H110, and the position count spans registers 1 and 2.
        GetAndSet(New Object(,) {
            {"btnGetResolution", "txtGetResolution", "btnSetResolution", "txtSetResolution", &H110, 1},
            {"btnGetPosCount", "txtGetPositionCount", "btnSetPosCount", "txtSetPositionCount", 1, 2}})
        Using w As New Window
            Put(w.Device, 0, 1, 17)
            w.Click("btnGetSysStatus")
            Assert.Equal("17", w.Box("txtGetSysStatus"))
            Put(w.Device, &H404, 1, &H3156)
            w.Click("btnGeVersion")
            Assert.Equal("1V", w.Box("txtGetVersion"))
            ' The serial number is written a byte up and read back as stored.
            w.Type("txtSetSerialNum", "1234")
            w.Click("BtnSetSerialNum")
            Assert.Equal(315904, Held(w.Device, &H408, 2))
            w.Click("btnGetSN")
            Assert.Equal("315904", w.Box("txtGetSN"))
            w.Click("btnGetAddress")
            Assert.Equal("235", w.Box("txtGetAddress"))
            ' Choosing a direction writes &H20B at once, with no Set button.
            w.Control(Of ComboBox)("cbDirection").SelectedIndex = 1
            Assert.Equal(1, Held(w.Device, &H20B, 1))
            ' The seven commands are expected on coils 1 to 7 in this order. Each coil is cleared
            ' first, and the button name is passed as the assertion message so that a failure
            ' names it.
            Dim Commands() As String = {"btnReset", "btnSetEEPROM", "btnSetOpParams", "btnFactoryDefault", "btnClearError", "btnClearErrCount", "btnExtPulse"}
            For Coil As Integer = 1 To 7
                w.Device.Coils(Coil) = False
                w.Click(Commands(Coil - 1))
                Assert.True(w.Device.Coils(Coil), Commands(Coil - 1))
            Next
            ' The baud code is the low nibble, capped at the last entry.
            Put(w.Device, &H139, 1, &H82)
            w.Click("btnGetBaud")
            Assert.Equal(2, w.Control(Of ComboBox)("cbbBaudrate").SelectedIndex)
            Put(w.Device, &H139, 1, &HF)
            w.Click("btnGetBaud")
            Assert.Equal(4, w.Control(Of ComboBox)("cbbBaudrate").SelectedIndex)
            w.Control(Of ComboBox)("cbbBaudrate").SelectedIndex = 1
            w.Click("btnSetBaudSerial")
            Assert.Equal(&H81, Held(w.Device, &H139, 1))
        End Using
    End Sub

    <Fact>
    Public Sub AChangedDeviceAddressIsAnsweredOnlyThere()
        Using w As New Window
            ' The new address goes to the device's &H104 while the window still addresses 235, so
            ' the following reads get no answer. Each box then shows n/a, and AckNack shows the
            ' timeout text on red.
            w.Type("txtSetDeviceAddress", "236")
            w.Click("btnSetDeviceAddress")
            Try
                w.Click("btnGetSysStatus")
                Assert.Equal("n/a", w.Box("txtGetSysStatus"))
                Assert.Equal("Timeout: no answer from the device", w.Box("txtAckNack"))
                Assert.Equal(Color.Red, w.Control(Of TextBox)("txtAckNack").BackColor)
                w.Click("btnGetGainA")
                Assert.Equal("n/a", w.Box("txtGetGainA"))
                w.Click("btnGetSpeed")
                Assert.Equal("n/a", w.Box("txtGetSpeed"))
                ' Typing 236 in txtDeviceAddr moves the window to the new address, where the read
                ' is answered and AckNack shows OK.
                w.Type("txtDeviceAddr", "236")
                w.Click("btnGetAddress")
                Assert.Equal("236", w.Box("txtGetAddress"))
                Assert.Equal("OK", w.Box("txtAckNack"))
            Finally
                ' Putting 235 back in &H104 and in the box returns both device and window to the
                ' address the later steps use.
                w.Device.Registers(&H104) = 235
                w.Type("txtDeviceAddr", "235")
            End Try
            ' An address above 255 is not taken, neither typed nor on opening.
            w.Type("txtDeviceAddr", "300")
            w.Click("btnClose")
            w.Click("btnOpen")
            Assert.False(w.Control(Of Button)("btnOpen").Enabled)
            w.Type("txtDeviceAddr", "235")
        End Using
    End Sub

    <Fact>
    Public Sub ErrorCountsShowActiveEntriesRedAndCountedOnesBlue()
        Using w As New Window
            ' &H8003 has the top bit set and a count of 3, so row 0 is expected red with the count
            ' 3. Register 65 holds 2 with the top bit clear, so row 1 is blue. Row 2, with 0, is
            ' not blue.
            Put(w.Device, 64, 1, &H8003)
            Put(w.Device, 65, 1, 2)
            Put(w.Device, 66, 1, 0)
            w.Click("btnGetErrors")
            Dim Items As ListView.ListViewItemCollection = w.Control(Of ListView)("lstErrors").Items
            Assert.Equal({"257", "EEPROM Init", "3"}, Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Assert.Equal(Color.Red, Items(0).BackColor)
            Assert.Equal("2", Items(1).SubItems(2).Text)
            Assert.Equal(Color.AliceBlue, Items(1).BackColor)
            Assert.NotEqual(Color.AliceBlue, Items(2).BackColor)
            ' Clearing writes the command coil and reads the counts back.
            w.Device.Coils(6) = False
            Put(w.Device, 65, 1, 0)
            w.Click("btnClearErrCount")
            Assert.True(w.Device.Coils(6))
            Assert.Equal("0", w.Control(Of ListView)("lstErrors").Items(1).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub UserFunctionsGetAndSetTheDevice()
        GetAndSet(New Object(,) {
            {"btnPosCount", "txtGetPosCount", "btnSetPositionCount", "txtSetPosCount", 1, 2},
            {"btnGetVoltMode", "txtGetVoltMode", "btnSetVoltMode", "txtSetVoltMode", &H200, 1},
            {"btnGetVoltScale", "txtGetVoltScale", "btnSetVoltScale", "txtSetVoltScale", &H201, 2},
            {"btnGetVoltFilter", "txtGetVoltFilter", "btnSetVoltFilter", "txtSetVoltFilter", &H203, 1},
            {"btnGetIMode", "txtGetIMode", "btnSetIMode", "txtSetIMode", &H204, 1},
            {"btnGetIScale", "txtGetIScale", "btnSetIScale", "txtSetIScale", &H205, 2},
            {"GetCurrentFilter", "txtgetCurrentFilter", "btnSetCurrentFilter", "txtSetCurrentFilter", &H207, 1},
            {"btnGetRestMode", "txtGetRestMode", "btnSetRestMode", "txtSetRestMode", &H208, 1},
            {"btnGetPresetValue", "txtGetPresetValue", "btnSetPresetValue", "txtSetPresetValue", &H209, 2},
            {"btnGetDirectionBit", "txtGetDirectionBit", "btnSetDirectionBit", "txtSetDirectionBit", &H20B, 1},
            {"btnGetQuadVolt", "txtGetQuadVolt", "btnSetQuadVolt", "txtSetQuadVolt", &H214, 1},
            {"btnGetQuadMult", "txtGetQuadMult", "btnSetQuadMult", "txtSetQuadMult", &H211, 1},
            {"btnGetAnalogSelect", "txtGetAnalogSelect", "btnSetAnalogSelect", "txtSetAnalogSelect", &H215, 1},
            {"btnGetSpeedFilter", "txtGetSpeedFilter", "btnSetSpeedFilter", "txtSetSpeedFilter", &H216, 1}})
        Using w As New Window
            ' Speed is in hundredths.
            Put(w.Device, 3, 2, 12345)
            w.Click("btnGetSpeed")
            Assert.Equal("123.45", w.Box("txtGetSpeed"))
        End Using
    End Sub

    <Fact>
    Public Sub ContinuousPollingShowsSpeedOnTheGaugeAndPositionInTheBigBox()
        Using w As New Window
            ' Position 70000 spans registers 1-2 and speed -250000 spans registers 3-4. Polling
            ' runs on a timer, so WaitFor holds until the big box shows 70000 before checking. The
            ' needle is expected at 25.0 for this speed, and turning polling off sets it to NaN.
            Put(w.Device, 1, 2, 70000)
            Put(w.Device, 3, 2, -250000)
            Dim Needle As GaugePointer = w.Control(Of GaugeControl)("GaugeControl1").CircularScales(0).Pointers(0)
            w.Click("tabUser")
            w.Control(Of CheckBox)("cbContnous").Checked = True
            Window.WaitFor(Function() w.Box("txtPositionCount") = "70000")
            Assert.Equal("70000", w.Box("txtPositionCount"))
            Assert.Equal(25.0, Needle.Value)
            w.Control(Of CheckBox)("cbContnous").Checked = False
            Assert.True(Double.IsNaN(Needle.Value))
        End Using
    End Sub

    <Fact>
    Public Sub ServiceFunctionsReadAndWriteTheDevice()
        GetAndSet(New Object(,) {
            {"btngetOpMode", "txtGetOpMode", "btnSetOpMode", "txtSetOpMode", &H105, 1},
            {"btnGetVoltOffset", "txtGetVoltOffset", "btnSetVoltOffset", "txtSetVoltOffset", &H132, 1},
            {"btnGetVoltGainPos", "txtGetVoltGainPos", "btnSetVoltGainPos", "txtSetVoltGainPos", &H133, 1},
            {"btnGetVoltGainNeg", "txtGetVoltGainNeg", "btnSetVoltGainNeg", "txtSetVoltGainNeg", &H134, 1},
            {"btnGetCurrentGain", "txtGetCurrentGain", "btnSetCurrentGain", "txtSetCurrentGain", &H135, 1},
            {"btnGetVCSEL", "txtGetVCSEL", "btnSetVCSEL", "txtSetVCSEL", &H138, 1},
            {"btnGetPwr1A", "txtGetTrimA", "btnSetPwr1A", "txtSetTrimA", &H144, 1},
            {"btnGetTrimB", "txtGetTrimB", "btnSetTrimB", "txtSetTrimB", &H145, 1},
            {"btnGetPowerA", "txtGetPowerA", "btnSetPowerA", "txtSetPowerA", &H146, 1},
            {"btnGetPowerB", "txtGetPowerB", "btnSetPowerB", "txtSetPowerB", &H147, 1},
            {"btnGetGainA", "txtGetGainA", "btnSetGainA", "txtSetGainA", &H140, 1},
            {"btnGetOfsA", "txtGetOfsA", "btnSetOfsA", "txtSetOfsA", &H141, 1},
            {"btnGetGainB", "txtGetGainB", "btnSetGainB", "txtSetGainB", &H142, 1},
            {"btnGetOfsB", "txtGetOfsB", "btnSetOfsB", "txtSetOfsB", &H143, 1}})
        Using w As New Window
            ' Registers &H300 to &H306 hold 100 to 106. The last value, 106, is expected
            ' right-aligned in ten characters on Lines(7).
            For i As Integer = 0 To 6
                Put(w.Device, &H300 + i, 1, 100 + i)
            Next
            w.Click("btnGetADCReadings")
            Assert.Equal("       106", w.Control(Of TextBox)("txtADCReadings").Lines(7))
            Put(w.Device, &H148, 1, 330)
            ' -1200 is stored as the word 64336, so "-12.00V" shows that the window reads &H14C as
            ' signed hundredths, just as 330 gives 3.30V.
            Put(w.Device, &H14C, 1, -1200)
            w.Click("btnGetVolts")
            Assert.Equal("     3.30V", w.Control(Of TextBox)("txtSupplyVoltages").Lines(3))
            Assert.Equal("   -12.00V", w.Control(Of TextBox)("txtSupplyVoltages").Lines(7))
            ' Registers &H130 and &H131 appear side by side on Lines(3) of the min-max box.
            Put(w.Device, &H130, 1, 12)
            Put(w.Device, &H131, 1, 900)
            w.Click("btnMinMax")
            Assert.Equal("   12      900", w.Control(Of TextBox)("txtMinMax").Lines(3))
            ' DAC channel 2 drives the current line; channel 1 with channel 0 at 0 the voltage line.
            Put(w.Device, &H132, 1, 0)
            Put(w.Device, &H133, 1, 176)
            w.Type("txtDACChan0", "0")
            w.Type("txtDACChan1", "3920")
            w.Type("txtDACChan2", "5119")
            w.Type("txtDACChan3", "7")
            For Each Label As String In {"lblDACNEG", "lblDACPOS", "lblDAC2", "lblDAC3"}
                w.Click(Label)
            Next
            Assert.Equal({0, 3920, 5119, 7}, Enumerable.Range(&H330, 4).Select(Function(r) Held(w.Device, r, 1)))
            w.Click("btnGetDACReadings")
            Dim Lines() As String = w.Control(Of TextBox)("txtDACReadings").Lines
            Assert.Equal("     10.000mA", Lines(6))
            Assert.Equal("      10.454V", Lines(7))
            ' With channel 1 at 0, channel 0 drives the negative side through its own gain.
            Put(w.Device, &H330, 1, 3920)
            Put(w.Device, &H331, 1, 0)
            Put(w.Device, &H134, 1, 2224)
            w.Click("btnGetDACReadings")
            Assert.Equal("     -15.680V", w.Control(Of TextBox)("txtDACReadings").Lines(7))
            ' Checking a mode radio button writes its number to &H105 at once.
            w.Control(Of RadioButton)("rbMode2").Checked = True
            Assert.Equal(2, Held(w.Device, &H105, 1))
            w.Control(Of RadioButton)("rbMode0").Checked = True
            Assert.Equal(0, Held(w.Device, &H105, 1))
        End Using
    End Sub

    <Fact>
    Public Sub RefreshListReadsEveryReadableRegisterIntoTheGrid()
        Using w As New Window
            ' 70001 exceeds one word, so the grid must join &H201 and &H202. Command rows such as
            ' FC51_DeviceReset have no value to read and show ?.
            Put(w.Device, &H201, 2, 70001)
            Put(w.Device, &H400, 1, &H4D52)
            w.Click("btnRefreshList")
            Dim Rows = w.Control(Of DataGridView)("DataGridView1").Rows.Cast(Of DataGridViewRow)
            Dim Shown = Function(Name As String) CStr(Rows.First(Function(r) CStr(r.Cells("Cmd").Value) = Name).Cells("Value").Value)
            Assert.Equal("70001", Shown("R201_VoltageScale"))
            Assert.Equal("MR", Shown("R400_DeviceName"))
            Assert.Equal("235", Shown("R104_DevAddr"))
            Assert.Equal("?", Shown("FC51_DeviceReset"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveParametersWritesTheUsersReadWriteRegisters()
        ' A fresh GUID name keeps one run from reading an older file, and the path is handed to
        ' Window.Answer before the click that saves.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString & ".PAR")
        Using w As New Window
            Put(w.Device, &H208, 1, 2)
            Window.Answer(Path)
            w.Click("btnsaveParams")
        End Using
        Dim Lines() As String = File.ReadAllLines(Path)
        ' Each saved line holds the register in &H form, the value padded to six characters and
        ' the row name. The file ends with the "<end> " marker.
        Assert.Contains("&H208,     2,  R208_ResetMode", Lines)
        Assert.Equal("<end> ", Lines.Last())
        ' Read-only rows and those that are not the user's stay out.
        Assert.DoesNotContain(Lines, Function(l) l.Contains("R000_Status") OrElse l.Contains("R105_OperatingMode"))
    End Sub

    <Fact>
    Public Sub LoadParametersWritesEachListedValueAfterTheBeginMarker()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString & ".PAR")
        ' Lines before "<BEGIN> " are skipped, so &H203 stays 0. A value that is not a number (x)
        ' leaves &H216 at 8, and a line with no name field leaves &H214 at 0. The register &H777,
        ' which is not in the list, is not written, and the two-register &H209 receives all of
        ' 100000.
        File.WriteAllLines(Path, {"&H203,9,before the marker", "<BEGIN> ", "&H208,     5,  R208_ResetMode", "&H216,x,  R216_SpeedFilter",
                                  "&H214,3", "&H209,100000,  R209_PresetValue", "&H777,4,  no such register", "&H20B,1,  R20B_TurnDirection", "<end> "})
        Using w As New Window
            Put(w.Device, &H203, 1, 0)
            Put(w.Device, &H216, 1, 8)
            Put(w.Device, &H214, 1, 0)
            Window.Answer(Path)
            w.Click("btnGetParams")
            Assert.Equal({5, 1, 100000, 0, 8, 0}, {Held(w.Device, &H208, 1), Held(w.Device, &H20B, 1), Held(w.Device, &H209, 2), Held(w.Device, &H203, 1), Held(w.Device, &H216, 1), Held(w.Device, &H214, 1)})
            Assert.Equal(0, Held(w.Device, &H777, 1))
        End Using
    End Sub

    <Fact>
    Public Sub DiagnosticReportListsTheSettingsAndStatusCountsWithoutCommandRows()
        ' The report is expected to start with its title line, then list registers as &H address,
        ' name, dots and value, and status counts as number, text and count. The FC5 command rows
        ' are left out.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString & ".TXT")
        Using w As New Window
            Put(w.Device, &H200, 1, 4)
            Put(w.Device, 64, 1, 7)
            Window.Answer(Path)
            w.Click("btnDiarep")
        End Using
        Dim Lines() As String = File.ReadAllLines(Path)
        Assert.Equal("MR302 Diagnostic Report", Lines(0))
        Assert.Contains("   &H200  R200_VoltageMode.................4", Lines)
        Assert.Contains("     257  EEPROM Init...................7", Lines)
        Assert.DoesNotContain(Lines, Function(l) l.Contains("FC5"))
    End Sub

    <Fact>
    Public Sub EveryExchangeShowsItsFramesAndResult()
        Using w As New Window
            Put(w.Device, &H110, 1, 1)
            ' The request EB 03 01 10 00 01 is slave 235 (&HEB), function 3, register &H110 and
            ' count 1. The reply EB 03 02 00 01 is slave, function, two data bytes and the value
            ' 1. Eighteen characters make six bytes, so the CRC stays out of the comparison.
            w.Click("btnGetResolution")
            Assert.Equal("EB 03 01 10 00 01 ", w.Box("txtSendString").Substring(0, 18))
            Assert.StartsWith("EB 03 02 00 01 ", w.Box("txtReceiveStrg"))
            Assert.Equal("OK", w.Box("txtAckNack"))
        End Using
    End Sub

End Class
