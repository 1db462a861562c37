' Stand-in for the WSMBS Modbus RTU master library, which can't be had here. Each request becomes
' an RTU frame (slave address, function, data, CRC-16) that is kept as the TX buffer and handed to
' the EncoderDevice stand-in on the port; the reply frame is kept as the RX buffer, checked and
' unpacked into the caller's array.
Namespace WSMBS

    Public Enum Result
        Ok = 0
        Timeout = 1
        PortNotOpen = 2
        IllegalPortName = 3
        CrcError = 4
        WrongResponse = 5
        ' The device's exception code n gives ExceptionBase + n.
        ExceptionBase = 10
    End Enum

    Public Enum Mode
        RTU = 0
    End Enum

    Public Enum Parity
        NONE = 0
    End Enum

    Public Class WSMBSControl

        ' Older names, as clsMR330ModBusCommands calls them. Result values other than SUCCESS are
        ' those of WSMBS.Result.
        Public Enum Result
            SUCCESS = Global.WSMBS.Result.Ok
        End Enum

        Public Enum MODE_ENUM
            RTU = Global.WSMBS.Mode.RTU
        End Enum

        Public Enum PARITY_ENUM
            None = Global.WSMBS.Parity.NONE
        End Enum

        Public Enum STOPBITS_ENUM
            One = 1
        End Enum

        Public Property PortName As String = ""
        ''' <summary>
        ''' BaudRate, StopBits, ResponseTimeout, RTSEnable and DTREnable are only stored in this
        ''' stub and never read. A real Modbus RTU master uses such settings to set up its serial
        ''' line and to decide how long to wait for an answer.
        ''' </summary>
        Public Property BaudRate As Integer
        Public Property Mode As Mode
        Public Property Parity As Parity
        Public Property StopBits As Integer
        Public Property ResponseTimeout As Integer
        Public Property RTSEnable As Boolean
        Public Property DTREnable As Boolean

        Private Key As String
        Private Device As EncoderDevice
        Private LastResult As Global.WSMBS.Result = Global.WSMBS.Result.Ok
        Private TxFrame() As Byte = {}
        Private RxFrame() As Byte = {}

        ''' <summary>
        ''' Keeps the key it is handed; nothing is checked with it.
        ''' </summary>
        Public Sub LicenseKey(ByVal Key As String)
            Me.Key = Key
        End Sub

        Public Function Open() As Global.WSMBS.Result
            Device = Nothing
            If String.IsNullOrEmpty(PortName) Then Return Done(Global.WSMBS.Result.IllegalPortName)
            Device = EncoderDevice.OnPort(PortName)
            Return Done(Global.WSMBS.Result.Ok)
        End Function

        Public Sub Close()
            Device = Nothing
        End Sub

        ''' <summary>
        ''' Port number n stands for the port named "COMn".
        ''' </summary>
        Public Property CommPort As Integer
            Get
                Return CInt(Val(Mid(PortName, 4)))
            End Get
            Set(ByVal value As Integer)
                PortName = "COM" & value
            End Set
        End Property

        Public Function Connect() As Global.WSMBS.Result
            If CommPort < 1 Then
                Device = Nothing
                Return Done(Global.WSMBS.Result.IllegalPortName)
            End If
            Return Open()
        End Function

        Public Sub Disconnect()
            Close()
        End Sub

        Public Function ReadHoldingRegisters(ByVal Slave As Byte, ByVal Address As UShort, ByVal Count As UShort, ByVal Values() As Short) As Global.WSMBS.Result
            Dim Words() As UShort = New UShort(Count - 1) {}
            ReadHoldingRegisters(Slave, Address, Count, Words)
            If LastResult = Global.WSMBS.Result.Ok Then
                For i As Integer = 0 To Count - 1
                    Values(i) = CShort(If(Words(i) > &H7FFF, Words(i) - &H10000, Words(i)))
                Next
            End If
            Return LastResult
        End Function

        Public Function ReadHoldingRegisters(ByVal Slave As Byte, ByVal Address As UShort, ByVal Count As UShort, ByVal Values() As UShort) As Global.WSMBS.Result
            Dim Reply() As Byte = Transact(Slave, 3, Address, Count, Nothing)
            If LastResult = Global.WSMBS.Result.Ok Then
                For i As Integer = 0 To Count - 1
                    Values(i) = CUShort(Reply(3 + 2 * i) * 256 + Reply(4 + 2 * i))
                Next
            End If
            Return LastResult
        End Function

        Public Function WriteMultipleRegisters(ByVal Slave As Byte, ByVal Address As UShort, ByVal Count As UShort, ByVal Values() As Short) As Global.WSMBS.Result
            Dim Words() As UShort = New UShort(Count - 1) {}
            For i As Integer = 0 To Count - 1
                Words(i) = CUShort(Values(i) And &HFFFF)
            Next
            Return WriteMultipleRegisters(Slave, Address, Count, Words)
        End Function

        Public Function WriteMultipleRegisters(ByVal Slave As Byte, ByVal Address As UShort, ByVal Count As UShort, ByVal Values() As UShort) As Global.WSMBS.Result
            Dim Data As New List(Of Byte) From {CByte(Count * 2)}
            For i As Integer = 0 To Count - 1
                Data.Add(CByte(Values(i) >> 8))
                Data.Add(CByte(Values(i) And &HFF))
            Next
            Transact(Slave, 16, Address, Count, Data)
            Return LastResult
        End Function

        Public Function WriteSingleCoil(ByVal Slave As Byte, ByVal Address As UShort, ByVal State As Boolean) As Global.WSMBS.Result
            Transact(Slave, 5, Address, If(State, &HFF00US, 0US), Nothing)
            Return LastResult
        End Function

        ''' <summary>
        ''' 65535 switches the coil on and 0 off.
        ''' </summary>
        Public Function WriteSingleCoil(ByVal Slave As Byte, ByVal Address As UShort, ByVal State As UShort) As Global.WSMBS.Result
            Return WriteSingleCoil(Slave, Address, State <> 0)
        End Function

        Public Function ReadCoils(ByVal Slave As Byte, ByVal Address As UShort, ByVal Count As UShort, ByVal Values() As Boolean) As Global.WSMBS.Result
            Dim Reply() As Byte = Transact(Slave, 1, Address, Count, Nothing)
            If LastResult = Global.WSMBS.Result.Ok Then
                For i As Integer = 0 To Count - 1
                    Values(i) = (Reply(3 + i \ 8) And (1 << (i Mod 8))) <> 0
                Next
            End If
            Return LastResult
        End Function

        Public Function ReadCoils(ByVal Slave As Byte, ByVal Address As UShort, ByVal Count As UShort, ByVal Values() As UShort) As Global.WSMBS.Result
            Dim States() As Boolean = New Boolean(Count - 1) {}
            ReadCoils(Slave, Address, Count, States)
            If LastResult = Global.WSMBS.Result.Ok Then
                For i As Integer = 0 To Count - 1
                    Values(i) = If(States(i), 1US, 0US)
                Next
            End If
            Return LastResult
        End Function

        Public Function GetLastErrorString() As String
            Select Case LastResult
                Case Global.WSMBS.Result.Ok
                    Return "OK"
                Case Global.WSMBS.Result.Timeout
                    Return "Timeout: no answer from the device"
                Case Global.WSMBS.Result.PortNotOpen
                    Return "Port not open"
                Case Global.WSMBS.Result.IllegalPortName
                    Return "Illegal port name"
                Case Global.WSMBS.Result.CrcError
                    Return "CRC error in the answer"
                Case Global.WSMBS.Result.WrongResponse
                    Return "Answer does not fit the request"
                Case Else
                    Return "Exception " & (LastResult - Global.WSMBS.Result.ExceptionBase) & " from the device"
            End Select
        End Function

        ''' <summary>
        ''' Copies the last request frame into Buffer, as far as it reaches, and returns its length.
        ''' </summary>
        Public Function GetTxBuffer(ByVal Buffer() As Byte) As Integer
            Array.Copy(TxFrame, Buffer, Math.Min(TxFrame.Length, Buffer.Length))
            Return TxFrame.Length
        End Function

        ''' <summary>
        ''' Copies the last reply frame into Buffer, as far as it reaches, and returns its length; 0
        ''' when nothing answered.
        ''' </summary>
        Public Function GetRxBuffer(ByVal Buffer() As Byte) As Integer
            Array.Copy(RxFrame, Buffer, Math.Min(RxFrame.Length, Buffer.Length))
            Return RxFrame.Length
        End Function

        Private Function Done(ByVal Outcome As Global.WSMBS.Result) As Global.WSMBS.Result
            LastResult = Outcome
            Return Outcome
        End Function

        ''' <summary>
        ''' Sends one request (address and a count or value word, then Data) and checks the reply.
        ''' Returns the reply frame, which the caller unpacks only when LastResult is Ok.
        ''' </summary>
        Private Function Transact(ByVal Slave As Byte, ByVal FunctionCode As Byte, ByVal Address As UShort, ByVal Word As UShort, ByVal Data As List(Of Byte)) As Byte()
            Dim Request As New List(Of Byte) From {Slave, FunctionCode, CByte(Address >> 8), CByte(Address And &HFF), CByte(Word >> 8), CByte(Word And &HFF)}
            If Data IsNot Nothing Then Request.AddRange(Data)
            TxFrame = Crc16.Append(Request)
            RxFrame = New Byte() {}
            If Device Is Nothing Then
                Done(Global.WSMBS.Result.PortNotOpen)
                Return RxFrame
            End If
            RxFrame = Device.Answer(TxFrame)
            If RxFrame.Length = 0 Then
                Done(Global.WSMBS.Result.Timeout)
            ElseIf RxFrame.Length < 5 OrElse Not Crc16.Fits(RxFrame) Then
                Done(Global.WSMBS.Result.CrcError)
            ElseIf RxFrame(0) <> Slave OrElse (RxFrame(1) And &H7F) <> FunctionCode Then
                Done(Global.WSMBS.Result.WrongResponse)
            ElseIf (RxFrame(1) And &H80) <> 0 Then
                Done(CType(Global.WSMBS.Result.ExceptionBase + RxFrame(2), Global.WSMBS.Result))
            Else
                Done(Global.WSMBS.Result.Ok)
            End If
            Return RxFrame
        End Function

    End Class

    ''' <summary>
    ''' The Modbus RTU CRC-16 (polynomial &amp;HA001, start &amp;HFFFF), sent low byte first.
    ''' </summary>
    Friend Module Crc16

        Private Function Compute(ByVal Frame As IList(Of Byte), ByVal Length As Integer) As Integer
            Dim Crc As Integer = &HFFFF
            For i As Integer = 0 To Length - 1
                Crc = Crc Xor Frame(i)
                For b As Integer = 1 To 8
                    Crc = If((Crc And 1) <> 0, (Crc >> 1) Xor &HA001, Crc >> 1)
                Next
            Next
            Return Crc
        End Function

        Function Append(ByVal Frame As List(Of Byte)) As Byte()
            Dim Crc As Integer = Compute(Frame, Frame.Count)
            Frame.Add(CByte(Crc And &HFF))
            Frame.Add(CByte(Crc >> 8))
            Return Frame.ToArray()
        End Function

        Function Fits(ByVal Frame() As Byte) As Boolean
            Dim Crc As Integer = Compute(Frame, Frame.Length - 2)
            Return Frame(Frame.Length - 2) = (Crc And &HFF) AndAlso Frame(Frame.Length - 1) = (Crc >> 8)
        End Function

    End Module

End Namespace
