' Stand-in for the encoder on a Modbus port (a device, not rebuilt): one per port name, with 65536
' holding registers and coils that start at 0 and its own Modbus address in register &H104 (235
' when new). It answers functions 3, 16, 5 and 1 addressed to it and stays silent otherwise. No
' firmware behaviour beyond that.
Namespace WSMBS

    Public Class EncoderDevice

        Private Shared ReadOnly Devices As New Dictionary(Of String, EncoderDevice)

        Public ReadOnly Registers(&HFFFF) As UShort
        Public ReadOnly Coils(&HFFFF) As Boolean

        Private Sub New()
            Registers(&H104) = 235
        End Sub

        ''' <summary>
        ''' The device on the named port, made when the port is first used.
        ''' </summary>
        Public Shared Function OnPort(ByVal PortName As String) As EncoderDevice
            SyncLock Devices
                If Not Devices.ContainsKey(PortName) Then Devices(PortName) = New EncoderDevice
                Return Devices(PortName)
            End SyncLock
        End Function

        ''' <summary>
        ''' The reply frame to a request frame; empty when the device stays silent.
        ''' </summary>
        Friend Function Answer(ByVal Request() As Byte) As Byte()
            If Request.Length < 8 OrElse Not Crc16.Fits(Request) OrElse Request(0) <> (Registers(&H104) And &HFF) Then Return New Byte() {}
            Dim FunctionCode As Byte = Request(1)
            Dim Address As Integer = Request(2) * 256 + Request(3)
            Dim Word As Integer = Request(4) * 256 + Request(5)
            Dim Reply As New List(Of Byte) From {Request(0), FunctionCode}
            SyncLock Me
                Select Case FunctionCode
                    Case 3
                        If Word < 1 OrElse Word > 125 Then Return Refuse(Reply, 3)
                        If Address + Word > &H10000 Then Return Refuse(Reply, 2)
                        Reply.Add(CByte(Word * 2))
                        For i As Integer = Address To Address + Word - 1
                            Reply.Add(CByte(Registers(i) >> 8))
                            Reply.Add(CByte(Registers(i) And &HFF))
                        Next
                    Case 16
                        If Word < 1 OrElse Word > 123 OrElse Request.Length <> 9 + Word * 2 OrElse Request(6) <> Word * 2 Then Return Refuse(Reply, 3)
                        If Address + Word > &H10000 Then Return Refuse(Reply, 2)
                        For i As Integer = 0 To Word - 1
                            Registers(Address + i) = CUShort(Request(7 + 2 * i) * 256 + Request(8 + 2 * i))
                        Next
                        Reply.AddRange(New Byte() {Request(2), Request(3), Request(4), Request(5)})
                    Case 5
                        If Word <> 0 AndAlso Word <> &HFF00 Then Return Refuse(Reply, 3)
                        Coils(Address) = (Word = &HFF00)
                        Reply.AddRange(New Byte() {Request(2), Request(3), Request(4), Request(5)})
                    Case 1
                        If Word < 1 OrElse Word > 2000 Then Return Refuse(Reply, 3)
                        If Address + Word > &H10000 Then Return Refuse(Reply, 2)
                        Dim Bits() As Byte = New Byte((Word - 1) \ 8) {}
                        For i As Integer = 0 To Word - 1
                            If Coils(Address + i) Then Bits(i \ 8) = CByte(Bits(i \ 8) Or (1 << (i Mod 8)))
                        Next
                        Reply.Add(CByte(Bits.Length))
                        Reply.AddRange(Bits)
                    Case Else
                        Return New Byte() {}
                End Select
            End SyncLock
            Return Crc16.Append(Reply)
        End Function

        Private Shared Function Refuse(ByVal Reply As List(Of Byte), ByVal ExceptionCode As Byte) As Byte()
            Reply(1) = CByte(Reply(1) Or &H80)
            Reply.Add(ExceptionCode)
            Return Crc16.Append(Reply)
        End Function

    End Class

End Namespace
