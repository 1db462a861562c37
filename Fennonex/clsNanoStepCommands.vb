''' <summary>
''' Drives a stepper motor by writing bit patterns to a port through an InpOut32 object, and keeps
''' the motion settings that the readout properties report. Init takes an index that selects both a
''' microstep resolution from ResTbl and a fastest pulse delay from SpeedTbl. Move sets the
''' direction, which itself writes to the port. It then calls STEPOUT to emit the pulses with a
''' busy-wait ramp and adds the signed count to TotalSteps. SetAbsZero clears TotalSteps, and the
''' step angle and steps per turn are derived from BaseAngle and the chosen resolution.
''' </summary>
Public Class clsNanoStepCommands

    Private PPort As New InpOut32
    Private CurrentResolution As Double = 1
    Private ResolutionIndex As Integer
    Private CurrentAcceleration As Integer
    Private CurrentVelocity As Integer
    Private CurrentIRUN As Integer
    Private CurrentIHOLD As Integer
    ''' <summary>
    ''' The full-step angle in degrees: 360 / 0.72 gives 500 full steps per turn.
    ''' </summary>
    Private BaseAngle As Double = 0.72
    ''' <summary>
    ''' Holds the direction as a Short: assigning True stores -1 and False stores 0. STEPOUT only
    ''' tests whether it is nonzero.
    ''' </summary>
    Private CW As Short
    Public TotalSteps As Integer

    Public ResTbl() As Double = {1, 2, 2.5, 4, 5, 8, 10, 20, 25, 40, 50, 80, 100, 125, 200, 250}
    ''' <summary>
    ''' Parallel to ResTbl, indexed by the same ResolutionIndex, so both tables must stay at 16
    ''' entries. Each value is the shortest busy-wait count STEPOUT ramps down to at that
    ''' resolution.
    ''' </summary>
    Private SpeedTbl() As Integer = {52, 32, 28, 22, 18, 13, 10, 4, 3, 2, 1, 1, 1, 1, 1, 1}
    Public Event Message(ByVal Msg As String)

    Private AbsoluteZero As Integer
    '-----------------------------------------------------------------
    Public Sub Init(ByVal Resolution As Integer, ByVal Speed As Integer, ByVal Accel As Integer, ByVal RunCurrent As Integer, ByVal HoldCurrent As Integer)
        ' Resolution is a table index from 0 to 15, not a microstep value; for example, index 4
        ' selects 5. Any other value throws IndexOutOfRangeException.
        ResolutionIndex = Resolution
        CurrentResolution = ResTbl(Resolution)
        CurrentVelocity = Speed
        CurrentAcceleration = Accel
        CurrentIRUN = RunCurrent
        CurrentIHOLD = HoldCurrent

    End Sub
    '-----------------------------------------------------------------
    Public Sub Move(ByVal Steps As Integer)
        Dim T As Integer = Math.Abs(Steps)

        If Steps < 0 Then
            Direction = True
        Else
            Direction = False
        End If

        ' Counting happens only after all pulses are sent, so TotalSteps rises for positive moves
        ' and falls for negative ones.
        STEPOUT(T)

        If Direction = False Then
            TotalSteps += T
        Else
            TotalSteps -= T
        End If
    End Sub
    Private Function SelectSpeed() As Integer

        Return SpeedTbl(ResolutionIndex)

    End Function

    Public Sub STEPOUT(ByVal NumberSteps As Integer)


        Dim ddelay As Integer
        Dim i As Integer
        Dim Td As Integer
        Dim rc As Integer

        Dim startdelay As Integer
        Dim enddelay As Integer

        startdelay = SelectSpeed()
        enddelay = 200
        ' Bit 1 of i carries the direction and bit 0 is the step line. The loops below drive bit 0
        ' low, then high, each for Td+1 writes.
        If CW <> 0 Then
            i = 2
        Else
            i = 0
        End If

        Td = enddelay

        For rc = 1 To NumberSteps

            Dim s As Int16
            s = CShort(i And 254)
            For ddelay = 0 To Td                'Big Resistor
                PPort.OutData(s)
            Next
            s = CShort(i Or 1)
            For ddelay = 0 To Td                'Big Resistor
                PPort.OutData(s)
            Next

            ' The loop count starts at 200 and drops by 2 per step during the first 174 steps. For
            ' example, at index 0 the floor of 52 is reached after 74 steps. During the last 150
            ' steps it climbs back by 2 toward 200. On short moves both adjustments apply and
            ' cancel.
            If rc < 175 Then
                Td = Td - 2
                If Td <= startdelay Then
                    Td = startdelay
                End If
            End If
            If rc > (NumberSteps - 150) Then
                Td = Td + 2
                If Td >= enddelay Then
                    Td = enddelay
                End If
            End If

        Next
    End Sub
    '-----------------------------------------------------------------
    Public Property Direction() As Boolean
        Get
            Direction = CBool(CW)
        End Get
        Set(ByVal Value As Boolean)
            CW = Value
            If Value Then
                ' True writes 3 (bits 0 and 1), False writes 1 (bit 0 only), so the step line is
                ' left high.
                PPort.OutData(3)
            Else
                PPort.OutData(1)
            End If
        End Set
    End Property

    '-----------------------------------------------------------------
    Public Sub Run(ByVal Speed As Integer)

    End Sub  'JOG
    '-----------------------------------------------------------------
    Public Sub StopRun()


    End Sub
    '-----------------------------------------------------------------
    Public Sub Smooth(ByVal V As Integer)


    End Sub
    '-----------------------------------------------------------------
    Public Sub SetSpeed(ByVal Speed As Integer)


    End Sub
    '-----------------------------------------------------------------
    Public Function GetPosition() As String

        GetPosition = ""
    End Function

    Public Function GetSmooth() As String

        GetSmooth = ""
    End Function

    ''-----------------------------------------------------------------
    Public Sub Position(ByVal Angle As Single)

    End Sub
    '-----------------------------------------------------------------
    Public Sub SetAbsZero()

        ' Only the software counter is reset; nothing is written to the port.
        TotalSteps = 0

    End Sub
    Public Sub SetAbsPosition(ByVal Angle As Single)

    End Sub
    '-----------------------------------------------------------------
    Private Function StepsByAngle(ByVal Angle As Single) As Integer

    End Function


    '-----------------------------------------------------------------
    Private Function Velocity(ByVal RPM As Integer) As Integer
        ' The division is floating-point and the result is rounded when stored. For example,
        ' resolution 2 at 60 RPM gives 800.
        CurrentVelocity = 400 * CurrentResolution * RPM / 60
        Velocity = CurrentVelocity
    End Function
    '-------------------------------------------------------------------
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
    Public ReadOnly Property GetIRUN() As Integer
        Get
            Return CurrentIRUN
        End Get
    End Property
    Public ReadOnly Property GetIHOLD() As Integer
        Get
            Return CurrentIHOLD
        End Get
    End Property
    Public ReadOnly Property GetResolution() As Double
        Get
            Return CurrentResolution
        End Get
    End Property
    Public ReadOnly Property GetStepAngle() As Double
        Get
            ' For example, resolution 2 gives 0.36 degrees per step.
            Return (BaseAngle / CurrentResolution)
        End Get
    End Property
    Public ReadOnly Property StepsPerTurn() As Integer
        Get
            ' Equals 500 times the resolution; for example, 2.5 gives 1250.
            Return (360 / BaseAngle * CurrentResolution)
        End Get
    End Property

End Class
