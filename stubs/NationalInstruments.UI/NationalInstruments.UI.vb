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
        Private _lineColor As Color = Color.Red
        Friend LineColorSet As Boolean
        Public HistoryCapacity As Integer = 1000
        Public LineColorPrecedence As ColorPrecedence
        Public LineWidth As Single = 1
        Public XAxis As XAxis
        Public YAxis As YAxis
        Public Visible As Boolean = True
        ' Points as (x, y), oldest first.
        Public ReadOnly Points As New List(Of PointF)

        ' Used as set; a plot whose colour was never set takes one from the graph's palette.
        Public Property LineColor As Color
            Get
                Return _lineColor
            End Get
            Set(ByVal value As Color)
                _lineColor = value
                LineColorSet = True
            End Set
        End Property

        ' Appends one value, dx sample steps after the previous one.
        Public Sub PlotYAppend(ByVal y As Double, ByVal dx As Double)
            Dim x As Double = If(Points.Count = 0, 0, Points(Points.Count - 1).X + dx)
            Points.Add(New PointF(CSng(x), CSng(y)))
            If Points.Count > HistoryCapacity Then Points.RemoveRange(0, Points.Count - HistoryCapacity)
        End Sub
    End Class

    ' The graph's Plots, XAxes and YAxes: a list that tells its owner of each item added.
    Public Class ItemList(Of T)
        Inherits ObjectModel.Collection(Of T)
        Friend Added As Action(Of T)
        Public Sub AddRange(ByVal items As T())
            For Each item As T In items
                Add(item)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If Added IsNot Nothing Then Added(item)
        End Sub
    End Class

End Namespace

