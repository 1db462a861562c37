' Stand-in for InpOut32, the parallel-port driver, whose Windows DLL is not to be had: OutData
' latches the value on the port's data lines, where the StepDirectionDriver stand-in reads it.
Public Class InpOut32

    Public Sub OutData(ByVal Value As Short)
        StepDirectionDriver.Latch(Value)
    End Sub

End Class

' Stand-in for the step/direction driver wired to the parallel port's data lines (a device, not
' rebuilt): each rising edge of bit 0 is a step, up while bit 1 is clear and down while it is set.
Public NotInheritable Class StepDirectionDriver

    Private Shared Data As Short
    Private Shared iPosition As Integer

    ''' <summary>
    ''' The shaft position in steps.
    ''' </summary>
    Public Shared ReadOnly Property Position As Integer
        Get
            Return iPosition
        End Get
    End Property

    Friend Shared Sub Latch(ByVal Value As Short)
        If (Value And 1) <> 0 AndAlso (Data And 1) = 0 Then iPosition += If((Value And 2) = 0, 1, -1)
        Data = Value
    End Sub

End Class
