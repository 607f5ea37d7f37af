' Stand-in for the Dundas Gauge for .NET control (Dundas.Gauges.WinControl), which no registry here
' serves: a plain control that keeps the settings the designer gives it and its pointers' values,
' and paints each circular gauge's pointer value as a simple needle.

Namespace Global.Dundas.Gauges.WinControl

    Public Enum GradientType
        None
        TopBottom
        VerticalCenter
    End Enum

    Public Enum BackFrameShape
        Rectangular
        RoundedRectangular
    End Enum

    Public Enum BackFrameStyle
        Edged
    End Enum

    Public Enum NeedleStyle
        Style2
    End Enum

    Public Enum Placement
        Cross
    End Enum

    Public Enum FontUnit
        [Default]
    End Enum

    ''' <summary>A point or size in percent of the container.</summary>
    Public Class GaugeValuePair
        Public X, Y, Width, Height As Single
    End Class

    Public Class BackFrame
        Public BackColor, BackGradientEndColor, FrameColor As Color
        Public BackGradientType, FrameGradientType As GradientType
        Public FrameShape As BackFrameShape
        Public FrameStyle As BackFrameStyle
        Public FrameWidth As Single
    End Class

    Public Class LabelStyle
        Public DistanceFromScale As Single
        Public Font As Font
        Public FontUnit As FontUnit
        Public FormatString As String
        Public RotateLabels, ShowEndLabels As Boolean
    End Class

    Public Class TickMark
        Public Length, Width As Single
        Public Visible As Boolean = True
    End Class

    Public MustInherit Class NamedElement
        Public Name As String
        Friend Container As Control
    End Class

    ''' <summary>Elements found by name, as CircularGauges("Default").Pointers("Default").</summary>
    Public Class NamedCollection(Of T As NamedElement)
        Inherits ObjectModel.KeyedCollection(Of String, T)
        Friend Owner As NamedElement
        Friend Container As Control

        Protected Overrides Function GetKeyForItem(ByVal item As T) As String
            Return item.Name
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            item.Container = If(Container, If(Owner Is Nothing, Nothing, Owner.Container))
            Dim gauge As CircularGauge = TryCast(item, CircularGauge)
            If gauge IsNot Nothing Then
                gauge.Pointers.Container = item.Container
                For Each pointer As CircularPointer In gauge.Pointers
                    pointer.Container = item.Container
                Next
            End If
        End Sub
    End Class

    Public Class CircularPointer
        Inherits NamedElement
        Public BorderWidth As Integer
        Public CapVisible As Boolean
        Public DistanceFromScale, ShadowOffset, Width As Single
        Public FillColor As Color
        Public FillGradientType As GradientType
        Public NeedleStyle As NeedleStyle
        Public Placement As Placement
        Private pointerValue As Double

        Public Property Value() As Double
            Get
                Return pointerValue
            End Get
            Set(ByVal v As Double)
                pointerValue = v
                If Container IsNot Nothing Then Container.Invalidate()
            End Set
        End Property
    End Class

    Public Class CircularScale
        Inherits NamedElement
        Public FillColor As Color
        Public Interval As Double
        Public LabelStyle As New LabelStyle
        Public MajorTickMark As New TickMark
        Public MinorTickMark As New TickMark
        Public Minimum As Double
        Public Maximum As Double = 100
        Public Radius, StartAngle, SweepAngle, Width As Single
    End Class

    Public Class CircularGauge
        Inherits NamedElement
        Public BackFrame As New BackFrame
        Public Location As New GaugeValuePair
        Public PivotPoint As New GaugeValuePair
        Public Size As New GaugeValuePair
        Public Pointers As New NamedCollection(Of CircularPointer) With {.Owner = Me}
        Public Scales As New NamedCollection(Of CircularScale) With {.Owner = Me}
    End Class

    Public Class GaugeLabel
        Inherits NamedElement
        Public BackColor, BackGradientEndColor, TextColor As Color
        Public Font As Font
        Public Location As New GaugeValuePair
        Public Size As New GaugeValuePair
        Public Parent, Text As String
        Public TextAlignment As ContentAlignment
    End Class

    Public Class InputValue
        Inherits NamedElement
    End Class

    Public Class GaugeContainer
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        Public BackFrame As New BackFrame
        Public InternalBackgroundPaint As Boolean
        Public ReadOnly CircularGauges As New NamedCollection(Of CircularGauge) With {.Container = Me}
        Public ReadOnly Labels As New NamedCollection(Of GaugeLabel) With {.Container = Me}
        Public ReadOnly Values As New NamedCollection(Of InputValue) With {.Container = Me}

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Each needle turns from the scale's start angle (0 pointing down, clockwise)
        ''' through its sweep as the value goes from the scale's minimum to its maximum.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Only pointers and labels are painted here. Pointers are drawn as two-pixel lines and
            ' labels as plain text at their location. Back frames, scales, tick marks, scale
            ' labels, pointer styles and label sizes, alignment and backgrounds are stored but
            ' never drawn, unlike the Dundas gauge, which renders them.
            MyBase.OnPaint(e)
            For Each gauge As CircularGauge In CircularGauges
                Dim pivot As New PointF(gauge.PivotPoint.X * Width / 100, gauge.PivotPoint.Y * Height / 100)
                For Each pointer As CircularPointer In gauge.Pointers
                    Dim scale As CircularScale = If(gauge.Scales.Count > 0, gauge.Scales(0), New CircularScale)
                    Dim share As Double = Math.Max(0, Math.Min(1, (pointer.Value - scale.Minimum) / (scale.Maximum - scale.Minimum)))
                    Dim angle As Double = (scale.StartAngle + scale.SweepAngle * share) * Math.PI / 180
                    Dim radius As Single = Math.Max(scale.Radius, 1) * Height / 100
                    Using pen As New Pen(If(pointer.FillColor.IsEmpty, ForeColor, pointer.FillColor), 2)
                        e.Graphics.DrawLine(pen, pivot, New PointF(pivot.X - CSng(Math.Sin(angle)) * radius, pivot.Y + CSng(Math.Cos(angle)) * radius))
                    End Using
                Next
            Next
            For Each label As GaugeLabel In Labels
                Using brush As New SolidBrush(label.TextColor)
                    e.Graphics.DrawString(label.Text, If(label.Font, Font), brush, label.Location.X * Width / 100, label.Location.Y * Height / 100)
                End Using
            Next
        End Sub
    End Class

End Namespace