Namespace NationalInstruments.UI.WindowsForms

    ' Shared by the controls below: painted by themselves, double-buffered, designer-initialisable.
    Public MustInherit Class ControlBase
        Inherits Control
        Implements ISupportInitialize
        Protected Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub
        ''' <summary>
        ''' BeginInit and EndInit are empty, so properties the designer sets between them apply at
        ''' once; ISupportInitialize lets a control defer such work until EndInit, and this stub
        ''' defers nothing.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        ' The values from min to max, interval apart, with max itself last.
        Protected Shared Function Steps(ByVal min As Double, ByVal max As Double, ByVal interval As Double) As List(Of Double)
            Dim l As New List(Of Double)
            If interval > 0 AndAlso (max - min) / interval < 500 Then
                Dim v As Double = Math.Ceiling(min / interval - 0.000001) * interval
                While v <= max + interval * 0.000001
                    l.Add(v)
                    v += interval
                End While
            End If
            Return l
        End Function
        Protected Shared Function Frac(ByVal r As Range, ByVal v As Double) As Double
            If r.Interval = 0 Then Return 0
            Return (v - r.Minimum) / r.Interval
        End Function
    End Class

    ' A vessel filled to Value within Range; ScaleVisible labels the range's ends on its left.
    Public Class Tank
        Inherits ControlBase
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

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim left As Integer = 2
            If _scaleVisible Then
                left = 2 + CInt(Math.Max(g.MeasureString(_range.Maximum.ToString(), Font).Width, g.MeasureString(_range.Minimum.ToString(), Font).Width))
                Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                    g.DrawString(_range.Maximum.ToString(), Font, b, 0, 0)
                    g.DrawString(_range.Minimum.ToString(), Font, b, 0, Height - Font.Height - 1)
                End Using
            End If
            Dim body As New Rectangle(left, 1, Width - left - 3, Height - 3)
            g.FillRectangle(Brushes.White, body)
            Dim h As Integer = CInt(body.Height * Math.Max(0, Math.Min(1, Frac(_range, _value))))
            g.FillRectangle(If(Enabled, Brushes.RoyalBlue, Brushes.DarkGray), body.Left, body.Bottom - h, body.Width, h)
            g.DrawRectangle(SystemPens.ControlDarkDark, body)
        End Sub
    End Class

    ' A value kept within Range; every change, from code or from the user, raises AfterChangeValue.
    Public MustInherit Class NumericControl
        Inherits ControlBase
        Public Event AfterChangeValue As AfterChangeNumericValueEventHandler
        Protected _value As Double
        Protected _range As New Range(0, 10)

        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(ByVal v As Double)
                v = Math.Max(_range.Minimum, Math.Min(_range.Maximum, v))
                Dim old As Double = _value
                _value = v
                ShowValue()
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

        Protected Overridable Sub ShowValue()
            Invalidate()
        End Sub
    End Class

    ' A vertical slider over Range, moved with the mouse or the arrow keys.
    Public Class Slide
        Inherits NumericControl
        Public AutoDivisionSpacing As Boolean = True
        Public FillBackColor As Color = SystemColors.Control
        Public ReadOnly MajorDivisions As New MajorDivisions
        Private Const Pad As Integer = 8, TrackX As Integer = 24

        Private Function YOf(ByVal v As Double) As Integer
            Return CInt(Height - Pad - (Height - 2 * Pad) * Math.Max(0, Math.Min(1, Frac(_range, v))))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim fore As Color = If(Enabled, ForeColor, SystemColors.GrayText)
            Dim marks As List(Of Double) = Steps(_range.Minimum, _range.Maximum, MajorDivisions.Interval)
            If marks.Count = 0 OrElse marks(marks.Count - 1) < _range.Maximum Then marks.Add(_range.Maximum)
            If marks(0) > _range.Minimum Then marks.Insert(0, _range.Minimum)
            Using b As New SolidBrush(fore), p As New Pen(fore), f As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For Each m As Double In marks
                    g.DrawLine(p, TrackX - 5, YOf(m), TrackX - 1, YOf(m))
                    If MajorDivisions.LabelVisible Then g.DrawString(m.ToString("G4"), Font, b, TrackX - 5, YOf(m), f)
                Next
            End Using
            Dim y As Integer = YOf(_value)
            Using b As New SolidBrush(FillBackColor)
                g.FillRectangle(b, TrackX, Pad, 6, Height - 2 * Pad)
            End Using
            g.FillRectangle(If(Enabled, Brushes.RoyalBlue, Brushes.DarkGray), TrackX, y, 6, Height - Pad - y)
            g.DrawRectangle(SystemPens.ControlDark, TrackX, Pad, 6, Height - 2 * Pad)
            Dim thumb As New Rectangle(TrackX - 3, y - 4, 16, 8)
            g.FillRectangle(SystemBrushes.Control, thumb)
            g.DrawRectangle(If(Enabled, SystemPens.ControlDarkDark, SystemPens.ControlDark), thumb)
            If Focused Then ControlPaint.DrawFocusRectangle(g, New Rectangle(thumb.X - 2, thumb.Y - 2, thumb.Width + 5, thumb.Height + 5))
        End Sub

        Private Sub MoveTo(ByVal y As Integer)
            Value = _range.Minimum + _range.Interval * (Height - Pad - y) / Math.Max(1, Height - 2 * Pad)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button = MouseButtons.Left Then MoveTo(e.Y)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.Left Then MoveTo(e.Y)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Return keyData = Keys.Up OrElse keyData = Keys.Down OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Up Then Value += _range.Interval / 50
            If e.KeyCode = Keys.Down Then Value -= _range.Interval / 50
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
    End Class

    ' A number box: typed (kept on Enter or leaving) or stepped by CoercionInterval with the arrow keys.
    Public Class NumericEdit
        Inherits NumericControl
        Private _format As NumericFormatMode = NumericFormatMode.CreateGenericMode("G")
        Private ReadOnly _box As New TextBox With {.Dock = DockStyle.Fill, .TextAlign = HorizontalAlignment.Right}
        Public CoercionInterval As Double = 1

        Public Sub New()
            _range = New Range(0, 100)
            Controls.Add(_box)
            AddHandler _box.KeyDown, AddressOf BoxKeyDown
            AddHandler _box.Leave, Sub() Commit()
            ShowValue()
        End Sub

        Public Property FormatMode As NumericFormatMode
            Get
                Return _format
            End Get
            Set(ByVal v As NumericFormatMode)
                _format = v
                ShowValue()
            End Set
        End Property

        Protected Overrides Sub ShowValue()
            _box.Text = _value.ToString(_format.Format)
        End Sub

        Private Sub Commit()
            Dim v As Double
            If Double.TryParse(_box.Text, v) Then Value = v
            ShowValue()
        End Sub

        Private Sub BoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter : Commit()
                Case Keys.Up : Commit() : Value += CoercionInterval
                Case Keys.Down : Commit() : Value -= CoercionInterval
                Case Else : Return
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End Sub
    End Class

    ' A graph of each visible plot's points as a line, over the X and Y axes' ranges; an X axis in
    ' StripChart mode scrolls to show the newest Range width of points.
    Public Class WaveformGraph
        Inherits ControlBase
        Public BindingMethod As BindableWaveformGraphMethod
        Public UseColorGenerator As Boolean
        Public PlotAreaColor As Color = Color.Black
        Public ReadOnly Plots As New ItemList(Of WaveformPlot)
        Public ReadOnly XAxes As New ItemList(Of XAxis)
        Public ReadOnly YAxes As New ItemList(Of YAxis)
        ' The colour generator's sequence, as the program's trace boxes ckcell1..16 show it.
        Private Shared ReadOnly Palette As Color() = {Color.Lime, Color.Red, Color.Blue, Color.Cyan,
            Color.Gold, Color.Fuchsia, Color.DodgerBlue, Color.DarkBlue, Color.Green, Color.Violet, Color.DarkGoldenrod,
            Color.DarkCyan, Color.DarkMagenta, Color.DarkOrange, Color.DeepPink, Color.DarkViolet, Color.Gray}

        Public Sub New()
            XAxes.Added = Sub(a) AddHandler a.Changed, Sub() Invalidate()
            YAxes.Added = Sub(a) AddHandler a.Changed, Sub() Invalidate()
        End Sub

        Public Sub ClearData()
            For Each p As WaveformPlot In Plots
                p.Points.Clear()
            Next
            Invalidate()
        End Sub

        ' The shown part of an axis: its Range, or for a strip chart the newest Range width of points.
        Private Function Window(ByVal ax As Axis) As Range
            Dim r As Range = ax.Range
            If ax.Mode <> AxisMode.StripChart Then Return r
            Dim last As Double = Double.MinValue
            For Each p As WaveformPlot In Plots
                If p.Points.Count > 0 AndAlso If(p.XAxis, XAxes(0)) Is ax Then last = Math.Max(last, p.Points(p.Points.Count - 1).X)
            Next
            If last > r.Maximum Then Return New Range(last - r.Interval, last)
            Return r
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            If XAxes.Count = 0 Then XAxes.Add(New XAxis)
            If YAxes.Count = 0 Then YAxes.Add(New YAxis)
            Dim xa As XAxis = XAxes(0), ya As YAxis = YAxes(0)
            Dim xw As Range = Window(xa), yw As Range = ya.Range
            Dim area As New Rectangle(If(ya.MajorDivisions.LabelVisible, 32, 4), 6, 0, 0)
            area.Width = Width - area.Left - 8
            area.Height = Height - area.Top - If(xa.MajorDivisions.LabelVisible, 18, 6)
            If area.Width < 2 OrElse area.Height < 2 Then Return
            Using b As New SolidBrush(PlotAreaColor)
                g.FillRectangle(b, area)
            End Using
            Dim fore As New SolidBrush(ForeColor), xg As New Pen(xa.MajorDivisions.GridColor), yg As New Pen(ya.MajorDivisions.GridColor)
            Dim fr As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            Dim fc As New StringFormat With {.Alignment = StringAlignment.Center}
            For Each v As Double In Steps(xw.Minimum, xw.Maximum, xa.MajorDivisions.Interval)
                Dim x As Single = CSng(area.Left + area.Width * Frac(xw, v))
                If xa.MajorDivisions.GridVisible Then g.DrawLine(xg, x, area.Top, x, area.Bottom)
                If xa.MajorDivisions.LabelVisible Then g.DrawString(v.ToString("G5"), Font, fore, x, area.Bottom + 2, fc)
            Next
            For Each v As Double In Steps(yw.Minimum, yw.Maximum, ya.MajorDivisions.Interval)
                Dim y As Single = CSng(area.Bottom - area.Height * Frac(yw, v))
                If ya.MajorDivisions.GridVisible Then g.DrawLine(yg, area.Left, y, area.Right, y)
                If ya.MajorDivisions.LabelVisible Then g.DrawString(v.ToString("G5"), Font, fore, area.Left - 2, y, fr)
            Next
            g.SetClip(area)
            For i As Integer = 0 To Plots.Count - 1
                Dim p As WaveformPlot = Plots(i)
                If Not p.Visible OrElse p.Points.Count = 0 Then Continue For
                Dim pxw As Range = If(p.XAxis Is Nothing OrElse p.XAxis Is xa, xw, Window(p.XAxis))
                Dim pyw As Range = If(p.YAxis, ya).Range
                ' First point at or after the window's start (binary search; X only grows), one before it.
                Dim lo As Integer = 0, hi As Integer = p.Points.Count - 1
                While lo < hi
                    Dim m As Integer = (lo + hi) \ 2
                    If p.Points(m).X < pxw.Minimum Then lo = m + 1 Else hi = m
                End While
                lo = Math.Max(0, lo - 1)
                Dim stride As Integer = Math.Max(1, (p.Points.Count - lo) \ (area.Width * 2))
                Dim pts As New List(Of PointF)
                For k As Integer = lo To p.Points.Count - 1 Step stride
                    Dim x As Double = area.Left + area.Width * Frac(pxw, p.Points(k).X)
                    Dim y As Double = area.Bottom - area.Height * Frac(pyw, p.Points(k).Y)
                    pts.Add(New PointF(CSng(Math.Max(-10000, Math.Min(10000, x))), CSng(Math.Max(-10000, Math.Min(10000, y)))))
                    If x > area.Right Then Exit For
                Next
                Using pen As New Pen(If(p.LineColorSet, p.LineColor, Palette(i Mod Palette.Length)), p.LineWidth)
                    If pts.Count = 1 Then g.DrawRectangle(pen, pts(0).X, pts(0).Y, 1, 1) Else g.DrawLines(pen, pts.ToArray())
                End Using
            Next
            g.ResetClip()
            g.DrawRectangle(SystemPens.ControlDark, area)
            fore.Dispose() : xg.Dispose() : yg.Dispose()
        End Sub
    End Class

End Namespace
