' Talks to a position encoder over a serial port using ASCII commands that start with ESC and end
' with CR LF. InitPort must run first: it opens the port through InitComPort at 19200 baud, 8 data
' bits, no parity, two stop bits and 200 ms timeouts. Each query goes through ReadEncoder, which
' sends the command with WriteEncoder and then reads one reply line with ReadFromCom. Numeric
' replies are parsed as hexadecimal by HexToDec. The public ok flag is shared state: ReadFromCom
' sets it to True on every read, and both it and HexToDec clear it on failure, so callers check ok
' after each call.
Option Explicit On
Option Strict On

Imports System
Imports System.IO.Ports

Public Class clsKuebler

    ''' <summary>
    ''' Created together with the object and configured in InitComPort; every read and write in this
    ''' class goes through it.
    ''' </summary>
    Dim WithEvents moRs232 As New IO.Ports.SerialPort
    Dim Baudrate As Integer = 19200
    Dim ComPort As Integer
    Dim STX As Char = Chr(2)
    Dim ETX As Char = Chr(3)
    Dim EOT As Char = Chr(4)
    Dim ENQ As Char = Chr(5)
    Dim ACK As Char = Chr(6)
    Dim NACK As Char = Chr(7)

    Const CRLF As String = Chr(13) & Chr(10)
    Dim PMT As Char = Chr(62)
    Dim ESC As Char = Chr(27)
    Dim CR As Char = Chr(13)
    Dim LF As Char = Chr(10)

    Private name As String ' name of this
    Private ReturndDeviceAddress As Byte
    Private DeviceAddress As Byte = 0 ' Address of this 
    Private VersionLevel As Double ' Version of this 
    Private CmdString As String
    Private RawRcvString As String
    Private HumanReadableRCVString As String 'ASCII String from received String
    Private RcvString As String 'String from Device

    Private TimeExpired As String = "Nothing!"

    ''' <summary>
    ''' Characters stripped from the end of each reply in ReadFromCom: CR, LF, '&lt;', '&gt;' and
    ''' space.
    ''' </summary>
    Private TrimChars() As Char = {Chr(13), Chr(10), Chr(60), Chr(62), Chr(32)}
    Public OnTimeout As Boolean
    Public ok As Boolean
    Public Connected As Boolean ' True if connected
    Public RetryOnComLoss As Boolean
    Public ReportErrors As Boolean = True

    ''' <summary>
    ''' Opens the port only if it is not already open; a second call shows a message box instead of
    ''' reopening. ok mirrors the open result, and the 500 ms pause gives the device time before the
    ''' first command.
    ''' </summary>
    Public Sub InitPort(ByVal PortName As String)
        RetryOnComLoss = True
        If moRs232.IsOpen = False Then
            InitComPort(PortName)
            ok = moRs232.IsOpen
            Threading.Thread.Sleep(500)
        Else
            MsgBox("Serialport: " & PortName & " is already initialized!" & _
            CRLF & "A Serialport kan only be used once.")
        End If
    End Sub

    Public ReadOnly Property GetComport() As String
        Get
            GetComport = moRs232.PortName
        End Get
    End Property

    Public Property SetComDeviceAddress() As Integer
        Get
            SetComDeviceAddress = DeviceAddress
        End Get
        Set(ByVal Address As Integer)
            ' Values outside 0..255 are silently ignored, so the stored address keeps its old
            ' value.
            If (Address >= 0) And (Address < 256) Then
                DeviceAddress = CByte(Address)
            End If
        End Set
    End Property

    Public ReadOnly Property GetVersion() As String
        Get
            GetVersion = ReadEncoder("V")
        End Get
    End Property
    Public ReadOnly Property SerialNumber() As String
        Get
            SerialNumber = ReadEncoder("N")
        End Get
    End Property

    ''' <summary>
    ''' Get parses the "S" reply as hex. Set sends the value as 8 zero-padded hex digits after "GP":
    ''' for example, 255 becomes "000000FF", and a negative value such as -1 becomes "FFFFFFFF".
    ''' </summary>
    Public Property Preset() As Integer
        Get
            Preset = HexToDec(ReadEncoder("S"))
        End Get
        Set(ByVal NewValue As Integer)
            Dim hv As String
            hv = Hex(NewValue).PadLeft(8, "0"c)
            WriteEncoder("GP", hv)
        End Set
    End Property

    Public Function GetPosition() As Integer
        GetPosition = HexToDec(ReadEncoder("P"))
    End Function

    ''' <summary>
    ''' Returns 0 and clears ok if parsing fails. The "0" fallback from ReadFromCom also parses to
    ''' 0, so only ok tells a real zero apart from a failure. An 8-digit value with the top bit set,
    ''' such as "FFFFFFFF", comes back negative (-1).
    ''' </summary>
    Private Function HexToDec(ByVal hexstring As String) As Integer
        Dim a As Integer
        Try
            a = Convert.ToInt32(hexstring, 16)
        Catch ex As Exception
            ok = False
        End Try
        HexToDec = a
    End Function

    Private Function ZeroValue() As Integer
        ZeroValue = &H3FFFFF
    End Function

    ''' <summary>
    ''' Writes the GP command directly rather than through WriteEncoder, using the same fixed value
    ''' that ZeroValue returns, then waits 100 ms.
    ''' </summary>
    Public Sub SetToZero()
        moRs232.Write(ESC & "GP" & "003FFFFF" & CR & LF)
        Delay(100)
    End Sub

    ''' <summary>
    ''' Always clears Connected. The message box and OnTimeout are set only when ReportErrors is
    ''' True and RetryOnComLoss is False; InitPort sets RetryOnComLoss to True.
    ''' </summary>
    Private Sub ReportTimeout()
        Connected = False
        If ReportErrors = False Then Exit Sub
        If RetryOnComLoss = False Then
            MsgBox("Communications Timeout." & _
            CRLF & "Check connection and power to the MR310 Encoder Controller", MsgBoxStyle.OkOnly, "MR310 Connection Problem")
            OnTimeout = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The default "X" marks a command with no value, so the literal value "X" cannot be sent this
    ''' way. The return value is always an empty string. The 3 ms pause runs after every write.
    ''' </summary>
    Public Function WriteEncoder(ByVal Cmd As String, Optional ByVal Value As String = "X") As String
        Dim mystr As String
        Dim Ret As String = String.Empty
        If Value = "X" Then
            mystr = ESC & Cmd & CR & LF
        Else
            mystr = ESC & Cmd & Value & CR & LF
        End If
        WriteToCom(mystr)
        Delay(3)
        Return Ret
    End Function
    ''' <summary>
    ''' The reply must arrive as one complete line within the 200 ms ReadTimeout, otherwise
    ''' ReadFromCom returns "0".
    ''' </summary>
    Public Function ReadEncoder(ByVal Cmd As String) As String
        WriteEncoder(Cmd)
        Return ReadFromCom()
    End Function

    Private Function GetEoS() As Integer
        Return RcvString.IndexOf(Chr(1))
    End Function

    Private Function ReadFromCom() As String
        ok = True
        Dim myStr As String
        Try
            ' A timeout raises TimeoutException, which derives from SystemException, so it lands
            ' in the catch below.
            myStr = moRs232.ReadLine()
        Catch ex As SystemException
            myStr = "0"
            ok = False
        End Try
        myStr = myStr.TrimEnd(Me.TrimChars)
        Return myStr
    End Function

    Private Sub WriteToCom(ByVal TxtStrg As String)
        moRs232.Write(TxtStrg)
    End Sub


    ''' <summary>
    ''' Adding 10^8 turns any W from 0 to 99999999 into a 9-digit string, and the last L digits are
    ''' taken. Example: W=42, L=4 gives "100000042", and Substring(5,4) is "0042". L greater than 8
    ''' raises error 301.
    ''' </summary>
    Private Function W2Str(ByVal W As Integer, ByVal L As Integer) As String
        If L > 8 Then Err.Raise(301, "Prodigy.W2Str", "Anzahl Stellen ist zu gross")
        L = Math.Min(L, 8) 'Max. 8 Stellen sind moeglich

        Dim max32 As Int32 = 100000000      '= 10 ^ 8
        W = W + max32
        Dim s As String
        s = W.ToString()                    ' Durch 1000'000'000 - x wird erreicht
        s = s.Substring(9 - (L), L)      ' dass die Selektion der Stelle immer links
        Return s           ' von Element Stelle-1 beerinnt.
    End Function

    Private Sub Delay(ByVal DelayTime As Integer)
        System.Threading.Thread.Sleep(DelayTime)
    End Sub

    Public Sub CloseComPort()
        moRs232.Close()
        ok = moRs232.IsOpen
    End Sub
    ''' <summary>
    ''' Any exception during setup or Open is swallowed and only leaves Connected False. DTR is
    ''' raised after the port is open.
    ''' </summary>
    Private Sub InitComPort(ByVal PortName As String)

        Try
            moRs232.PortName = PortName
            moRs232.BaudRate = Baudrate
            moRs232.DataBits = 8
            moRs232.Parity = Parity.None
            moRs232.StopBits = StopBits.Two
            moRs232.ReadTimeout = 200
            moRs232.WriteTimeout = 200
            moRs232.Open()
            moRs232.DtrEnable = True
            Connected = True
            Exit Sub
        Catch ex As Exception
            Connected = False
            Exit Sub
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Returns four label/value lines with labels padded to line up for display.
    ''' </summary>
    Public ReadOnly Property SerialPortInfo() As String()
        Get
            Dim ArrA(3) As String
            ArrA(0) = "   Port#: " & moRs232.PortName
            ArrA(1) = "Baudrate: " & moRs232.BaudRate.ToString
            ArrA(2) = "Stop Bit: " & moRs232.StopBits.ToString
            ArrA(3) = " Timeout: " & moRs232.ReadTimeout.ToString
            SerialPortInfo = ArrA
        End Get
    End Property

End Class
