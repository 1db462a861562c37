' Drives a stepper motor by writing bit patterns to a port object through OutData: bit 0 is
' toggled to make each step pulse, and bit 1 carries the direction. Init picks a microstep
' multiplier from ResTbl and stores its index so that SelectSpeed can take the minimum pulse delay
' from SpeedTbl at the same index. Move sets Direction, which writes the direction bit
' immediately, then calls STEPOUT and updates TotalSteps. Pulse timing comes from repeating the
' same OutData write a counted number of times rather than from a timer, and a linear ramp slows
' the start and end of each move.
Option Explicit On
Option Strict On

Imports System.IO.Ports

Public Class clsLIN417_15Commands



#Region " Global Variables "

    ''' <summary>
    ''' Created in New; every hardware output in this class goes through its OutData.
    ''' </summary>
    Dim PPort As InpOut32

    'current addressing
    Private CurrentResolution As Integer = 1
    Dim ResolutionIndex As Integer
    Private CurrentAcceleration As Integer
    Private CurrentVelocity As Integer
    Private CurrentIRUN As Integer
    Private CurrentIHOLD As Integer

    'interne attibute
    Private BaseAngle As Double = 0.9
    ''' <summary>
    ''' CShort(True) gives -1, so any nonzero value means Direction is True; STEPOUT only tests for
    ''' nonzero.
    ''' </summary>
    Dim CW As Short
    ''' <summary>
    ''' Net step count, changed only by Move: increased for positive Steps and decreased for
    ''' negative ones.
    ''' </summary>
    Public TotalSteps As Integer
    'tables for resolutione and speed
    Public ResTbl(8) As Double
    ''' <summary>
    ''' Minimum repeat count per pulse half for each resolution index; a smaller value means faster
    ''' stepping.
    ''' </summary>
    Dim SpeedTbl(8) As Integer

#End Region

#Region " events "

    Event Message(ByVal Msg As String)

#End Region

#Region "constructors and destuctors"

    Public Sub New()

        ResTbl(0) = 8 'default
        ResTbl(1) = 8 '1 no permitted
        ResTbl(2) = 8 '2 no permitted
        ResTbl(3) = 8 '4 no permitted
        ResTbl(4) = 16 '5 
        ResTbl(5) = 32 '1/8
        ResTbl(6) = 64 '1/16
        ResTbl(7) = 128 '1/32
        ResTbl(8) = 256 '1/64

        SpeedTbl(0) = 18 'default
        SpeedTbl(1) = 18 '1 no permitted
        SpeedTbl(2) = 18 '2 no permitted
        SpeedTbl(3) = 18 '4 no permitted
        SpeedTbl(4) = 12 '5 
        SpeedTbl(5) = 3 '1/8 
        SpeedTbl(6) = 2 '1/16 
        SpeedTbl(7) = 2 '1/32 
        SpeedTbl(8) = 2 '1/64 

        PPort = New InpOut32
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Resolution must be 0 to 8, or the table lookup throws. Speed is stored but STEPOUT does not
    ''' use it.
    ''' </summary>
    Public Sub Init(ByVal Resolution As Integer, ByVal Speed As Integer, ByVal Accel As Integer, ByVal RunCurrent As Integer, ByVal HoldCurrent As Integer)
        'set resolution
        ResolutionIndex = Resolution
        CurrentResolution = CInt(ResTbl(Resolution))
        'Set Speed
        CurrentVelocity = Speed
        CurrentAcceleration = Accel
        CurrentIRUN = RunCurrent
        CurrentIHOLD = HoldCurrent

    End Sub

    ''' <summary>
    ''' get number of Steps positive -> Convention: Start CounterClockwise 
    ''' </summary>
    ''' <param name="Steps">Number of Steps postive or negative</param>
    ''' <remarks>it is positive clockwise starting postive counter-clockwise</remarks>
    Public Sub Move(ByVal Steps As Integer)
        Dim StepsAbs As Integer
        StepsAbs = Math.Abs(Steps)
        ' Setting Direction writes to the port at once, so the direction bit is set before any
        ' pulse. Example: Move(-500) sets Direction True, steps 500 times and lowers TotalSteps by
        ' 500.
        If Steps < 0 Then Direction = True Else Direction = False
        STEPOUT(StepsAbs)
        If Direction = False Then
            TotalSteps = TotalSteps + StepsAbs
        Else
            TotalSteps = TotalSteps - StepsAbs
        End If
    End Sub

    ''' <summary>
    ''' show speed according to resolution
    ''' </summary>
    Private Function SelectSpeed() As Integer
        Return SpeedTbl(ResolutionIndex)
    End Function


#End Region

#Region " Steper Properties "

    ''' <summary>
    ''' Each step writes bit 0 low DelayTime+1 times, then high DelayTime+1 times, with bit 1 set
    ''' when CW is nonzero. DelayTime starts at 300. During steps 1 to 174 it drops by 2 per step,
    ''' but not below slow; with slow=3 it reaches 3 at step 149. During the last 150 steps it rises
    ''' by 2 per step, up to 300. On a 100-step move both ramps apply on every step, so the delay
    ''' stays at 300.
    ''' </summary>
    Public Sub STEPOUT(ByVal NumberSteps As Integer)
        Dim Drive As Integer
        Dim Repeat As Integer
        Dim value As Short
        Dim DelayTime As Integer
        Dim slow As Integer = SelectSpeed()
        Dim fast As Integer = 300
        If CW <> 0 Then
            Drive = 2
        Else
            Drive = 0
        End If
        DelayTime = fast
        For StepsTime As Integer = 1 To NumberSteps
            value = CShort(Drive And (&HFE))
            For Repeat = 0 To DelayTime
                PPort.OutData(value)
            Next Repeat
            value = CShort(Drive Or 1)
            For Repeat = 0 To DelayTime
                PPort.OutData(value)
            Next Repeat
            If StepsTime < 175 Then
                DelayTime = DelayTime - 2
                If DelayTime <= slow Then DelayTime = slow
            End If
            If StepsTime > (NumberSteps - 150) Then
                DelayTime = DelayTime + 2
                If DelayTime >= fast Then DelayTime = fast
            End If

        Next StepsTime
    End Sub
    Public Property Direction() As Boolean
        Get
            Direction = (CW <> 0)
        End Get
        Set(ByVal value As Boolean)
            ' True writes &H3 and False writes &H1, so the step line stays high while the
            ' direction bit changes.
            CW = CShort(value)
            If value = True Then
                PPort.OutData(&H3)
            Else
                PPort.OutData(&H1)
            End If
        End Set
    End Property

    Public Sub Run(ByVal Speed As Integer)

    End Sub

    Public Sub StopRun()

    End Sub

    Public Sub Smooth(ByVal V As Integer)

    End Sub

    Public Sub SetSpeed(ByVal Speed As Double)

    End Sub

    Public Function GetPosition() As String

        Return String.Empty

    End Function

    Public Function GetSmooth() As String

        Return String.Empty

    End Function

