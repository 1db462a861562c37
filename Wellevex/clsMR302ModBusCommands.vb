' Drives an MR302 sensing head over Modbus RTU through the WSMBS control. Initport opens the
' serial port; most register properties and command methods then call one Get or Send helper,
' which checks the port, waits on ComActive, moves data through the shared Registers array,
' converts a read into RegValue and RcvString, and ends in ComAnalysis, which raises the traffic
' events and clears ComActive. Since Registers, RcvString, RegValue, Result and RegConv are
' shared, each property takes its value right after its own request. The constructor builds the
' command table that ReadAll and WriteCmd walk and the status list the error registers refresh.
Option Explicit On
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Public Class clsMR302ModBusCommands

    ''' <summary>
    ''' Created on the first InitializePort call and reused afterwards; until then it is Nothing, so
    ''' PortAvailable fails and every helper returns without sending a request.
    ''' </summary>
    Private WithEvents WSMBS1 As WSMBS.WSMBSControl                   'ModBus Object
    Private iComPortName As String       'serial Port
    ''' <summary>
    ''' Used by the parameterless Initport until a caller sets Baudrate or uses the two-argument
    ''' overload.
    ''' </summary>
    Private iBaudrate As Integer = 57600           'Baudrate

    Private Const CRLF = ControlChars.CrLf
    Private ReturndDeviceAddress As Byte
    ''' <summary>
    ''' Outcome of the latest request. Helpers that exit early leave it as the previous call set it,
    ''' which is why IsUnitReady presets it before probing.
    ''' </summary>
    Private Result As WSMBS.Result
    Private Status As Short
    Public AmplitudeLevel As Short
    Public PosRaw As Integer
    Public SpeedRaw As Integer

    Private LastStatus As Short = 0
    ''' <summary>
    ''' Slave address sent with every request; changing DeviceAddress takes effect on the next
    ''' request without reopening the port.
    ''' </summary>
    Private iDeviceAddress As Byte = 235 'Modbus DevAddr

    Private VersionLevel As Double    'Level for EEprom compatibility
    Private DoEventReport As Boolean  'generate register write events if true
    ''' <summary>
    ''' Text of the latest successful read, or "n/a" after a failed one; it starts as Nothing and
    ''' keeps its old text when a helper skips its request.
    ''' </summary>
    Private RcvString As String
    Private TimeExpired As String = "Nothing!"
    Private TrimChars() As Char = New Char() {Chr(13), Chr(10), "<", ">", Chr(32)}
    Public OnTimeout As Boolean       'Reported/Timeout state
    Public ok As Boolean  'Timout/Busy state
    Private iIsConnected As Boolean
    Private iComPortOpen As Boolean
    Public ReportErrors As Boolean = True
    ''' <summary>
    ''' Set by ComAnalysis on any failed request and cleared only by IsUnitReady, so after one
    ''' failure it stays True until the next probe.
    ''' </summary>
    Public Timeout As Boolean = False
    ''' <summary>
    ''' Busy flag: the single-request helpers set it before calling the control and ComAnalysis
    ''' clears it; ComIsBusy polls it before each new request.
    ''' </summary>
    Public ComActive As Boolean = False

    Public Angle As Double
    ''' <summary>
    ''' Filled in a fixed order by InitializeStatus; StatusRefreshList relies on entry x matching
    ''' error register 64 + x.
    ''' </summary>
    Private lstStatus As New List(Of clsStatus)

    Private WithEvents lstCommands As ObservableCollection(Of clsCommands)

    ''' <summary>
    ''' One overlay instance serves every 32-bit conversion, so its fields are overwritten by each
    ''' double read or write.
    ''' </summary>
    Private RegConv As New strucPacket
    Private RegisterValue As String
    ''' <summary>
    ''' Transfer buffer for every request: reads fill it from index 0 and writes send from index 0.
    ''' The 126 slots cover the 125-register limit of a Modbus read.
    ''' </summary>
    Private Registers(0 To 125) As Short
    Private RegValue As Integer
    ''' <summary>
    ''' Receive buffer for GetSingleCoil; its one-coil read fills element 0 only.
    ''' </summary>
    Private CoilState(0 To 7) As Boolean

    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return iIsConnected
        End Get
    End Property

    Public ReadOnly Property ComPortOpen() As Boolean
        Get
            Return iComPortOpen
        End Get
    End Property

    'Events
    Public Event Disconnected()
    Public Event Time_Out(ByVal Source As String)
    Public Event SendString(ByVal SerialStrg As String)
    Public Event ReceiveString(ByVal SerialStrg As String)
    Public Event StatusChanged(ByVal Status As Short)
    ''' <summary>
    ''' Raised after each request with the control's last error text and the numeric Result.
    ''' </summary>
    Public Event AckNack(ByVal AckstrgStrg As String, ByVal Errnum As Integer) 'AckString & Errorcode
    ''' <summary>
    ''' Raised after register writes only while EventReport is True, carrying the register address
    ''' written.
    ''' </summary>
    Public Event ParameterChanged(ByVal RegCmd As Integer)
    Public Event ReadingReady()
    Public Event VoltageScaleChanged(ByVal Scale As Integer)
    Public Event VoltageModeChanged(ByVal Mode As Integer)
    Public Event CurrentScaleChanged(ByVal Scale As Integer)
    Public Event CurrentModeChanged(ByVal Mode As Integer)
    Public Event CalDataWrite(ByVal Page As Integer)

    ''' <summary>
    ''' Returns the collection built in the constructor, not a copy, so ReadAll on it updates the
    ''' rows a bound view shows.
    ''' </summary>
    Public ReadOnly Property ListCommands As ObservableCollection(Of clsCommands)
        Get
            Return lstCommands
        End Get
    End Property

    ''' <summary>
    ''' One row of the command table: address, register count, access mode and the Value text. It
    ''' raises PropertyChanged so bound views refresh when ReadAll stores a reading.
    ''' </summary>
    Public Class clsCommands
        Implements INotifyPropertyChanged

        Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        Private iCmd As String
        Private iRegister As Integer
        Private iRegCount As Integer
        Private iMode As Mode
        Private iUser As Boolean
        Private iTag As Object
        Private iVersion As Integer

        Sub New()
            ' Value shows "?" until a read stores text in it.
            iValue = "?"
        End Sub

        ReadOnly Property Cmd() As String
            Get
                Return iCmd
            End Get
        End Property

        ''' <summary>
        ''' Numeric address used by ReadAll; Register below is the display text.
        ''' </summary>
        Friend ReadOnly Property Regs() As Integer
            Get
                Return iRegister
            End Get
        End Property

        ReadOnly Property Register() As String
            Get
                ' Hex digits padded to three: 260 gives "&H104", 5 gives "&H005", 1024 gives
                ' "&H400"; the padding only affects addresses under &H100.
                Return "&H" & Hex(iRegister).PadLeft(3, "0")
            End Get
        End Property

        ReadOnly Property RegCount() As Integer
            Get
                Return iRegCount
            End Get
        End Property

        ReadOnly Property Access() As Mode
            Get
                Return iMode
            End Get
        End Property

        ReadOnly Property User() As Boolean
            Get
                Return iUser
            End Get
        End Property

        Friend iValue As String
        Public Property Value() As String
            Get
                Return iValue
            End Get
            Set(ByVal value As String)
                iValue = value
                OnPropertyChanged(New PropertyChangedEventArgs("Value"))
            End Set
        End Property

        ''' <summary>
        ''' Lets list controls show the row's current Value text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return iValue
        End Function

        Public Property Version() As Integer
            Get
                Return iVersion
            End Get
            Set(ByVal value As Integer)
                iVersion = value
                OnPropertyChanged(New PropertyChangedEventArgs("Version"))
            End Set
        End Property

        Public Property Tag() As Object
            Get
                Return iTag
            End Get
            Set(ByVal value As Object)
                iTag = value
                OnPropertyChanged(New PropertyChangedEventArgs("Tag"))
            End Set
        End Property


        Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
            RaiseEvent PropertyChanged(Me, e)
        End Sub

        ''' <summary>
        ''' Linear scan returning the first matching row, or Nothing. Addresses 1 and 3 appear twice
        ''' in the built table, as the count and speed rows and again as coil rows, so the earlier
        ''' row wins.
        ''' </summary>
        Public Shared Function FindItem(ByVal Register As Integer, ByRef lstCommands As ObservableCollection(Of clsCommands)) As clsCommands
            Dim i As clsCommands
            For Each i In lstCommands
                If i.Register = Register Then Return i
            Next i
            Return Nothing
        End Function

        ''' <summary>
        ''' ReadAll skips WrtOnly rows and WriteCmd writes only ReadWrite and WrtOnly rows. Special
        ''' marks the error-count row, whose count of 18 neither ReadAll branch handles.
        ''' </summary>
        Public Enum Mode
            ReadWrite = 0
            RdOnly = 1
            WrtOnly = 2
            Special = 3
        End Enum

        'Build the command list for MCR302
        Public Shared Function BuildList() As ObservableCollection(Of clsCommands)
            ' A new collection is built on each call and every row gets version 1000. Row order is
            ' the order in which ReadAll reads.
            Dim lstCmd As New ObservableCollection(Of clsCommands)
            Dim NewCmd As clsCommands
            NewCmd = New clsCommands
            NewCmd.iRegister = 0
            NewCmd.iCmd = MoBs.R000_Status.ToString()
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            NewCmd.Tag = ""
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 1
            NewCmd.iCmd = MoBs.R001_Count.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 2
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 3
            NewCmd.iCmd = MoBs.R003_Speed.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 2
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 64
            NewCmd.iCmd = MoBs.R040_Errors.ToString()
            NewCmd.iMode = Mode.Special
            NewCmd.iUser = True
            ' Eighteen registers, the same count R040_ErrorCounts reads and the number of entries
            ' in the status list.
            NewCmd.iRegCount = 18
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            ' Coil rows store the coil number, 1 to 7, not the &H100x enum value; the enum only
            ' supplies the name text.
            NewCmd.iRegister = &H1
            NewCmd.iCmd = MoBs.FC51_DeviceReset.ToString()
            NewCmd.iMode = Mode.WrtOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = &H2
            NewCmd.iCmd = MoBs.FC52_SaveEEPROM.ToString
            NewCmd.iMode = Mode.WrtOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = &H3
            NewCmd.iCmd = MoBs.FC53_RestoreFromEEPROM.ToString
            NewCmd.iMode = Mode.WrtOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = &H4
            NewCmd.iCmd = MoBs.FC54_RestoreFactory.ToString
            NewCmd.iMode = Mode.WrtOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 5
            NewCmd.iCmd = MoBs.FC55_ClearStatus.ToString
            NewCmd.iMode = Mode.WrtOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 6
            NewCmd.iCmd = MoBs.FC56_ClearErrCount.ToString()
            NewCmd.iMode = Mode.WrtOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 7
            NewCmd.iCmd = MoBs.FC57_ExtPulse.ToString()
            NewCmd.iMode = Mode.WrtOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            ' Rows at 1024 and 1028 are read by ReadAll as four-register text, and WriteCmd never
            ' writes addresses from 1024 up.
            NewCmd.iRegister = 1024
            NewCmd.iCmd = MoBs.R400_DeviceName.ToString()
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 4
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 1028
            NewCmd.iCmd = MoBs.R404_Version.ToString()
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 4
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            ' Read as one 32-bit value, high register first, like the other two-register rows.
            NewCmd.iRegister = 1032
            NewCmd.iCmd = MoBs.R408_SerialNumber.ToString()
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 2
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 260
            NewCmd.iCmd = MoBs.R104_DevAddr.ToString()
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 261
            NewCmd.iCmd = MoBs.R105_OperatingMode.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 272
            NewCmd.iCmd = MoBs.R110_Resolution.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 304
            NewCmd.iCmd = MoBs.R130_MinimumA.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 305
            NewCmd.iCmd = MoBs.R131_MaximumA.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 306
            NewCmd.iCmd = MoBs.R132_VoltOffset.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 307
            NewCmd.iCmd = MoBs.R133_VoltGainPos.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 308
            NewCmd.iCmd = MoBs.R134_VoltGainNeg.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 309
            NewCmd.iCmd = MoBs.R135_CurrentGain.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 310
            NewCmd.iCmd = MoBs.R136_MinimumB.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 311
            NewCmd.iCmd = MoBs.R137_MaximumB.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 312
            NewCmd.iCmd = MoBs.R138_VCSEL_Select.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 313
            NewCmd.iCmd = MoBs.R139_ComSetup.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 317
            NewCmd.iCmd = MoBs.R13D_SerialMode.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 320
            NewCmd.iCmd = MoBs.R140_GainA.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 321
            NewCmd.iCmd = MoBs.R141_OfsA.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 322
            NewCmd.iCmd = MoBs.R142_GainB.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 323
            NewCmd.iCmd = MoBs.R143_OfsB.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 324
            NewCmd.iCmd = MoBs.R144_PWR1A.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 325
            NewCmd.iCmd = MoBs.R145_PWR2A.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 326
            NewCmd.iCmd = MoBs.R146_PWR1B.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 327
            NewCmd.iCmd = MoBs.R147_PWR2B.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 328
            NewCmd.iCmd = MoBs.R148_3p3V.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 329
            NewCmd.iCmd = MoBs.R149_5V.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 330
            NewCmd.iCmd = MoBs.R14A_12V.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 331
            NewCmd.iCmd = MoBs.R14B_24V.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 332
            NewCmd.iCmd = MoBs.R14C_M12V.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 512
            NewCmd.iCmd = MoBs.R200_VoltageMode.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 513
            NewCmd.iCmd = MoBs.R201_VoltageScale.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 2
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 515
            NewCmd.iCmd = MoBs.R203_VoltageFilter.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 516
            NewCmd.iCmd = MoBs.R204_CurrentMode.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 517
            NewCmd.iCmd = MoBs.R205_CurrentScale.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 2
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 519
            NewCmd.iCmd = MoBs.R207_CurrentFilter.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 520
            NewCmd.iCmd = MoBs.R208_ResetMode.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 521
            NewCmd.iCmd = MoBs.R209_PresetValue.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 2
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 523
            NewCmd.iCmd = MoBs.R20B_TurnDirection.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 529
            NewCmd.iCmd = MoBs.R211_Quad_Multiplier.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 532
            NewCmd.iCmd = MoBs.R214_Quad_Voltage.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 533
            NewCmd.iCmd = MoBs.R215_AnalogOutSel.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 534
            NewCmd.iCmd = MoBs.R216_SpeedFilter.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 768
            NewCmd.iCmd = MoBs.R300_ADC_MinA.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 769
            NewCmd.iCmd = MoBs.R301_ADC_MaxA.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 770
            NewCmd.iCmd = MoBs.R302_ADC_MinB.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 771
            NewCmd.iCmd = MoBs.R303_ADC_MaxB.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 816
            NewCmd.iCmd = MoBs.R330_DAC1CHAN1.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 817
            NewCmd.iCmd = MoBs.R331_DAC1CHAN2.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 818
            NewCmd.iCmd = MoBs.R332_DAC1CHAN3.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 819
            NewCmd.iCmd = MoBs.R333_DAC1CHAN4.ToString
            NewCmd.iMode = Mode.ReadWrite
            NewCmd.iUser = False
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            NewCmd = New clsCommands
            NewCmd.iRegister = 820
            NewCmd.iCmd = MoBs.R334_BitField.ToString
            NewCmd.iMode = Mode.RdOnly
            NewCmd.iUser = True
            NewCmd.iRegCount = 1
            NewCmd.iVersion = 1000
            lstCmd.Add(NewCmd)

            Return lstCmd

        End Function

    End Class

    ''' <summary>
    ''' Status entry. The number puts a group in the high byte and an index in the low byte, and
    ''' ErrorCount splits the raw device register into an active flag and a count.
    ''' </summary>
    Public Class clsStatus
        Private iNumber As Short
        Private sDescription As String
        Private iCount As Short
        Private iSeverity As Short
        Private iActive As Boolean
        Private iHasCount As Boolean

        ''' <summary>
        ''' The count starts at 0, so IsActive and HasCount stay False until ErrorCount is set.
        ''' </summary>
        Sub New(ByVal ENumber As Integer, ByVal EDescription As String, ByVal ESeverity As Integer)
            iNumber = CShort(ENumber)
            sDescription = EDescription
            iSeverity = CShort(ESeverity)
            iCount = 0
        End Sub

        ReadOnly Property Number() As Short
            Get
                Return iNumber
            End Get
        End Property

        ReadOnly Property Description() As String
            Get
                Return sDescription
            End Get
        End Property

        ReadOnly Property Severity() As Short
            Get
                Return iSeverity
            End Get
        End Property

        Property ErrorCount() As Short
            Get
                Return iCount
            End Get
            Set(ByVal value As Short)
                iCount = value
                ' Bit 15 marks the error as active and bits 0-14 hold the count. A raw &H8003
                ' (-32765 as Short) gives active with count 3. A raw 5 gives inactive with count
                ' 5. A raw &H8000 gives active with count 0, so HasCount is False.
                If (iCount And &H8000) <> 0 Then
                    iCount = CShort(iCount And &H7FFF)
                    iActive = True
                Else
                    iActive = False
                End If
                If iCount = 0 Then
                    iHasCount = False
                Else : iHasCount = True
                End If
            End Set
        End Property

        ReadOnly Property IsActive() As Boolean
            Get
                Return iActive
            End Get
        End Property

        ReadOnly Property HasCount() As Boolean
            Get
                Return iHasCount
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Builds the status list and the command table only. No port is opened, so Initport must run
    ''' before any register property or command sends anything.
    ''' </summary>
    Public Sub New()
        InitializeStatus()
        lstCommands = clsCommands.BuildList()
    End Sub


    ''' InitializeStatus
    ''' Build the status list for this object.
    ''' ****************
    Private Sub InitializeStatus()

        ' Meg holds the group in the high byte and is Or'ed with the index: &H100 Or &H2 gives
        ' &H102, "EEPROM Checksum". Keep the add order, because StatusRefreshList assigns register
        ' 64 + x to entry x by position. Group &H300 starts at index 2.
        Dim Meg As Short
        Meg = &H100S

        lstStatus.Add(New clsStatus(&H1S Or Meg, "EEPROM Init", 0))
        lstStatus.Add(New clsStatus(&H2S Or Meg, "EEPROM Checksum", 0))
        lstStatus.Add(New clsStatus(&H3S Or Meg, "EEPROM CS Low Bank", 0))
        lstStatus.Add(New clsStatus(&H4S Or Meg, "EEPROM CS High Bank", 0))
        lstStatus.Add(New clsStatus(&H5S Or Meg, "EEPROM Bad Value", 0))

        Meg = &H200S
        lstStatus.Add(New clsStatus(&H1S Or Meg, "Bad Hardware", 0))
        lstStatus.Add(New clsStatus(&H2S Or Meg, "Voltage 3.3V", 0))
        lstStatus.Add(New clsStatus(&H3S Or Meg, "Voltage 5V", 0))

        Meg = &H300S
        lstStatus.Add(New clsStatus(&H2S Or Meg, "Sensor Disconnect", 0))
        lstStatus.Add(New clsStatus(&H3S Or Meg, "Sensor Low Power", 0))
        lstStatus.Add(New clsStatus(&H4S Or Meg, "Sensor High Power", 0))
        lstStatus.Add(New clsStatus(&H5S Or Meg, "Cal Ops", 0))

        Meg = &H400S
        lstStatus.Add(New clsStatus(&H1S Or Meg, "CMD Unknown Function", 0))
        lstStatus.Add(New clsStatus(&H2S Or Meg, "CMD Unknown Register", 0))
        lstStatus.Add(New clsStatus(&H3S Or Meg, "CMD Wrong Register Count", 0))
        lstStatus.Add(New clsStatus(&H4S Or Meg, "CMD Wrong Device Addr", 0))
        lstStatus.Add(New clsStatus(&H5S Or Meg, "CMD Wrong Value", 0))
        lstStatus.Add(New clsStatus(&H6S Or Meg, "CMD Checksum", 0))

    End Sub

    Public ReadOnly Property StatusList() As List(Of clsStatus)
        Get
            Return lstStatus
        End Get
    End Property


    ' RegCount
    ' Update Errorcouts in list
    Private Sub StatusRefreshList(ByVal Regsiters() As Short, ByVal NumRegs As Short)
        ' Copies the shared Registers array, which is what R040_ErrorCounts passes, into
        ' ErrorCount of entries 0 to NumRegs - 1. NumRegs must not exceed the 18 entries.
        Dim x As Int32
        For x = 0 To NumRegs - 1
            lstStatus.Item(x).ErrorCount = Registers(x)
        Next x
    End Sub

    ''' StatusGetDescription
    ''' Get Description for Error Number given
    Default Public ReadOnly Property StatusGetDescription(ByVal ErrNum As Short) As String
        Get
            ' Default property, so obj(&H401) returns "CMD Unknown Function"; a number not in the
            ' list returns an empty string.
            Dim i As clsStatus
            For Each i In lstStatus
                If ErrNum = i.Number Then Return i.Description
            Next i
            Return ""
        End Get
    End Property

    ''' Initialize Port
    ''' Call WSMBS.Close if already open, then initialize
    Private Sub InitializePort()

        ' An existing control is closed and reused, so calling Initport again switches the port or
        ' the baud rate.
        If WSMBS1 Is Nothing Then
            WSMBS1 = New WSMBS.WSMBSControl
        Else : WSMBS1.Close()
        End If
        WSMBS1.BaudRate = iBaudrate
        WSMBS1.PortName = iComPortName
        ' RTU framing with no parity and one stop bit; these settings are applied before Open.
        WSMBS1.Mode = WSMBS.Mode.RTU
        WSMBS1.Parity = WSMBS.Parity.NONE
        WSMBS1.ResponseTimeout = 200
        WSMBS1.StopBits = 1
        WSMBS1.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
        Result = WSMBS1.Open()
        ' RTS and DTR are raised after Open whatever its Result.
        WSMBS1.RTSEnable = True
        WSMBS1.DTREnable = True
        ' Only ComPortOpen reflects Open; IsConnected keeps its value until IsUnitReady probes the
        ' device.
        If Result <> WSMBS.Result.Ok Then
            iComPortOpen = False
        Else : iComPortOpen = True
        End If
    End Sub

    ' Re-iIitialize port with data that has been set up already.
    Public Sub Initport()
        ' Reopens with the ComPortName and Baudrate already set.
        InitializePort()
    End Sub

    Public Sub Initport(ByVal PortName As String, ByVal Baudrate As Integer)
        iComPortName = PortName
        iBaudrate = Baudrate
        InitializePort()
    End Sub

    Public Sub Close()
        Try
            ' IsConnected is cleared first so it reads False even when Close throws, for instance
            ' before any Initport has created the control. ComPortOpen is left unchanged.
            iIsConnected = False
            WSMBS1.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SwitchPort()
        Close()
    End Sub

    Public Property DeviceAddress() As Byte
        Get
            Return iDeviceAddress
        End Get
        Set(ByVal value As Byte)
            iDeviceAddress = value
        End Set
    End Property

    Public Property ComPortName() As String
        Get
            Return iComPortName
        End Get
        Set(ByVal value As String)
            iComPortName = value
        End Set
    End Property

    Public Property Baudrate() As Integer
        Get
            Return iBaudrate
        End Get
        Set(ByVal value As Integer)
            iBaudrate = value
        End Set
    End Property

    Public Property EventReport() As Boolean
        Get
            Return DoEventReport
        End Get
        Set(ByVal value As Boolean)
            DoEventReport = value
        End Set
    End Property


    ' Set Time limit so we can detect if there is a device at the 
    ' PortName and Devaddr set up already.
    Public Function IsUnitReady() As Boolean
        ' Clears the sticky Timeout flag so it reflects only this probe.
        Timeout = False
        ' A probe skipped because the port is missing or busy leaves this failure in place.
        Result = WSMBS.Result.Timeout
        GetSingleRegister(MoBs.R000_Status)
        ' Connected means the status register read succeeded at the current DeviceAddress.
        iIsConnected = (Me.Result = WSMBS.Result.Ok)
        Return iIsConnected
    End Function

    ' use the Timer for display of results
    Public Sub R001_AngleAsync()
        ' Makes two blocking reads despite the name. TryParse sets its target to 0 when the text
        ' is not a whole number, so a failed read ("n/a") sets Angle and Status to 0, and that
        ' raises StatusChanged when the last status differed.
        Integer.TryParse(Me.R001_Count, Me.Angle)
        Integer.TryParse(Me.R000_SystemStatus, Status)
        If Status <> LastStatus Then
            RaiseEvent StatusChanged(Status)
        End If
        LastStatus = Status
    End Sub

    ''' <summary>
    ''' Status as last stored by the polling methods; no request is sent.
    ''' </summary>
    Public ReadOnly Property Sys_Stat() As Integer
        Get
            Return Status
        End Get
    End Property

    Public ReadOnly Property Sys_Level() As Integer
        Get
            Return AmplitudeLevel
        End Get
    End Property

    Public Property R001_Count() As String
        Get
            ' Registers 1 and 2 joined into one 32-bit value, with register 1 as the high word.
            GetDoubleRegister(MoBs.R001_Count)
            Return RcvString
        End Get
        Set(ByVal value As String)
            ' Val then Int turns the text into a whole number: "12.7" sends 12, "-2.5" sends -3,
            ' "abc" sends 0, and "15 turns" keeps its leading 15.
            SendDoubleRegister(MoBs.R001_Count, CInt(Int(Val(value))))
        End Set
    End Property

    ''' <summary>
    ''' Device value in hundredths, e.g. 12345 gives "123.45". A failed read gives "n/a".
    ''' </summary>
    Public ReadOnly Property R003_Speed() As String
        Get
            GetDoubleRegister(MoBs.R003_Speed)
            If Result <> WSMBS.Result.Ok Then Return RcvString
            Return (RegValue / 100.0#).ToString("0.00")
        End Get

    End Property


    Public Sub R000_Stat_Angle_Lvl_Async()
        ' One request for registers 0 to 2 through GetMultiRegister. That helper neither waits on
        ' ComActive nor sets RcvString or Timeout, and the fields are taken from Registers
        ' whatever Result is.
        GetMultiRegister(MoBs.R000_Status, 3)
        Status = Registers(0)
        ' Angle receives register 1 alone, the high word of the 32-bit count that R001_Count
        ' reads.
        Angle = Registers(1)
        AmplitudeLevel = Registers(2)

        ' StatusChanged fires only when the status differs from the previous poll. LastStatus
        ' starts at 0, so a first nonzero status raises it.
        If Status <> LastStatus Then
            RaiseEvent StatusChanged(Status)
        End If
        LastStatus = Status
    End Sub

    Public Sub R000_Stat_Pos_Speed_Async()
        ' Reads five registers: status, then position and speed, each as high word then low word.
        ' Registers 1 and 2 holding 0 and 1500 give PosRaw 1500; holding 1 and 0 they give 65536.
        ' Unlike R000_Stat_Angle_Lvl_Async, this neither raises StatusChanged nor updates
        ' LastStatus.
        GetMultiRegister(MoBs.R000_Status, 5)
        Status = Registers(0)
        RegConv.R0 = Registers(1)
        RegConv.R1 = Registers(2)
        PosRaw = RegConv.Count
        RegConv.R0 = Registers(3)
        RegConv.R1 = Registers(4)
        SpeedRaw = RegConv.Count
    End Sub

    ''' <summary>
    ''' Reads all 18 error registers from 64 and refreshes the 18 status entries.
    ''' </summary>
    Public Sub R040_ErrorCounts()
        GetMultiRegister(MoBs.R040_Errors, 18)
        StatusRefreshList(Registers, 18)
    End Sub

#Region " Get RCV string "
    Public Property R200_VoltMode() As String
        Get
            GetSingleRegister(MoBs.R200_VoltageMode)
            ' The event carries the raw Registers(0) of this read and is raised whether or not the
            ' read succeeded.
            RaiseEvent VoltageModeChanged(Registers(0))
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R200_VoltageMode, CShort(Int(Val(value))))
            ' The event carries the requested value and is raised whatever the write's Result.
            RaiseEvent VoltageModeChanged(CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R201_VoltScale() As String
        Get
            GetDoubleRegister(MoBs.R201_VoltageScale)
            ' After a failed read RcvString is "n/a", which Val turns into 0, so listeners get 0.
            RaiseEvent VoltageScaleChanged(CInt(Int(Val(RcvString))))
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R201_VoltageScale, CInt(Int(Val(value))))
            RaiseEvent VoltageScaleChanged(CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R203_VoltageFilter() As String
        Get
            GetSingleRegister(MoBs.R203_VoltageFilter)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R203_VoltageFilter, CShort(Int(Val(value))))
        End Set
    End Property

    Public Property R204_CurrentMode() As String
        Get
            GetSingleRegister(MoBs.R204_CurrentMode)
            RaiseEvent CurrentModeChanged(Registers(0))
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R204_CurrentMode, CShort(Int(Val(value))))
            RaiseEvent CurrentModeChanged(CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R205_CurrentScale() As String
        Get
            GetDoubleRegister(MoBs.R205_CurrentScale)
            RaiseEvent CurrentScaleChanged(CInt(Int(Val(RcvString))))
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R205_CurrentScale, CInt(Int(Val(value))))
            RaiseEvent CurrentScaleChanged(CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R207_CurrentFilter() As String
        Get
            GetSingleRegister(MoBs.R207_CurrentFilter)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R207_CurrentFilter, CShort(Int(Val(value))))
        End Set
    End Property

    Public Property R208_Reset_Mode() As Integer
        Get
            GetSingleRegister(MoBs.R208_ResetMode)
            ' Returns the raw signed register. Unlike the RcvString getters, it gives no "n/a"
            ' after a failed read, only what Registers(0) holds.
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R208_ResetMode, CShort(value))
        End Set
    End Property

    Public Property R209_PresetValue() As String
        Get
            GetDoubleRegister(MoBs.R209_PresetValue)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R209_PresetValue, CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R20B_Direction() As Integer
        Get
            GetSingleRegister(MoBs.R20B_TurnDirection)
            ' Clamps to 0 or 1 inside Registers(0) itself: a read of 5 returns 1 and a read of -3
            ' returns 0.
            If Registers(0) > 1 Then Registers(0) = 1
            If Registers(0) < 0 Then Registers(0) = 0
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R20B_TurnDirection, CShort(value))
        End Set
    End Property

    Public Property R211_Quadrature_Multiplier() As Integer
        Get
            GetSingleRegister(MoBs.R211_Quad_Multiplier)
            ' Same 0-or-1 clamp as R20B_Direction.
            If Registers(0) > 1 Then Registers(0) = 1
            If Registers(0) < 0 Then Registers(0) = 0
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R211_Quad_Multiplier, CShort(value))
        End Set
    End Property

    Public Property R212_Reset_On_Count() As String
        Get
            GetDoubleRegister(MoBs.R212_Reset_Count)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R212_Reset_Count, CInt(Int(Val(value))))
        End Set
    End Property


    Public Property R214_Quad_Voltage() As Integer
        Get
            GetSingleRegister(MoBs.R214_Quad_Voltage)
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R214_Quad_Voltage, CShort(value))
        End Set
    End Property

    Public Property R215_AnalogOutputSelect() As Integer
        Get
            GetSingleRegister(MoBs.R215_AnalogOutSel)
            If Registers(0) > 1 Then Registers(0) = 1
            If Registers(0) < 0 Then Registers(0) = 0
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R215_AnalogOutSel, CShort(value))
        End Set
    End Property

    Public Property R216_SpeedFilter() As Integer
        Get
            GetSingleRegister(MoBs.R216_SpeedFilter)
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R216_SpeedFilter, CShort(value))
        End Set
    End Property

    Public Property R230_SetPoint1_ON() As String
        Get
            GetDoubleRegister(MoBs.R230_SetPoint1ON)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R230_SetPoint1ON, CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R232_SetPoint1_OFF() As String
        Get
            GetDoubleRegister(MoBs.R232_SetPoint1OFF)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R232_SetPoint1OFF, CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R234_SetPoint2_ON() As String
        Get
            GetDoubleRegister(MoBs.R234_SetPoint2ON)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R234_SetPoint2ON, CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R236_SetPoint2_OFF() As String
        Get
            GetDoubleRegister(MoBs.R236_SetPoint2OFF)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendDoubleRegister(MoBs.R236_SetPoint2OFF, CInt(Int(Val(value))))
        End Set
    End Property

    Public Property R237_SetPulswidth() As String
        Get
            GetSingleRegister(MoBs.R237_SetPulseWidth)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R237_SetPulseWidth, CShort(Int(Val(value))))
        End Set
    End Property

    ''' <summary>
    ''' Converts the whole register: 0 gives False and any other number True. The Reg334Mask bits
    ''' are not separated here. A failed read gives False.
    ''' </summary>
    Public ReadOnly Property R334_EEBitFields() As Boolean
        Get
            GetSingleRegister(MoBs.R334_BitField)
            Return Val(RcvString) <> 0
        End Get
    End Property

    Public Property R238_SetTalker() As Integer
        Get
            GetSingleRegister(MoBs.R238_SetTalker)
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R238_SetTalker, CShort(value))
        End Set
    End Property

    Public Property R104_DevAddress() As String
        Get
            GetSingleRegister(MoBs.R104_DevAddr)
            Return RcvString
        End Get
        Set(ByVal value As String)
            ' Writes the device's own address register. The DeviceAddress property is not changed,
            ' so later requests still go to the old address until it is set too.
            SendSingleRegister(MoBs.R104_DevAddr, CShort(Int(Val(value))))
        End Set
    End Property

    Public Sub R105_SetNormalMode()
        ' Writes OpMode.NORMAL (0) to register &H105; the CAL, ENG and RAW methods below write 1,
        ' 2 and 3.
        SendSingleRegister(MoBs.R105_OperatingMode, CShort(OpMode.NORMAL))
    End Sub

    Public Sub R105_SetCalMode()
        SendSingleRegister(MoBs.R105_OperatingMode, CShort(OpMode.CAL))
    End Sub

    Public Sub R105_SetDdebugMode()
        SendSingleRegister(MoBs.R105_OperatingMode, CShort(OpMode.ENG))
    End Sub

    Public Sub R105_SetRAWOutMode()
        SendSingleRegister(MoBs.R105_OperatingMode, CShort(OpMode.RAW))
    End Sub

    Public Sub FC51_DeviceReset()
        ' Switches coil 1 on; each coil method passes only the low number of its FC enum member.
        ' None reads anything back, but ComAnalysis still sets Timeout and "n/a" when the write
        ' fails.
        SendSingleCoil(&H1, True)
    End Sub

    Public Sub FC52_SaveEEPROM()
        SendSingleCoil(&H2, True)
    End Sub

    Public Sub FC53_RestoreEEPROM()
        SendSingleCoil(&H3, True)
    End Sub

    Public Sub FC54_RestoreFactoyValues()
        SendSingleCoil(&H4, True)
    End Sub

    Public Sub FC55_ClearStatus()
        SendSingleCoil(&H5, True)
    End Sub

    Public Sub FC56_ClearErrorCount()
        SendSingleCoil(&H6, True)
    End Sub

    Public Sub FC57_ExtPulse()
        SendSingleCoil(&H7, True)
    End Sub

    Public ReadOnly Property R000_SystemStatus() As String
        Get
            GetSingleRegister(MoBs.R000_Status)
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property R400_DeviceName() As String
        Get
            GetTextRegister(MoBs.R400_DeviceName)
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property R404_Version() As String
        Get
            GetTextRegister(MoBs.R404_Version)
            Return RcvString
        End Get
    End Property

    Public Property R408_SerialNumber() As String
        Get
            GetDoubleRegister(MoBs.R408_SerialNumber)
            Return RcvString
        End Get
        Set(ByVal value As String)
            ' Text over nine characters is treated as 0. Values under 100000 are sent multiplied
            ' by 256, so "1234" sends 315904, and 100000 or more sends 0. The getter returns the
            ' raw 32-bit value, so reading afterwards shows 315904, not 1234.
            If value.Length > 9 Then value = "0"
            Dim i As Integer
            i = CInt(Val(value))
            If i < 100000 Then
                i = i * 256
            Else : i = 0
            End If
            SendDoubleRegister(MoBs.R408_SerialNumber, i)
        End Set
    End Property

    Public Property R110_Resolution() As String
        Get
            GetSingleRegister(MoBs.R110_Resolution)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R110_Resolution, CShort(Int(Val(value))))
        End Set
    End Property

    Public ReadOnly Property R130_MinimumA() As String
        Get
            GetSingleRegister(MoBs.R130_MinimumA)
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property R131_MaximumA() As String
        Get
            GetSingleRegister(MoBs.R131_MaximumA)
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property R136_MinimumB() As String
        Get
            GetSingleRegister(MoBs.R136_MinimumB)
            Return RcvString
        End Get
    End Property

    Public ReadOnly Property R137_MaximumB() As String
        Get
            GetSingleRegister(MoBs.R137_MaximumB)
            Return RcvString
        End Get
    End Property

    Public Function GetMinMaxCHA(ByVal Index As Integer) As String
        ' Index 0 reads &H130 (minimum A) and index 1 reads &H131 (maximum A); larger indexes
        ' continue into the registers that follow.
        GetSingleRegister(MoBs.R130_MinimumA + Index)
        Return RcvString
    End Function

    Public Function GetMinMaxCHB(ByVal Index As Integer) As String
        ' Index 0 reads &H136 and index 1 reads &H137, continuing upward for larger indexes.
        GetSingleRegister(MoBs.R136_MinimumB + Index)
        Return RcvString
    End Function

    Public Property R132_VoltOutOffset() As String
        Get
            GetSingleRegister(MoBs.R132_VoltOffset)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R132_VoltOffset, CShort(Int(Val(value))))
        End Set
    End Property

    Public Property R133_VoltGainPositive() As String
        Get
            GetSingleRegister(MoBs.R133_VoltGainPos)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R133_VoltGainPos, CShort(Int(Val(value))))
        End Set
    End Property

    Public Property R134_VoltGainNegative() As String
        Get
            GetSingleRegister(MoBs.R134_VoltGainNeg)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R134_VoltGainNeg, CShort(Int(Val(value))))
        End Set
    End Property

    Public Property R135_CurrentGain() As String
        Get
            GetSingleRegister(MoBs.R135_CurrentGain)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R135_CurrentGain, CShort(Int(Val(value))))
        End Set
    End Property

    Public Property R138_VCSEL_Select() As String
        Get
            GetSingleRegister(MoBs.R138_VCSEL_Select)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R138_VCSEL_Select, CShort(Int(Val(value))))
        End Set
    End Property

    Public Function ComBaudrateFromByte(ByVal ModComByte As Integer) As Integer
        Dim tempword As Integer
        ' Low nibble clamped to 4: &H83 gives 3 and &H8B gives 4.
        tempword = ModComByte And &HF
        If tempword > 4 Then tempword = 4
        Return tempword
    End Function

    Public Function ComParityFromByte(ByVal ModComByte As Integer) As Integer
        ' Bits 4 and 5 shifted down: &H30 gives 3 and &H91 gives 1.
        Return (ModComByte And &H30) >> 4
    End Function

    Public Function ComStopFromByte(ByVal ModComByte As Integer) As Integer
        ' Bit 7 alone: &H83 gives 1 and &H03 gives 0.
        Return (ModComByte And &H80) >> 7
    End Function

    Public Function ComParsToByte(ByVal Baudrate As Integer) As Integer
        ' Parity and !character length for preset byte
        Dim SetupByte As Integer
        ' Keeps the low nibble of Baudrate and sets bit 7: 3 gives &H83 (131) and 20 gives &H84.
        ' The result is also written to register &H139 before it is returned.
        SetupByte = (Baudrate And &HF) Or &H80
        R139_ComBaudRate = SetupByte
        Return SetupByte
    End Function

    Public Property R139_ComBaudRate() As Integer
        Get
            GetSingleRegister(MoBs.R139_ComSetup)
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R139_ComSetup, CShort(value))
        End Set
    End Property

    Public Property R13D_SerialMode() As Integer
        Get
            GetSingleRegister(MoBs.R13D_SerialMode)
            If Registers(0) > 1 Then Registers(0) = 1
            If Registers(0) < 0 Then Registers(0) = 0
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R13D_SerialMode, CShort(value))
        End Set
    End Property

    Public Property R13E_SSIMode() As Integer
        Get
            GetSingleRegister(MoBs.R13E_SSIMode)
            If Registers(0) > 1 Then Registers(0) = 1
            If Registers(0) < 0 Then Registers(0) = 0
            Return Registers(0)
        End Get
        Set(ByVal value As Integer)
            SendSingleRegister(MoBs.R13E_SSIMode, CShort(value))
        End Set
    End Property

    Public Property R140_GainA() As String
        Get
            GetSingleRegister(MoBs.R140_GainA)
            Return RcvString
        End Get
        Set(ByVal value As String)
            ' CShort converts the text directly. Non-numeric text throws InvalidCastException and
            ' values outside -32768 to 32767 throw OverflowException, where the Val-based setters
            ' send 0. Fractions round to even, so "12.5" sends 12 and "13.5" sends 14.
            SendSingleRegister(MoBs.R140_GainA, CShort(value))
        End Set
    End Property

    Public Property R141_OfsA() As String
        Get
            GetSingleRegister(MoBs.R141_OfsA)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R141_OfsA, CShort(value))
        End Set
    End Property

    Public Property R142_GainB() As String
        Get
            GetSingleRegister(MoBs.R142_GainB)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R142_GainB, CShort(value))
        End Set
    End Property

    Public Property R143_OfsB() As String
        Get
            GetSingleRegister(MoBs.R143_OfsB)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R143_OfsB, CShort(value))
        End Set
    End Property


    Public Property R144_PWR1A() As String
        Get
            GetSingleRegister(MoBs.R144_PWR1A)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R144_PWR1A, CShort(value))
        End Set
    End Property

    Public Property R145_PWR2A() As String
        Get
            GetSingleRegister(MoBs.R145_PWR2A)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R145_PWR2A, CShort(value))
        End Set
    End Property

    Public Property R146_PWR1B() As String
        Get
            GetSingleRegister(MoBs.R146_PWR1B)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R146_PWR1B, CShort(value))
        End Set
    End Property

    Public Property R147_PWR2B() As String
        Get
            GetSingleRegister(MoBs.R147_PWR2B)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R147_PWR2B, CShort(value))
        End Set
    End Property

    Public Function GetVolts(ByVal CH As Integer) As String
        ' CH 0 to 4 selects &H148 to &H14C. The register holds hundredths, so 330 gives "3.30" and
        ' -1200 gives "-12.00". Registers(0) is formatted even after a failed read.
        GetSingleRegister(MoBs.R148_3p3V + CH)
        Return (Registers(0) / 100.0#).ToString("0.00")
    End Function

    Public ReadOnly Property R148_Get3p3V() As String
        Get
            ' Same as GetVolts(0); the four getters below match GetVolts(1) to GetVolts(4).
            GetSingleRegister(MoBs.R148_3p3V)
            Return (Registers(0) / 100.0#).ToString("0.00")
        End Get
    End Property

    Public ReadOnly Property R149_Get5V() As String
        Get
            GetSingleRegister(MoBs.R149_5V)
            Return (Registers(0) / 100.0#).ToString("0.00")
        End Get
    End Property

    Public ReadOnly Property R14A_Get12V() As String
        Get
            GetSingleRegister(MoBs.R14A_12V)
            Return (Registers(0) / 100.0#).ToString("0.00")
        End Get
    End Property

    Public ReadOnly Property R14B_Get24V() As String
        Get
            GetSingleRegister(MoBs.R14B_24V)
            Return (Registers(0) / 100.0#).ToString("0.00")
        End Get
    End Property

    Public ReadOnly Property R14C_GetMinus12V() As String
        Get
            GetSingleRegister(MoBs.R14C_M12V)
            Return (Registers(0) / 100.0#).ToString("0.00")
        End Get
    End Property

    Public Function R300_ADCRead(ByVal Channel As Integer) As Integer
        ' Channel 0 to 3 reads &H300 to &H303; the method pauses 2 ms after the read before
        ' returning.
        GetSingleRegister(MoBs.R300_ADC_MinA + Channel)
        System.Threading.Thread.Sleep(2)
        Return Registers(0)
    End Function

    Public Function R300_ADCReadAll() As Integer()
        Dim p As Integer
        ' Seven slots, 0 to 6, read from &H300 to &H306 with one request each and a 1 ms pause
        ' between them.
        Dim ADCVals(6) As Integer
        For p = 0 To 6
            GetSingleRegister(MoBs.R300_ADC_MinA + p)
            ADCVals(p) = Registers(0)
            System.Threading.Thread.Sleep(1)
        Next p
        Return ADCVals
    End Function

    ReadOnly Property R330_DACRead(ByVal Channel As String) As String
        Get
            Dim x As Integer
            ' Channel is text added to the enum value. VB converts numeric text, so "2" reads
            ' &H332, while non-numeric text throws.
            x = MoBs.R330_DAC1CHAN1 + Channel
            GetSingleRegister(x)
            System.Threading.Thread.Sleep(2)
            Return RcvString
        End Get
    End Property

    WriteOnly Property R330_DACWrite(ByVal Channel As String) As String
        Set(ByVal value As String)
            Dim x As Integer
            ' Channel is converted as in R330_DACRead, and CShort(value) throws on non-numeric
            ' text.
            x = MoBs.R330_DAC1CHAN1 + Channel
            SendSingleRegister(x, CShort(value))
            System.Threading.Thread.Sleep(1)
        End Set
    End Property

    Public Property R105_OperatingMode() As String
        Get
            GetSingleRegister(MoBs.R105_OperatingMode)
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R105_OperatingMode, CShort(value))
        End Set
    End Property

    Public Property R999_BadStuff(ByVal Bad As Integer) As String
        Get
            ' Each case sends a request the command table doesn't list: 0 reads register &H999, 1
            ' reads two registers from 0 as one 32-bit value, and 2 writes coil &H1009. The getter
            ' returns RcvString, which is "n/a" after a failed request; any other Bad returns the
            ' previous text.
            Select Case Bad
                Case 0
                    GetSingleRegister(MoBs.R999_BadReg)
                Case 1
                    GetDoubleRegister(MoBs.R000_Status)
                Case 2
                    SendSingleCoil(MoBs.FC59_UnknownFunction, True)
            End Select
            Return RcvString
        End Get
        Set(ByVal value As String)
            SendSingleRegister(MoBs.R999_BadReg, CShort(value))
        End Set
    End Property

#End Region

#Region " Handle disconnect, timeout, send, rec "
    Private Sub AccessError(ByVal ex As Exception)
        ' Runs when the control throws during a request. Disconnected is always raised, but
        ' IsConnected is cleared only when no control exists. Result keeps its previous value, and
        ' ComAnalysis then reports that.
        If WSMBS1 Is Nothing Then
            iIsConnected = False
        End If
        RaiseEvent Disconnected()
    End Sub

    Private Sub ReportRegisterWrite(ByVal Register As Integer)
        ' Called right after the write returns and before its Result is checked, so
        ' ParameterChanged can fire for a failed write.
        If DoEventReport Then
            RaiseEvent ParameterChanged(Register)
        End If
    End Sub

    ' Check if Port is OK
    Private Function PortAvailable() As Boolean
        ' Does port exist ?
        Dim Available As Boolean = True
        Try
            ' Reading PortName throws when the control is Nothing, which marks the port
            ' unavailable. On success the property setter copies the control's port name into
            ' iComPortName.
            ComPortName = WSMBS1.PortName
        Catch ex As Exception
            Available = False
        End Try
        Return Available
    End Function

    '******
    ' Before issuing a new command make sure the last command has finished
    '******
    Private Function ComIsBusy() As Boolean
        Dim x As Int32
        ' Polls every 5 ms, up to 100 times, about half a second. A flag still set at the end
        ' leaves x at 100 and reports busy, and so does a flag that clears after 96 to 99 polls. A
        ' flag that clears after 50 polls reports free.
        While ComActive And x < 100
            x = x + 1
            Threading.Thread.Sleep(5)
        End While
        If x > 95 Then Return True
        Return False
    End Function

    Private Sub GetTextRegister(ByVal RegAddress As UShort)
        If Not PortAvailable() Then Exit Sub
        ' Eight bytes, two per register, high byte first.
        Dim rbyte() As Byte = New Byte(7) {}
        Dim rchar() As Char = New Char(7) {}
        If ComIsBusy() Then Exit Sub
        ComActive = True
        Try
            ' Four registers give up to eight characters.
            Result = WSMBS1.ReadHoldingRegisters(DeviceAddress, RegAddress, 4, Registers)
        Catch ex As Exception
            AccessError(ex)
        End Try
        ' On failure no text is built here, and ComAnalysis sets RcvString to "n/a".
        If Result = WSMBS.Result.Ok Then
            Dim x As Int32
            For x = 0 To 3
                ' Register &H4D52 becomes bytes &H4D and &H52, giving "MR". Each byte maps to the
                ' character with the same code.
                rbyte(x * 2) = CByte(Registers(x) \ 256)
                rbyte(x * 2 + 1) = CByte(Registers(x) Mod 256)
            Next x
            RegisterValue = ""
            For x = 0 To 7
                RegisterValue &= Convert.ToChar(rbyte(x))
            Next x
            ' Only trailing zero bytes are removed, so a six-letter name padded with two zeros
            ' comes back as six letters.
            RcvString = RegisterValue.TrimEnd(vbNullChar)
        End If
        ComAnalysis(Result)
    End Sub

    Private Sub GetDoubleRegister(ByVal RegAddress As UShort)
        If Not PortAvailable() Then Exit Sub
        If ComIsBusy() Then Exit Sub
        ComActive = True
        Try
            ' Two registers, the first taken as the high word.
            Result = WSMBS1.ReadHoldingRegisters(DeviceAddress, RegAddress, 2, Registers)
        Catch ex As Exception
            AccessError(ex)
        End Try
        If Result = WSMBS.Result.Ok Then
            ' Through the RegConv overlay, registers (0, 500) give 500 and (1, 0) give 65536.
            RegConv.R0 = Registers(0)
            RegConv.R1 = Registers(1)
            RegValue = RegConv.Count
            RcvString = RegValue.ToString
        End If
        ComAnalysis(Result)
    End Sub

    Private Sub GetSingleRegister(ByVal RegAddress As UShort)
        If Not PortAvailable() Then Exit Sub
        If ComIsBusy() Then Exit Sub
        ComActive = True
        Try
            Result = WSMBS1.ReadHoldingRegisters(DeviceAddress, RegAddress, 1, Registers)
        Catch ex As Exception
            AccessError(ex)
        End Try
        If Result = WSMBS.Result.Ok Then
            ' The register is signed: &HFFFF arrives as -1 and is reported as "-1".
            RegValue = Convert.ToInt32(Registers(0))
            RcvString = RegValue.ToString
        End If
        ComAnalysis(Result)
    End Sub

    Private Sub SendSingleRegister(ByVal RegAddress As UShort, ByVal value As Short)
        If Not PortAvailable() Then Exit Sub
        If ComIsBusy() Then Exit Sub
        ComActive = True
        ' The value travels in Registers(0), overwriting the last read there, and is sent with
        ' Write Multiple Registers for a single register.
        Registers(0) = value
        Try
            Result = WSMBS1.WriteMultipleRegisters(DeviceAddress, RegAddress, 1, Registers)
            ReportRegisterWrite(RegAddress)
        Catch ex As Exception
            AccessError(ex)
        End Try
        ComAnalysis(Result)
    End Sub

    Private Sub SendDoubleRegister(ByVal RegAddress As UShort, ByVal value As Integer)
        If Not PortAvailable() Then Exit Sub
        If ComIsBusy() Then Exit Sub
        ComActive = True
        ' Splits the value into high then low word, so 65538 sends registers holding 1 and 2,
        ' matching how GetDoubleRegister joins them.
        RegConv.Count = value
        Registers(0) = RegConv.R0
        Registers(1) = RegConv.R1
        Try
            Result = WSMBS1.WriteMultipleRegisters(DeviceAddress, RegAddress, 2, Registers)
            ReportRegisterWrite(RegAddress)
        Catch ex As Exception
            AccessError(ex)
        End Try
        ComAnalysis(Result)
    End Sub

    Private Sub SendSingleCoil(ByVal RegAddress As UShort, ByVal CoilState As Boolean)
        If Not PortAvailable() Then Exit Sub
        If ComIsBusy() Then Exit Sub
        ComActive = True
        Try
            Result = WSMBS1.WriteSingleCoil(DeviceAddress, RegAddress, CoilState)
        Catch ex As Exception
            AccessError(ex)
        End Try
        ComAnalysis(Result)
    End Sub

    Private Sub GetSingleCoil(ByVal RegAddress As UShort)
        If Not PortAvailable() Then Exit Sub
        If ComIsBusy() Then Exit Sub
        ComActive = True
        Try
            ' Reads one coil into CoilState(0).
            Result = WSMBS1.ReadCoils(DeviceAddress, RegAddress, 1, CoilState)
        Catch ex As Exception
            AccessError(ex)
        End Try
        ComAnalysis(Result)
    End Sub

    Private Sub GetMultiRegister(ByVal RegAddress As UShort, ByVal NumberRegisters As UShort)
        If Not PortAvailable() Then Exit Sub
        Try
            ' Counts up to 125 fit Registers. Unlike the single-request helpers, this neither
            ' waits on nor sets ComActive and skips ComAnalysis. RcvString, Timeout and the
            ' SendString and ReceiveString events are untouched, and only AckNack is raised.
            Result = WSMBS1.ReadHoldingRegisters(DeviceAddress, RegAddress, NumberRegisters, Registers)
        Catch ex As Exception
            AccessError(ex)
        End Try
        RaiseEvent AckNack(WSMBS1.GetLastErrorString(), Val(Result))
    End Sub

    Private Sub SendMultiRegister(ByVal RegAddress As UShort, ByVal NumberRegisters As UShort)
        If Not PortAvailable() Then Exit Sub
        If ComIsBusy() Then Exit Sub
        ComActive = True
        Try
            ' Sends Registers(0) to NumberRegisters - 1 as they stand, so the caller must fill
            ' Registers first.
            Result = WSMBS1.WriteMultipleRegisters(DeviceAddress, RegAddress, NumberRegisters, Registers)
        Catch ex As Exception
            AccessError(ex)
        End Try
        ComAnalysis(Result)
    End Sub

    Public Sub ReadAll(ByVal Commands As ObservableCollection(Of clsCommands))
        Dim i As clsCommands
        '   Return values have wrong byte order, 2 bytes need to be reversed !!
        For Each i In Commands
            ' Rows at 1024 and 1028 are read as text, and other readable rows by RegCount 1 or 2.
            ' Rows with any other count, such as the 18-register error row, keep their Value. When
            ' a helper exits early because the port is missing or still busy, RcvString still
            ' holds the previous row's text, and that text is stored.
            If i.Regs = MoBs.R400_DeviceName And Not i.Access = clsCommands.Mode.WrtOnly Then     ' Device Name, 4 ascii  registers
                GetTextRegister(i.Regs)
                i.Value = RcvString
            ElseIf i.Regs = MoBs.R404_Version And Not i.Access = clsCommands.Mode.WrtOnly Then ' Version, 4 ascii  registers
                GetTextRegister(i.Regs)
                i.Value = RcvString
            ElseIf Not i.Access = clsCommands.Mode.WrtOnly Then
                If i.RegCount = 1 Then  ' single read reg
                    GetSingleRegister(i.Regs)
                    i.Value = RcvString
                ElseIf i.RegCount = 2 Then ' double 
                    GetDoubleRegister(i.Regs)
                    i.Value = RcvString
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Only ReadWrite and WrtOnly rows below address 1024 are written, with RegCount choosing a
    ''' single or double write. Value goes through CShort or CInt, which throw on non-numeric text
    ''' such as the initial "?".
    ''' </summary>
    Public Sub WriteCmd(ByVal Cmd As clsCommands)
        ' Register is the "&H..." text. VB's string conversion reads the &H prefix, so "&H104"
        ' compares as 260 and is sent as address 260.
        If Cmd.Access = clsCommands.Mode.ReadWrite Or Cmd.Access = clsCommands.Mode.WrtOnly Then
            If Cmd.Register < 1024 Then
                If Cmd.RegCount = 1 Then
                    SendSingleRegister(CShort(Cmd.Register), CShort(Cmd.Value))
                ElseIf Cmd.RegCount = 2 Then
                    SendDoubleRegister(CShort(Cmd.Register), CInt(Cmd.Value))
                End If
            End If
        End If
    End Sub

    Private Sub ComAnalysis(ByVal Result As WSMBS.Result)
        ' A failed request replaces RcvString with "n/a" and sets Timeout; success leaves Timeout
        ' as it was.
        If Result <> WSMBS.Result.Ok Then
            RcvString = "n/a"
            Timeout = True
        End If
        RaiseEvent AckNack(WSMBS1.GetLastErrorString(), CInt(Val(Result)))
        RaiseEvent SendString(TXString())
        RaiseEvent ReceiveString(RXString())
        ' ComActive is cleared only after the events, so a handler that starts another request
        ' waits in ComIsBusy and then skips it.
        ComActive = False
    End Sub

    Private Function TXString() As String
        Dim TxByte(176) As Byte
        Dim TxBytesCount As Integer
        Dim TxByteIndex As Integer
        Dim BufMax As Integer
        Dim TxRString As String = ""
        TxBytesCount = WSMBS1.GetTxBuffer(TxByte)
        ' BufMax is 11 and the loop includes it, so the first twelve bytes are shown; a read from
        ' address 235 starts "EB 03 ". The count returned by GetTxBuffer does not limit the
        ' output.
        BufMax = Math.Min(TxByte.Length, 11)
        For TxByteIndex = 0 To BufMax
            TxRString &= Hex(TxByte(TxByteIndex)).PadLeft(2, "0"c) & " "
        Next
        Return TxRString
    End Function

    Private Function RXString() As String
        Dim RxByte(14) As Byte
        Dim RxBytesCount As Integer
        Dim RxByteIndex As Integer
        Dim RxRString As String = ""
        RxBytesCount = WSMBS1.GetRxBuffer(RxByte)
        ' All fifteen bytes are formatted whatever count GetRxBuffer returns, each as two hex
        ' digits and a space, e.g. 235 as "EB ".
        For RxByteIndex = 0 To RxByte.Length - 1
            RxRString &= Hex(RxByte(RxByteIndex)).PadLeft(2, "0"c) & " "
        Next
        Return RxRString
    End Function

#End Region

End Class
