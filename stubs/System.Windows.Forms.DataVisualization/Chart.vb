' STAND-IN for the framework's System.Windows.Forms.DataVisualization.Charting. Mono's library of that
' name is empty (Chart.BeginInit throws NotImplementedException) and no package served here holds a chart
' with this API for net48. It holds only the types and members that MainForm and ChartManager use. It is
' no charting engine: properties keep what is set, AddY stores the points, and the chart paints its series
' as plain lines over the visible X range and the Y axis range, with the cursor line. A strip along the
' bottom stands for the X axis scroll bar.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        [True]
    End Enum

    Public Enum ChartDashStyle
        Dash
    End Enum

    Public Enum ChartValueType
        [Double]
    End Enum

    Public Enum DateTimeIntervalType
        Auto
    End Enum

    Public Enum Docking
        Bottom
    End Enum

    Public Enum ScrollBarButtonStyles
        SmallScroll
    End Enum

    Public Enum SeriesChartType
        FastLine
    End Enum

    Public Enum TextAntiAliasingQuality
        Normal
    End Enum

    Public Enum TextOrientation
        Stacked
    End Enum

    Public Enum TickMarkStyle
        InsideArea
    End Enum

    ''' <summary>
    ''' Carries no data here, while the library's ScrollBarEventArgs gives the axis, the button
    ''' type, the mouse position and an IsHandled flag.
    ''' </summary>
    Public Class ScrollBarEventArgs
        Inherits EventArgs
    End Class

    Public Class ChartNamedElement
        Public Property Name As String = ""
        Friend Chart As Chart
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly owner As Chart

        Friend Sub New(ByVal chart As Chart)
            owner = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element named " & name)
            End Get
        End Property

        ''' <summary>
        ''' Any name is accepted, repeated ones too, whereas the library's chart collections throw
        ''' ArgumentException for a name already in use.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Chart = owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property Height As Single
        Public Property Width As Single
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
        Public Property TickMarkStyle As TickMarkStyle
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Format As String = ""
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class AxisScrollBar
        Public Property BackColor As Color = Color.Silver
        Public Property ButtonColor As Color = Color.White
        Public Property ButtonStyle As ScrollBarButtonStyles
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class AxisScaleView
        Public Property Position As Double = Double.NaN
        Public Property Size As Double = Double.NaN
        Public Property SmallScrollSize As Double = Double.NaN
    End Class

    Public Class Axis
        Private crossingValue As Double = Double.MinValue

        Public Property Enabled As AxisEnabled
        Public Property InterlacedColor As Color
        Public Property Interval As Double
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsMarginVisible As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer
        Public Property LabelAutoFitMinFontSize As Integer
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        ''' <summary>
        ''' The range defaults here to 0 to 100, whereas the library's axis defaults Minimum and
        ''' Maximum to NaN and works the range out from the data.
        ''' </summary>
        Public Property Maximum As Double = 100
        Public Property MaximumAutoSize As Single
        Public Property Minimum As Double = 0
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MinorTickMark As New TickMark
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public ReadOnly Property ScrollBar As New AxisScrollBar
        Public Property TextOrientation As TextOrientation
        Public Property Title As String = ""

        ''' <summary>
        ''' Where the other axis crosses this one. It is kept inside the visible range, so it follows the
        ''' view when the view scrolls.
        ''' </summary>
        Public Property Crossing As Double
            Get
                Return Math.Min(Math.Max(crossingValue, ViewMinimum), ViewMaximum)
            End Get
            Set(ByVal value As Double)
                crossingValue = value
            End Set
        End Property

        ''' <summary>
        ''' The visible range: ScaleView.Position to Position + Size once both are set, else Minimum to
        ''' Maximum.
        ''' </summary>
        Friend ReadOnly Property ViewMinimum As Double
            Get
                If Double.IsNaN(ScaleView.Position) OrElse Double.IsNaN(ScaleView.Size) Then Return Minimum
                Return ScaleView.Position
            End Get
        End Property

        Friend ReadOnly Property ViewMaximum As Double
            Get
                If Double.IsNaN(ScaleView.Position) OrElse Double.IsNaN(ScaleView.Size) Then Return Maximum
                Return ScaleView.Position + ScaleView.Size
            End Get
        End Property
    End Class

    Public Class Cursor
        Private ReadOnly area As ChartArea

        Public Property LineColor As Color = Color.Red
        Public Property Position As Double = Double.NaN

        Friend Sub New(ByVal owner As ChartArea)
            area = owner
        End Sub

        Public Sub SetCursorPosition(ByVal newPosition As Double)
            Position = newPosition
        End Sub

        ''' <summary>
        ''' Maps the pixel's X over the plot area to an axis value in the visible range, a whole number
        ''' when roundToBoundary is set.
        ''' </summary>
        Public Sub SetCursorPixelPosition(ByVal point As PointF, ByVal roundToBoundary As Boolean)
            Dim plot As Rectangle = area.Chart.PlotRectangle()
            Dim xMin As Double = area.AxisX.ViewMinimum
            Dim xMax As Double = area.AxisX.ViewMaximum
            Dim value As Double = xMin + (point.X - plot.Left) / plot.Width * (xMax - xMin)
            value = Math.Min(Math.Max(value, xMin), xMax)
            Position = If(roundToBoundary, Math.Round(value), value)
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public Property BackColor As Color = Color.White
        Public Property BorderColor As Color = Color.Black
        Public ReadOnly Property CursorX As Cursor
        Public ReadOnly Property Position As New ElementPosition

        Public Sub New()
            CursorX = New Cursor(Me)
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement

        Public Property Alignment As StringAlignment
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property DockedToChartArea As String = ""
        Public Property Docking As Docking
        Public Property Font As Font
        Public Property InterlacedRowsColor As Color
        Public Property IsTextAutoFit As Boolean = True
        Public Property ShadowColor As Color
        Public Property TitleBackColor As Color
        Public Property TitleSeparatorColor As Color
    End Class

    Public Class DataPoint
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Function AddY(ByVal yValue As Double) As Integer
            Add(New DataPoint With {.YValues = New Double() {yValue}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Public Property BorderWidth As Integer = 1
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType
        ''' <summary>
        ''' Black by default here, whereas the library's series starts with Color.Empty and takes
        ''' its colour from the chart's palette.
        ''' </summary>
        Public Property Color As Color = Color.Black
        Public Property LabelBackColor As Color
        Public Property LabelBorderColor As Color
        Public Property Legend As String = ""
        Public ReadOnly Property Points As New DataPointCollection
        Public Property YValueType As ChartValueType
    End Class

    ''' <summary>
    ''' Point i of a series is drawn at X = i. The chart repaints itself ten times a second, the rate at
    ''' which the meter is polled, so it shows what its callers changed without being told.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Const ScrollBarHeight As Integer = 14
        Private WithEvents RepaintTimer As New Timer With {.Interval = 100, .Enabled = True}

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Charting.Series)
        Public Property BorderlineColor As Color
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality

        Public Event AxisScrollBarClicked As EventHandler(Of ScrollBarEventArgs)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Charting.Series)(Me)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Function PlotRectangle() As Rectangle
            Return New Rectangle(8, 8, Math.Max(1, ClientSize.Width - 16), Math.Max(1, ClientSize.Height - 16 - ScrollBarHeight))
        End Function

        Private Sub RepaintTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RepaintTimer.Tick
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(Color.White)
            If ChartAreas.Count = 0 Then Return
            ' Only the first chart area is painted, with no legend, grid, tick marks, labels or
            ' titles, whereas the library draws every area and these elements from the properties
            ' kept above.
            Dim area As ChartArea = ChartAreas(0)
            Dim plot As Rectangle = PlotRectangle()
            Dim xMin As Double = area.AxisX.ViewMinimum
            Dim xMax As Double = area.AxisX.ViewMaximum
            ' The Y range ignores AxisY.ScaleView, which the library's chart honours when it
            ' draws.
            Dim yMin As Double = area.AxisY.Minimum
            Dim yMax As Double = area.AxisY.Maximum

            g.DrawRectangle(Pens.Black, plot)
            g.SetClip(plot)
            ' Every series is drawn in this one area whatever its ChartArea name, and its chart
            ' type, legend and YValueType are ignored.
            For Each line As Charting.Series In Series
                Dim first As Integer = CInt(Math.Max(0, Math.Floor(xMin)))
                Dim last As Integer = CInt(Math.Min(line.Points.Count - 1, Math.Ceiling(xMax)))
                If last - first < 1 Then Continue For
                Dim pixels(last - first) As PointF
                For i As Integer = first To last
                    pixels(i - first) = New PointF(CSng(plot.Left + (i - xMin) / (xMax - xMin) * plot.Width),
                                                   CSng(plot.Bottom - (line.Points(i).YValues(0) - yMin) / (yMax - yMin) * plot.Height))
                Next
                Using pen As New Pen(line.Color, line.BorderWidth)
                    g.DrawLines(pen, pixels)
                End Using
            Next
            ' A cursor that is not set (NaN) or outside the view fails this test.
            If area.CursorX.Position >= xMin AndAlso area.CursorX.Position <= xMax Then
                Dim x As Single = CSng(plot.Left + (area.CursorX.Position - xMin) / (xMax - xMin) * plot.Width)
                Using pen As New Pen(area.CursorX.LineColor)
                    g.DrawLine(pen, x, plot.Top, x, plot.Bottom)
                End Using
            End If
            g.ResetClip()

            ' The scroll bar strip, with a thumb for the view within Minimum to Maximum.
            Dim bar As New Rectangle(0, ClientSize.Height - ScrollBarHeight, ClientSize.Width, ScrollBarHeight)
            Dim scroll As AxisScrollBar = area.AxisX.ScrollBar
            Using back As New SolidBrush(scroll.BackColor)
                g.FillRectangle(back, bar)
            End Using
            Dim range As Double = area.AxisX.Maximum - area.AxisX.Minimum
            If range > 0 Then
                Dim thumb As New Rectangle(CInt(bar.Width * (xMin - area.AxisX.Minimum) / range), bar.Top + 2,
                                           Math.Max(4, CInt(bar.Width * (xMax - xMin) / range)), ScrollBarHeight - 4)
                Using button As New SolidBrush(scroll.ButtonColor), border As New Pen(scroll.LineColor)
                    g.FillRectangle(button, thumb)
                    g.DrawRectangle(border, thumb)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' A click on the scroll bar strip moves the view back (left half) or forward (right half) by
        ''' SmallScrollSize, within Minimum to Maximum, and raises AxisScrollBarClicked; other clicks are
        ''' the control's own MouseClick.
        ''' </summary>
        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            If e.Y < ClientSize.Height - ScrollBarHeight OrElse ChartAreas.Count = 0 Then
                MyBase.OnMouseClick(e)
                Return
            End If
            Dim axis As Axis = ChartAreas(0).AxisX
            Dim view As AxisScaleView = axis.ScaleView
            Dim position As Double = axis.ViewMinimum + If(e.X < ClientSize.Width \ 2, -view.SmallScrollSize, view.SmallScrollSize)
            view.Position = Math.Max(axis.Minimum, Math.Min(position, axis.Maximum - (axis.ViewMaximum - axis.ViewMinimum)))
            ' Raised after the view has moved, whereas the library raises AxisScrollBarClicked
            ' before scrolling so that a handler can set IsHandled and stop the scroll.
            RaiseEvent AxisScrollBarClicked(Me, New ScrollBarEventArgs())
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then RepaintTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
