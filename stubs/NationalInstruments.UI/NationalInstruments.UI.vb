' Stand-in for the National Instruments Measurement Studio Windows Forms controls (assembly
' NationalInstruments.UI), which no package registry serves. It holds only the types and members
' the program in src/ uses, drawn and driven with plain System.Drawing and Windows Forms.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace NationalInstruments.UI

    Public Class Range
        Public ReadOnly Minimum As Double
        Public ReadOnly Maximum As Double
        Public Sub New(ByVal minimum As Double, ByVal maximum As Double)
            Me.Minimum = minimum
            Me.Maximum = maximum
        End Sub
        Public ReadOnly Property Interval As Double
            Get
                Return Maximum - Minimum
            End Get
        End Property
    End Class

    Public Enum AxisMode
        Fixed = 0
        StripChart = 4
    End Enum

    Public Enum ColorPrecedence
        UserDefinedColor = 0
        ColorGenerator = 1
    End Enum

    Public Enum BindableWaveformGraphMethod
        None = 0
        PlotYAppend = 7
    End Enum

    Public Class NumericFormatMode
        Public ReadOnly Format As String
        Private Sub New(ByVal format As String)
            Me.Format = format
        End Sub
        Public Shared Function CreateGenericMode(ByVal format As String) As NumericFormatMode
            Return New NumericFormatMode(format)
        End Function
    End Class

    Public Class AfterChangeNumericValueEventArgs
        Inherits EventArgs
        Public ReadOnly OldValue As Double
        Public ReadOnly NewValue As Double
        Public Sub New(ByVal oldValue As Double, ByVal newValue As Double)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
    End Class

    Public Delegate Sub AfterChangeNumericValueEventHandler(ByVal sender As Object, ByVal e As AfterChangeNumericValueEventArgs)

    Public Class MajorDivisions
        Public Interval As Double = 1
        Public GridColor As Color = Color.Gray
        Public GridVisible As Boolean
        Public LabelVisible As Boolean = True
        Public TickLength As Single = 5
    End Class

    Public MustInherit Class Axis
        Public Event Changed As EventHandler
        Private _range As New Range(0, 10)
        Public AutoSpacing As Boolean = True
        Public Mode As AxisMode
        Public ReadOnly MajorDivisions As New MajorDivisions
        Public Property Range As Range
            Get
                Return _range
            End Get
            Set(ByVal value As Range)
                _range = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class XAxis
        Inherits Axis
    End Class

    Public Class YAxis
        Inherits Axis
    End Class

    Public Class WaveformPlot
        Public HistoryCapacity As Integer = 1000
        Public LineColor As Color = Color.Red
        Public LineColorPrecedence As ColorPrecedence
        Public LineWidth As Single = 1
        Public XAxis As XAxis
        Public YAxis As YAxis
        Public Visible As Boolean = True
        ' Points as (x, y), oldest first.
        Public ReadOnly Points As New List(Of PointF)

        ' Appends one value, dx sample steps after the previous one.
        Public Sub PlotYAppend(ByVal y As Double, ByVal dx As Double)
            Dim x As Double = If(Points.Count = 0, 0, Points(Points.Count - 1).X + dx)
            Points.Add(New PointF(CSng(x), CSng(y)))
            If Points.Count > HistoryCapacity Then Points.RemoveRange(0, Points.Count - HistoryCapacity)
        End Sub
    End Class

End Namespace

Namespace NationalInstruments.UI.WindowsForms

    Public Class Tank
        Inherits Control
        Implements ISupportInitialize
        Private _value As Double
        Private _range As New Range(0, 10)
        Private _scaleVisible As Boolean = True

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(ByVal v As Double)
                _value = v
                Invalidate()
            End Set
        End Property

        Public Property Range As Range
            Get
                Return _range
            End Get
            Set(ByVal v As Range)
                _range = v
                Invalidate()
            End Set
        End Property

        Public Property ScaleVisible As Boolean
            Get
                Return _scaleVisible
            End Get
            Set(ByVal v As Boolean)
                _scaleVisible = v
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Slide
        Inherits Control
        Implements ISupportInitialize
        Public Event AfterChangeValue As AfterChangeNumericValueEventHandler
        Private _value As Double
        Private _range As New Range(0, 10)
        Public AutoDivisionSpacing As Boolean = True
        Public FillBackColor As Color = SystemColors.Control
        Public ReadOnly MajorDivisions As New MajorDivisions

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(ByVal v As Double)
                v = Math.Max(_range.Minimum, Math.Min(_range.Maximum, v))
                Dim old As Double = _value
                _value = v
                Invalidate()
                If old <> v Then RaiseEvent AfterChangeValue(Me, New AfterChangeNumericValueEventArgs(old, v))
            End Set
        End Property

        Public Property Range As Range
            Get
                Return _range
            End Get
            Set(ByVal v As Range)
                _range = v
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class NumericEdit
        Inherits Control
        Implements ISupportInitialize
        Public Event AfterChangeValue As AfterChangeNumericValueEventHandler
        Private _value As Double
        Private _range As New Range(0, 100)
        Public CoercionInterval As Double = 1
        Public FormatMode As NumericFormatMode = NumericFormatMode.CreateGenericMode("G")

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(ByVal v As Double)
                v = Math.Max(_range.Minimum, Math.Min(_range.Maximum, v))
                Dim old As Double = _value
                _value = v
                Invalidate()
                If old <> v Then RaiseEvent AfterChangeValue(Me, New AfterChangeNumericValueEventArgs(old, v))
            End Set
        End Property

        Public Property Range As Range
            Get
                Return _range
            End Get
            Set(ByVal v As Range)
                _range = v
                Value = _value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class WaveformGraph
        Inherits Control
        Implements ISupportInitialize
        Public BindingMethod As BindableWaveformGraphMethod
        Public UseColorGenerator As Boolean
        Public PlotAreaColor As Color = Color.Black
        Public ReadOnly Plots As New List(Of WaveformPlot)
        Public ReadOnly XAxes As New List(Of XAxis)
        Public ReadOnly YAxes As New List(Of YAxis)

        Public Sub ClearData()
            For Each p As WaveformPlot In Plots
                p.Points.Clear()
            Next
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
