''' <summary>
''' Drives each kind of device once through the library, against the stand-ins in stubs/.
''' </summary>
Module Program

    Sub Main()
        Dim Encoder As New clsMR330ModBusCommands
        Encoder.InitPort("COM1")
        Console.WriteLine("MR330 connected: " & Encoder.Connected)
        Encoder.P20_PositionOffset = "4500"
        Console.WriteLine("MR330 position offset: " & Encoder.P20_PositionOffset)
        Console.WriteLine("MR330 position count: " & Encoder.P20_PositionCount)
        Console.WriteLine("MR330 angle: " & Encoder.P21_PositionAngle)
        Encoder.Close()

        Dim Motor As New clsMotor(2)
        Motor.Init(32, 60, 500, 50, 10)
        Motor.Position(90)
        Console.WriteLine("Motor position after 90 degrees: " & Motor.GetPosition())
        Motor.CloseComPort()

        Dim Stepper As New clsNanoStepCommands
        ' Resolution index 0 selects ResTbl entry 1, so StepsPerTurn is 360 / 0.72 * 1 = 500 and
        ' STEPOUT ramps down to a delay floor of 52.
        Stepper.Init(0, 100, 100, 50, 10)
        Stepper.Move(500)
        ' A negative count sets Direction before stepping and subtracts from TotalSteps, so 500
        ' forward then 200 back leaves 300, printed below as 300 of 500.
        Stepper.Move(-200)
        Console.WriteLine("NanoStep TotalSteps: " & Stepper.TotalSteps & " of " & Stepper.StepsPerTurn & " a turn")
        Console.WriteLine("Driver shaft position: " & StepDirectionDriver.Position)
    End Sub

End Module