#End Region

#Region " Commands with Float Values"

    Public Sub Position(ByVal Angle As Single)

    End Sub

    Public Sub SetAbsZero()

    End Sub

    Public Sub SetAbsPosition(ByVal Angle As Single)

    End Sub

#End Region

#Region " internal functions "

    Private Function StepsByAngle(ByVal Angle As Single) As Integer


    End Function

    Private Function Velocity(ByVal RPM As Integer) As Integer

        ' 400 steps per turn times the resolution times RPM, divided by 60: at resolution 8 and 60
        ' RPM this gives 3200.
        CurrentVelocity = CInt(400 * CurrentResolution * RPM / 60)
        Velocity = CurrentVelocity
    End Function

#End Region

    Public ReadOnly Property GetVelocity() As Integer
        Get
            GetVelocity = CurrentVelocity
        End Get
    End Property

    Public ReadOnly Property GetAcceleration() As Integer
        Get
            GetAcceleration = CurrentAcceleration
        End Get
    End Property

    Public ReadOnly Property GetIRUN() As Integer
        Get
            GetIRUN = CurrentIRUN
        End Get
    End Property

    Public ReadOnly Property GetIHOLD() As Integer
        Get
            GetIHOLD = CurrentIHOLD
        End Get
    End Property


    Public ReadOnly Property GetResolution() As Integer
        Get
            GetResolution = CurrentResolution
        End Get
    End Property


    Public ReadOnly Property GetStepAngle() As Double
        Get
            ' With BaseAngle 0.9 and resolution 8, each step is 0.1125 degrees.
            GetStepAngle = BaseAngle / CurrentResolution
        End Get
    End Property

    Public ReadOnly Property StepsPerTurn() As Integer
        Get
            ' 360 / 0.9 = 400 full steps, times the resolution: 3200 at resolution 8.
            StepsPerTurn = (CInt(360 / BaseAngle * CurrentResolution))
        End Get
    End Property

    Dim AbsoluteZero As Integer

End Class
