''' <summary>
''' Drives a stepper-motor controller over a serial port by building ASCII command strings that
''' start with "/1" and usually end in "R", then sending each one through SendCommand. The
''' constructor opens the port through InitComPort. Init should run before any motion call, because
''' it stores the microstep resolution that Velocity, Acceleration, StepsTurn and the angle
''' conversions all multiply by. SendCommand writes the command plus CR, waits for it to go out,
''' then collects and cleans any reply into RcvString, which GetPosition and GetSmooth return. Every
''' call blocks the calling thread with sleeps, and the Message event reports port problems.
''' </summary>
Public Class clsMotor
    Private ComPort As Int32

    Private WithEvents moRS232 As Rs232

    'Port Objects
    Private miComPort As Integer
    'end Port Objects
    'Control Codes
    Private STX As Char = Chr(&H2)
    Private ETX As Char = Chr(&H3)
    Private EOT As Char = Chr(&H4)
    Private ENQ As Char = Chr(&H5)
    Private ACK As Char = Chr(&H6)
    Private NACK As Char = Chr(&H7)
    Private CR As Char = Chr(&HD)
    Private LF As Char = Chr(&HA)
    Private ESC As Char = Chr(&H1B)
    Private CRLF As String = Chr(&HD) & Chr(&HA)
    'end Control Codes
    'Data Objects
    Dim CmdString As String
    Dim RawRcvString As String
    Dim RcvString As String
    'end Data Objects
    'Timeout Objects
    Dim TrimChars() As Char = {Chr(&HD), Chr(&HA), Chr(&H7E), Chr(&H3E), vbNullChar}
    ''' <summary>
    ''' Reset to False at the start of every SendCommand.
    ''' </summary>
    Public OnTimeout As Boolean
    'end Timeout Objects
    'Error Objects
    Public ok As Boolean 'True after Connected or formitem is inkvalid
    'end Error Objects
    Dim CurrentResolution As Integer
    Dim CurrentAcceleration As Integer
    Dim CurrentVelocity As Integer
    ''' <summary>
    ''' True only when ReceiveStringFromComport found reply bytes within its polling window.
    ''' </summary>
    Dim Cmd_Ok As Boolean
    Private Delegate Sub CommEventUpdate(ByVal source As Rs232, ByVal mask As Rs232.EventMasks)
    Public Event Message(ByVal Msg As String)
    ''' <summary>
    ''' Set by Init to two full turns of steps, so absolute targets stay non-negative for angles
    ''' down to -720 degrees.
    ''' </summary>
    Dim AbsoluteZero As Integer

    Public Sub New(ByVal SerialPort As Integer)
        'Test Port
        If miComPort = SerialPort Then
            RaiseEvent Message("Serialport: " & SerialPort.ToString & " is already initialized!" & vbCrLf & _
            "A Serialport kan only be used once.")
            Exit Sub
        End If
        ComPort = SerialPort
        'Connect COM Port
        Call InitComPort()
    End Sub


    Public Sub Init(ByVal Steps As Integer, ByVal Speed As Integer, ByVal Accel As Integer, ByVal RunCurrent As Integer, ByVal HoldCurrent As Integer)
        Dim CMD As String = String.Empty
        ' Resolution is stored first because Velocity and Acceleration below read it while the
        ' command is built.
        CurrentResolution = Steps    ' 200*32 =>6400 Steps per turn
        CMD &= "/1j" & CStr(Steps)
        CMD &= "V" & Velocity(Speed).ToString
        CMD &= "h" & HoldCurrent.ToString
        CMD &= "m" & RunCurrent.ToString
        CMD &= "L" & Acceleration(Accel).ToString
        CMD &= "R"
        SendCommand(CMD)
        ' At resolution 32 this is 200*32*2 = 12800 steps.
        AbsoluteZero = StepsTurn(CurrentResolution) * 2
    End Sub

    Public Sub MoveUp(ByVal Steps As Integer)
        Dim CMD As String = String.Empty
        CMD &= "/1P" & Steps.ToString & "R"
        SendCommand(CMD)
    End Sub

    Public Sub MoveDown(ByVal Steps As Integer)
        Dim CMD As String = String.Empty
        CMD &= "/1D" & Steps.ToString & "R"
        SendCommand(CMD)
    End Sub

    Public Sub ClearBuffer()
        moRS232.ClearInputBuffer()
    End Sub

    Public Sub Direction(ByVal CW As Boolean)
        Dim CMD As String = String.Empty
        CMD &= "/1F"
        ' CW sends F0. Position sends F1 for non-negative angles.
        If CW = True Then
            CMD &= "0R"
        Else
            CMD &= "1R"
        End If
        SendCommand(CMD)
    End Sub

    Public Sub Run(ByVal Speed As Integer)
        Dim CMD As String = String.Empty
        CMD &= "/1" & "V" & Velocity(Speed).ToString
        CMD &= "P0R"
        SendCommand(CMD)
    End Sub

    Public Sub StopRun()
        Dim CMD As String = String.Empty
        CMD = "/1TR"
        SendCommand(CMD)
    End Sub

    Public Sub Smooth(ByVal V As Integer)
        Dim CMD As String = String.Empty
        CMD = "/1o" & V.ToString & "R"
        SendCommand(CMD)
    End Sub

    Public Sub SetSpeed(ByVal Speed As Integer)
        Dim CMD As String = String.Empty
        CMD = CMD & "/1" & "V" & Velocity(Speed).ToString
        CMD &= "R"
        SendCommand(CMD)
    End Sub

    Public Function GetPosition() As String
        Dim CMD As String = "/1" & "?0" & "R"
        SendCommand(CMD)
        ' Holds the cleaned reply from SendCommand, or an empty string if no bytes arrived while
        ' polling.
        GetPosition = RcvString
    End Function

    Public Function GetSmooth() As String
        Dim CMD As String = "/1" & "?7" & "R"
        SendCommand(CMD)
        GetSmooth = RcvString
    End Function

    Public Sub Position(ByVal Angle As Single)
        Dim Richtung As Char
        If Angle >= 0 Then
            Richtung = "1"
        Else
            Richtung = "0"
        End If
        Angle = Math.Abs(Angle)
        Dim CMD As String = "/1" & "F" & Richtung
        ' Converts the absolute angle to steps and rounds to a whole number. At resolution 32, 90
        ' degrees gives 6400/360*90 = 1600.
        CMD = CMD & "P" & (StepsTurn(CurrentResolution) / 360 * Angle).ToString("0")
        CMD &= "R"
        SendCommand(CMD)
    End Sub

    Public Sub SetAbsZero()
        Dim CMD As String = "/1z" & AbsoluteZero.ToString
        CMD &= "R"
        SendCommand(CMD)
    End Sub

    Public Sub SetAbsPosition(ByVal Angle As Single)
        ' The offset keeps negative angles positive. At resolution 32, -90 degrees gives 12800 -
        ' 1600 = 11200.
        Dim CMD As String = "/1A" & CStr(AbsoluteZero + StepsByAngle(Angle))
        CMD &= "R"
        SendCommand(CMD)
    End Sub

    Private Function StepsByAngle(ByVal Angle As Single) As Integer
        Return CInt(StepsTurn(CurrentResolution) / 360 * Angle)
    End Function

    Private Function Velocity(ByVal RPM As Integer) As Integer    'Geschwindigkeit
        ' RPM per Sec * 200 * Half/quart/eigth step resolution
        CurrentVelocity = CInt(200 * CurrentResolution * RPM / 60)
        Return CurrentVelocity
    End Function

    Public ReadOnly Property GetVelocity() As Integer
        Get
            Return CurrentVelocity
        End Get
    End Property

    Public ReadOnly Property GetAcceleration() As Integer
        Get
            Return CurrentAcceleration
        End Get
    End Property

    Public ReadOnly Property GetResolution() As Integer
        Get
            Return CurrentResolution
        End Get
    End Property

    Private Function Acceleration(ByVal Accel As Integer) As Integer    'Beschleunlgung
        ' Also caches the value for GetAcceleration. At resolution 32 and Accel 500: 500*6400/1000
        ' = 3200.
        CurrentAcceleration = CInt(Accel * StepsTurn(CurrentResolution) / 1000)
        Return CurrentAcceleration
    End Function

    Private Function StepsTurn(ByVal Resolution As Integer) As Integer
        ' Full steps per turn (200) times the current microstep resolution, so 6400 at resolution
        ' 32.
        StepsTurn = 200 * CurrentResolution
    End Function

    Public Sub SendCommand(ByVal CMD As String)
        Dim AnzahlVersuche As Integer = 0
        Dim Grenze As Integer
        ' Transmit time in ms: ten bits per character, counting the added CR, divided by the baud
        ' rate, plus 1. For "/1TR" at 9600 baud: 50*1000/9600 rounds to 5, so the wait is 6 ms.
        Grenze = (CMD.Length + 1) * 10        ' Start, Stop
        Grenze = Grenze * 1000                ' ms
        Grenze = Grenze / moRS232.BaudRate
        Grenze = Grenze + 1
        If moRS232.IsOpen = False Then Return
        Cmd_Ok = False
        ' DTR is held high for the whole transmit window and dropped before the reply is read.
        moRS232.Dtr = True
        System.Threading.Thread.Sleep(1)

        CmdString = CMD & CR
        OnTimeout = False
        moRS232.Write(CmdString)
        System.Threading.Thread.Sleep(Grenze)

        moRS232.Dtr = False
        ReceiveStringFromComport(CR)
        ' Keeps at least 200 ms between consecutive commands after the reply has been read.
        System.Threading.Thread.Sleep(200)
        AnzahlVersuche = AnzahlVersuche + 1
    End Sub

    Private Sub ReceiveStringFromComport(ByVal EndChar As Char)
        If moRS232.IsOpen = False Then Return
        Dim Anzahl As Integer
        Dim Abbruch As Integer = 0
        Anzahl = 0
        Cmd_Ok = False
        RcvString = ""
        ' Waits 100 ms first, then polls up to 20 times at 10 ms each, so about 300 ms passes in
        ' all before giving up.
        System.Threading.Thread.Sleep(100)
        While (Anzahl <= 0) And (Abbruch < 20)
            System.Threading.Thread.Sleep(10)
            Anzahl = moRS232.InBufferCount
            Abbruch = Abbruch + 1
        End While

        ' With no bytes received, RcvString stays empty and Cmd_Ok stays False.
        If Anzahl = 0 Then Return
        Cmd_Ok = True
        moRS232.Read(Anzahl)
        Dim result As String = moRS232.InputStreamString
        RcvString = CleanString(result)
    End Sub

    Private Function CleanString(ByVal rawstring As String) As String
        Dim i As Integer = -1
        CleanString = String.Empty
        If rawstring.Length > 0 Then
            i = rawstring.IndexOf(CR)
            ' If the first CR falls within the first four characters, everything through it is
            ' dropped. With no CR, i is -1 and Remove(0, 0) changes nothing.
            If i <= 3 Then rawstring = rawstring.Remove(0, i + 1)
            ' Removes every CR, LF, "~", ">" and null character. For example, "ab" CR "xy~z"
            ' becomes "xy~z" after the cut above, and then "xyz".
            i = rawstring.IndexOfAny(TrimChars)
            Do While i >= 0
                rawstring = rawstring.Remove(i, 1)
                i = rawstring.IndexOfAny(TrimChars)
            Loop
            CleanString = rawstring
        End If
    End Function

    Private Sub WriteToCom(ByVal TxtStrg As String)
        If moRS232.IsOpen = False Then Exit Sub
        moRS232.Write(TxtStrg)
    End Sub

    Private Function ReadFromCom(ByVal NumOfBytestoRead As Integer) As String

        Dim AnzahlBytes As Byte
        NumOfBytestoRead = 0
        ReadFromCom = String.Empty
        If moRS232.IsOpen = False Then Return ReadFromCom
        ReadFromCom = ""
        AnzahlBytes = 1
        ' Any read exception is swallowed, and whatever is in the input stream is still returned,
        ' trimmed.
        Try
            AnzahlBytes = moRS232.Read(20)

        Catch ex As Exception
        End Try

        ReadFromCom = moRS232.InputStreamString.TrimEnd()

    End Function

    Private Sub InitComPort()
        moRS232 = New Rs232
        Try
            'SetDefaults
            With moRS232
                .Port = ComPort
                ' Opens the port at 9600 baud, 8 data bits, 1 stop bit, no parity, with a 1000 ms
                ' timeout.
                .BaudRate = 9600
                .DataBit = 8
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Parity = Rs232.DataParity.Parity_None
                .Timeout = 1000
            End With
            moRS232.Open()
            ' Both handshake lines start low. SendCommand raises DTR only while it transmits.
            moRS232.Dtr = False
            moRS232.Rts = False
            moRS232.RxBufferThreshold = 1
            ok = True
        Catch ex As Exception
            ' On failure, ok is False and the reason goes out through the Message event.
            RaiseEvent Message(ex.Message & CRLF & "Connection Error")
            ok = False
        Finally
        End Try
    End Sub

    Private Sub Delay(ByVal DelayTime As Integer)
        System.Threading.Thread.Sleep(DelayTime)
    End Sub

    Public Sub CloseComPort()
        ' Events are disabled before closing so that no event handlers run during or after the
        ' close.
        moRS232.DisableEvents()
        moRS232.Close()
    End Sub

End Class
