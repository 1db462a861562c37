Imports System.Text

' Stand-in for the Rs232 serial-port class, which can't be had here (and Mono's SerialPort reaches
' no device): what is written goes to the MotorController stand-in on that port, and what it
' answers waits in the input buffer for Read.
Public Class Rs232

    Public Enum DataStopBit
        StopBit_1 = 1
    End Enum

    Public Enum DataParity
        Parity_None = 0
    End Enum

    <Flags()> Public Enum EventMasks
        RxChar = 1
    End Enum

    Public Property Port As Integer
    Public Property BaudRate As Integer
    Public Property DataBit As Integer
    Public Property StopBit As DataStopBit
    Public Property Parity As DataParity
    Public Property Timeout As Integer
    Public Property Dtr As Boolean
    Public Property Rts As Boolean
    Public Property RxBufferThreshold As Integer

    Private Controller As MotorController
    Private ReadOnly InBuffer As New StringBuilder
    Private iInputStreamString As String = ""

    Public Sub Open()
        If Port < 1 Then Throw New IO.IOException("COM" & Port & " can't be opened")
        Controller = MotorController.OnPort(Port)
    End Sub

    Public Sub Close()
        Controller = Nothing
    End Sub

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return Controller IsNot Nothing
        End Get
    End Property

    Public Sub Write(ByVal Text As String)
        If Controller Is Nothing Then Throw New InvalidOperationException("Port is not open")
        InBuffer.Append(Controller.Receive(Text))
    End Sub

    Public ReadOnly Property InBufferCount As Integer
        Get
            Return InBuffer.Length
        End Get
    End Property

    ''' <summary>
    ''' Moves up to Count characters from the input buffer into InputStreamString and returns how
    ''' many it moved.
    ''' </summary>
    Public Function Read(ByVal Count As Integer) As Integer
        Count = Math.Min(Count, InBuffer.Length)
        iInputStreamString = InBuffer.ToString(0, Count)
        InBuffer.Remove(0, Count)
        Return Count
    End Function

    Public ReadOnly Property InputStreamString As String
        Get
            Return iInputStreamString
        End Get
    End Property

    Public Sub ClearInputBuffer()
        InBuffer.Clear()
    End Sub

    ''' <summary>
    ''' This stand-in raises no events, so there is nothing to disable.
    ''' </summary>
    Public Sub DisableEvents()
    End Sub

End Class
