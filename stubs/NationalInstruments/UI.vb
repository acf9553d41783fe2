' Stand-in for National Instruments Measurement Studio's Windows Forms controls, which no registry
' serves: a small replacement with only the members that the HMI calls. The gauges fill to their
' value within their Range, the LED and the switch take OnColor or OffColor, the switch toggles on
' a press and the slide takes its value from a click or a drag.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace UI

    ''' <summary>
    ''' SwitchStyle, LedStyle, Border, FillStyle, NumericScalePosition and SlideStyle each offer
    ''' only the one member the HMI sets, and nothing in this stub reads any of them when drawing.
    ''' </summary>
    Public Enum SwitchStyle
        PushButton
    End Enum

    Public Enum LedStyle
        Round3D
    End Enum

    Public Enum Border
        Raised
    End Enum

    Public Enum NumericCoercionMode
        None
        ToInterval
    End Enum

    Public Enum FillStyle
        HorizontalGradient
    End Enum

    Public Enum NumericScalePosition
        Bottom
    End Enum

    Public Enum SlideStyle
        SunkenWithGrip
    End Enum

    Public Class Range
        Public Sub New(ByVal minimum As Double, ByVal maximum As Double)
            Me.Minimum = minimum
            Me.Maximum = maximum
        End Sub

        Public ReadOnly Property Minimum As Double
        Public ReadOnly Property Maximum As Double
    End Class

    Public Class ActionEventArgs
        Inherits EventArgs
    End Class

End Namespace

Namespace UI.WindowsForms

    ''' <summary>A value within Range, drawn as a column filled from the bottom.</summary>
    Public MustInherit Class NumericPointer
        Inherits Control
        Implements ISupportInitialize

        Private _value As Double
        Private _range As New Range(0, 10)

        Public Event ValueChanged As EventHandler

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property FillColor As Color = Color.Red
        Public Property CoercionMode As NumericCoercionMode

        Public Property Range As Range
            Get
                Return _range
            End Get
            Set(ByVal value As Range)
                _range = value
                Invalidate()
            End Set
        End Property

        ''' <summary>ToInterval coerces the value to whole steps.</summary>
        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(ByVal value As Double)
                ' ToInterval always rounds to a whole number in this stub, where Measurement
                ' Studio coerces to an interval that can be set.
                If CoercionMode = NumericCoercionMode.ToInterval Then value = Math.Round(value)
                If value = _value Then Return
                _value = value
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected ReadOnly Property Fraction As Double
            Get
                Return Math.Max(0, Math.Min(1, (_value - _range.Minimum) / (_range.Maximum - _range.Minimum)))
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim filled = CInt((Height - 1) * Fraction)
            Using brush As New SolidBrush(FillColor)
                e.Graphics.FillRectangle(brush, 0, Height - 1 - filled, Width - 1, filled)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, 0, 0, Width - 1, Height - 1)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Thermometer
        Inherits NumericPointer
    End Class

    Public Class Tank
        Inherits NumericPointer
    End Class

    ''' <summary>A horizontal slide: filled up to its pointer, set by a click or a drag.</summary>
    Public Class Slide
        Inherits NumericPointer

        ''' <summary>
        ''' Border, CaptionBackColor, FillStyle, ScalePosition and SlideStyle are only stored:
        ''' OnPaint draws the same bar and pointer whatever they hold, and draws no scale or
        ''' caption.
        ''' </summary>
        Public Property Border As Border
        Public Property CaptionBackColor As Color
        Public Property FillStyle As FillStyle
        Public Property PointerColor As Color = Color.Black
        Public Property ScalePosition As NumericScalePosition
        Public Property SlideStyle As SlideStyle

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim x = CInt((Width - 1) * Fraction)
            Using fill As New SolidBrush(FillColor), pointer As New SolidBrush(PointerColor)
                e.Graphics.FillRectangle(fill, 0, Height \ 3, x, Height \ 3)
                e.Graphics.FillRectangle(pointer, x - 4, 0, 8, Height - 1)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, 0, 0, Width - 1, Height - 1)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Value = Range.Minimum + Math.Max(0, Math.Min(1, e.X / (Width - 1))) * (Range.Maximum - Range.Minimum)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.Left Then OnMouseDown(e)
        End Sub
    End Class

    ''' <summary>An on/off value drawn in OnColor or OffColor.</summary>
    Public MustInherit Class [Boolean]
        Inherits Control
        Implements ISupportInitialize

        Private _value As Boolean

        Public Event StateChanged(ByVal sender As Object, ByVal e As ActionEventArgs)

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property OnColor As Color = Color.Lime
        Public Property OffColor As Color = Color.DarkGreen

        Public Property Value As Boolean
            Get
                Return _value
            End Get
            Set(ByVal value As Boolean)
                If value = _value Then Return
                _value = value
                Invalidate()
                RaiseEvent StateChanged(Me, New ActionEventArgs())
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using brush As New SolidBrush(If(_value, OnColor, OffColor))
                e.Graphics.FillEllipse(brush, 0, 0, Width - 1, Height - 1)
            End Using
            e.Graphics.DrawEllipse(Pens.Black, 0, 0, Width - 1, Height - 1)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Led
        Inherits [Boolean]

        ''' <summary>
        ''' LedStyle is stored but never read, so every LED draws as the same flat ellipse.
        ''' </summary>
        Public Property LedStyle As LedStyle
    End Class

    Public Class Switch
        Inherits [Boolean]

        ''' <summary>
        ''' SwitchStyle is ignored: the switch draws as the same ellipse as the LED.
        ''' </summary>
        Public Property SwitchStyle As SwitchStyle

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Value = Not Value
        End Sub
    End Class

End Namespace
