' Stand-in for the stepper-motor controller on a serial port (a device, not rebuilt). It takes the
' command strings clsMotor sends ("/1", commands, "R", CR) and keeps its state; every command line
' is answered with a "/0" header, CR, the value asked for (if any), CR and LF.
Public Class MotorController

    Private Shared ReadOnly Controllers As New Dictionary(Of Integer, MotorController)

    Public Resolution, Velocity, HoldCurrent, RunCurrent, Acceleration, Smoothness As Integer
    Private iPosition As Integer
    ' F1 keeps the sense of P and D moves, F0 turns it round.
    Private Sense As Integer = 1
    Private RunningSince As Date?
    Private Pending As String = ""

    ''' <summary>
    ''' The controller on the numbered port, made when the port is first opened.
    ''' </summary>
    Public Shared Function OnPort(ByVal Port As Integer) As MotorController
        SyncLock Controllers
            If Not Controllers.ContainsKey(Port) Then Controllers(Port) = New MotorController
            Return Controllers(Port)
        End SyncLock
    End Function

    ''' <summary>
    ''' Position in steps; during Run's endless move it grows with Velocity steps a second.
    ''' </summary>
    Public ReadOnly Property Position As Integer
        Get
            If RunningSince Is Nothing Then Return iPosition
            Return iPosition + Sense * CInt(Velocity * (Date.Now - RunningSince.Value).TotalSeconds)
        End Get
    End Property

    ''' <summary>
    ''' Takes characters from the line and returns the answers to each command line ended by CR.
    ''' </summary>
    Friend Function Receive(ByVal Text As String) As String
        Dim Answer As String = ""
        Pending &= Text
        Dim i As Integer = Pending.IndexOf(ControlChars.Cr)
        While i >= 0
            Answer &= Execute(Pending.Substring(0, i))
            Pending = Pending.Substring(i + 1)
            i = Pending.IndexOf(ControlChars.Cr)
        End While
        Return Answer
    End Function

    Private Function Execute(ByVal Line As String) As String
        If Not Line.StartsWith("/1") Then Return ""
        Dim Value As String = ""
        Dim i As Integer = 2
        While i < Line.Length
            Dim Command As Char = Line(i)
            Dim Start As Integer = i + 1
            i = Start
            While i < Line.Length AndAlso (Char.IsDigit(Line(i)) OrElse (i = Start AndAlso Line(i) = "-"c))
                i += 1
            End While
            Dim n As Integer = CInt(Val(Line.Substring(Start, i - Start)))
            Select Case Command
                Case "j"c : Resolution = n
                Case "V"c : Velocity = n
                Case "h"c : HoldCurrent = n
                Case "m"c : RunCurrent = n
                Case "L"c : Acceleration = n
                Case "o"c : Smoothness = n
                Case "F"c : Sense = If(n = 0, -1, 1)
                Case "z"c, "A"c : iPosition = n
                Case "P"c
                    If n = 0 Then
                        RunningSince = Date.Now
                    Else
                        iPosition += Sense * n
                    End If
                Case "D"c : iPosition -= Sense * n
                Case "T"c
                    iPosition = Position
                    RunningSince = Nothing
                Case "?"c
                    If n = 0 Then Value = Position.ToString
                    If n = 7 Then Value = Smoothness.ToString
            End Select
        End While
        Return "/0" & ControlChars.Cr & Value & ControlChars.CrLf
    End Function

End Class
