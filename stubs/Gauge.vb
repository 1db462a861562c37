' Stand-in for the DevComponents.Instrumentation gauge control (a renderer, not rebuilt): the types
' and members that frmMiniCoder uses. It paints its frame and the needle of its first pointer at
' Value over a 0 to 100 scale, and no needle when Value is NaN.
Namespace DevComponents.Instrumentation

    Public Enum PointerStyle
        Needle
    End Enum

    Public Enum GaugeFrameStyle
        Circular
    End Enum

    Public Class GradientFillColor
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer
        Public Property Color1 As Color
        Public Property Color2 As Color
    End Class

    Public Class GaugePin
        Public Property Name As String
    End Class

    Public Class GaugeRange
        Public Property Name As String
        Public Property ScaleOffset As Single
        Public Property StartValue As Double
        Public ReadOnly Property FillColor As New GradientFillColor
    End Class

    Public Class GaugeSection
        Public Property Name As String
        Public ReadOnly Property FillColor As New GradientFillColor
    End Class

    Public Class GaugePointer
        Friend Owner As Control
        Private iValue As Double

        Public Property Name As String
        Public Property Length As Single
        Public Property Style As PointerStyle
        Public ReadOnly Property CapFillColor As New GradientFillColor
        Public ReadOnly Property FillColor As New GradientFillColor

        Public Property Value As Double
            Get
                Return iValue
            End Get
            Set(ByVal value As Double)
                iValue = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class GaugeCircularScale
        Public Property Name As String
        Public ReadOnly Property MaxPin As New GaugePin
        Public ReadOnly Property MinPin As New GaugePin
        Public ReadOnly Property Pointers As New List(Of GaugePointer)
        Public ReadOnly Property Ranges As New List(Of GaugeRange)
        Public ReadOnly Property Sections As New List(Of GaugeSection)
    End Class

    Public Class GaugeFrame
        Public Property BackColor As New GradientFillColor
        Public Property FrameColor As New GradientFillColor
        Public Property Style As GaugeFrameStyle
    End Class

    Public Class GaugeControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public ReadOnly Property CircularScales As New List(Of GaugeCircularScale)
        Public ReadOnly Property Frame As New GaugeFrame
        Public Property LicenseKey As String

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' From here on a pointer's new Value repaints the gauge.
        ''' </summary>
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            For Each Scale As GaugeCircularScale In CircularScales
                For Each Pointer As GaugePointer In Scale.Pointers
                    Pointer.Owner = Me
                Next
            Next
        End Sub

        ''' <summary>
        ''' This stub paints only a filled circle with a rim and the first pointer of the first
        ''' scale as a plain line, and ignores ranges, sections and pins, whereas the DevComponents
        ''' gauge renders its ranges, sections and pointer styles.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim Size As Integer = Math.Min(ClientSize.Width, ClientSize.Height) - 1
            Dim Box As New Rectangle((ClientSize.Width - Size) \ 2, (ClientSize.Height - Size) \ 2, Size, Size)
            Using Back As New SolidBrush(Frame.BackColor.Color1), Rim As New Pen(Frame.FrameColor.Color2, 3)
                e.Graphics.FillEllipse(Back, Box)
                e.Graphics.DrawEllipse(Rim, Box)
            End Using
            If CircularScales.Count = 0 OrElse CircularScales(0).Pointers.Count = 0 Then Exit Sub
            Dim Pointer As GaugePointer = CircularScales(0).Pointers(0)
            If Double.IsNaN(Pointer.Value) Then Exit Sub
            ' The scale runs clockwise over 270 degrees, from 135 degrees (lower left) for 0.
            Dim Angle As Double = (135 + 270 * Math.Max(0, Math.Min(100, Pointer.Value)) / 100) * Math.PI / 180
            Dim Centre As New PointF(Box.X + Size / 2.0F, Box.Y + Size / 2.0F)
            Dim Reach As Double = Size * Pointer.Length
            Using Needle As New Pen(Pointer.FillColor.Color2, 3)
                e.Graphics.DrawLine(Needle, Centre, New PointF(CSng(Centre.X + Reach * Math.Cos(Angle)), CSng(Centre.Y + Reach * Math.Sin(Angle))))
            End Using
        End Sub

    End Class

End Namespace
