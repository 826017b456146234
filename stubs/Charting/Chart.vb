' Stand-in for the .NET Framework's Chart control (Mono's System.Windows.Forms.DataVisualization
' is a non-working stub). Written for this project; it has only the members Form3 uses and draws
' a plain line chart: title, axis titles, legend and one line per series.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum TextStyle
        [Default]
        Shadow
    End Enum

    Public Enum BorderSkinStyle
        None
        FrameThin4
    End Enum

    Public Enum ChartColorPalette
        None
    End Enum

    Public Enum SeriesChartType
        FastLine
    End Enum

    Public Enum ChartDashStyle
        NotSet
    End Enum

    ' Elements that repaint their chart when they change; the collections tell them which chart.
    Friend Interface IChartElement
        Property Chart As Chart
    End Interface

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Public Property BackSecondaryColor As Color
        Public Property BorderlineWidth As Integer
        ''' <summary>
        ''' BorderSkin and Palette are only stored here and OnPaint never reads them, so no skin
        ''' frame or palette colours are drawn, unlike the .NET Framework Chart.
        ''' </summary>
        Public ReadOnly Property BorderSkin As New BorderSkin()
        Public Property Palette As ChartColorPalette
        ''' <summary>
        ''' Legend objects added to this collection are never read: a legend is drawn whenever any
        ''' series has IsVisibleInLegend set. The .NET Framework Chart draws one only for each
        ''' Legend in this collection.
        ''' </summary>
        Public ReadOnly Property ChartAreas As New ChartCollection(Of ChartArea) With {.ChartOf = Function() Me}
        Public ReadOnly Property Legends As New ChartCollection(Of Legend) With {.ChartOf = Function() Me}
        Public ReadOnly Property Series As New SeriesCollection With {.ChartOf = Function() Me}
        Public ReadOnly Property Titles As New TitleCollection With {.ChartOf = Function() Me}

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.Clear(Color.White)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim box = Rectangle.Inflate(ClientRectangle, -8, -8)
            Dim center As New StringFormat With {.Alignment = StringAlignment.Center}

            ' Title centred at the top; the Shadow style adds a grey copy 2 pixels down and right.
            If Titles.Count > 0 Then
                Using f As New Font(Font.FontFamily, Font.Size + 4, FontStyle.Bold)
                    Dim t = Titles(0)
                    If t.TextStyle = TextStyle.Shadow Then g.DrawString(t.Text, f, Brushes.Gray, New RectangleF(box.X + 2, box.Y + 2, box.Width, f.Height), center)
                    g.DrawString(t.Text, f, Brushes.Black, New RectangleF(box.X, box.Y, box.Width, f.Height), center)
                    box = Rectangle.FromLTRB(box.Left, box.Top + f.Height + 4, box.Right, box.Bottom)
                End Using
            End If

            ' Legend at the right: a colour swatch and the name of each series shown in it.
            Dim shown = Series.Where(Function(s) s.IsVisibleInLegend).ToList()
            If shown.Count > 0 Then
                Dim w = CInt(shown.Max(Function(s) g.MeasureString(s.Name, Font).Width)) + 24
                For i = 0 To shown.Count - 1
                    Dim y = box.Top + 10 + i * (Font.Height + 4)
                    Using b As New SolidBrush(shown(i).Color)
                        g.FillRectangle(b, box.Right - w, y + 3, 16, Font.Height - 6)
                        g.DrawString(shown(i).Name, Font, b, box.Right - w + 20, y)
                    End Using
                Next
                box = Rectangle.FromLTRB(box.Left, box.Top, box.Right - w - 8, box.Bottom)
            End If

            ' One scale for all series: min/max X and Y over every point held.
            Dim pts = Series.SelectMany(Function(s) s.Points).DefaultIfEmpty(New DataPoint(0, 0)).ToList()
            Dim minX = pts.Min(Function(p) p.XValue), maxX = pts.Max(Function(p) p.XValue)
            Dim minY = pts.Min(Function(p) p.YValues(0)), maxY = pts.Max(Function(p) p.YValues(0))
            If maxX <= minX Then maxX = minX + 1
            If maxY <= minY Then minY -= 1 : maxY += 1

            ' Plot rectangle, leaving room for the axis titles and the value labels.
            Dim area = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea())
            Dim xFont = If(area.AxisX.TitleFont, Font), yFont = If(area.AxisY.TitleFont, Font)
            Dim yLabels = Enumerable.Range(0, 5).Select(Function(i) (minY + (maxY - minY) * i / 4).ToString("G5")).ToList()
            Dim labelW = CInt(yLabels.Max(Function(t) g.MeasureString(t, Font).Width))
            Dim plot = Rectangle.FromLTRB(box.Left + yFont.Height + labelW + 8, box.Top + Font.Height \ 2,
                                          box.Right - 20, box.Bottom - xFont.Height - Font.Height - 8)
            If plot.Width < 2 OrElse plot.Height < 2 Then Return

            ' Axis titles: X centred below the plot, Y turned upright at the left.
            Using xBrush As New SolidBrush(area.AxisX.TitleForeColor), yBrush As New SolidBrush(area.AxisY.TitleForeColor)
                g.DrawString(area.AxisX.Title, xFont, xBrush, New RectangleF(plot.X, box.Bottom - xFont.Height, plot.Width, xFont.Height), center)
                g.TranslateTransform(box.Left, plot.Top + plot.Height \ 2)
                g.RotateTransform(-90)
                g.DrawString(area.AxisY.Title, yFont, yBrush, 0, 0, center)
                g.ResetTransform()
            End Using

            ' A light grid with value labels, then the axes.
            Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            For i = 0 To 4
                Dim gx = plot.Left + plot.Width * i \ 4, gy = plot.Bottom - plot.Height * i \ 4
                g.DrawLine(Pens.Gainsboro, gx, plot.Top, gx, plot.Bottom)
                g.DrawLine(Pens.Gainsboro, plot.Left, gy, plot.Right, gy)
                g.DrawString((minX + (maxX - minX) * i / 4).ToString("G5"), Font, Brushes.Black, gx, plot.Bottom + 2, center)
                g.DrawString(yLabels(i), Font, Brushes.Black, plot.Left - 2, gy, right)
            Next
            g.DrawLines(Pens.Black, {New Point(plot.Left, plot.Top), New Point(plot.Left, plot.Bottom), New Point(plot.Right, plot.Bottom)})

            ' Each series as a line in its colour.
            For Each s In Series.Where(Function(x) x.Points.Count > 1)
                Using pen As New Pen(s.Color, 1.5F)
                    g.DrawLines(pen, s.Points.Select(Function(p) New PointF(
                        CSng(plot.Left + (p.XValue - minX) / (maxX - minX) * plot.Width),
                        CSng(plot.Bottom - (p.YValues(0) - minY) / (maxY - minY) * plot.Height))).ToArray())
                End Using
            Next
        End Sub
    End Class

    ' Collection of chart parts or points: adding, removing or replacing one repaints the chart.
    Public Class ChartCollection(Of T)
        Inherits Collection(Of T)

        ' Finds the chart to repaint (for points: the chart their series belongs to, if any yet).
        Friend ChartOf As Func(Of Chart)

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, Attach(item))
            Changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, Attach(item))
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub

        Private Function Attach(item As T) As T
            If TypeOf item Is IChartElement Then DirectCast(item, IChartElement).Chart = ChartOf()
            Return item
        End Function

        Private Sub Changed()
            If ChartOf() IsNot Nothing Then ChartOf().Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartCollection(Of Series)

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                ' A name that is not in the collection throws InvalidOperationException from
                ' First, where the .NET Framework collection throws ArgumentException.
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class TitleCollection
        Inherits ChartCollection(Of Title)

        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    Public Class BorderSkin
        Public Property BackSecondaryColor As Color
        Public Property PageColor As Color
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class ChartArea
        Implements IChartElement

        Friend Property Chart As Chart Implements IChartElement.Chart
        Public Property Name As String
        Public Property BackColor As Color
        Public Property BackSecondaryColor As Color
        Public ReadOnly Property AxisX As New Axis With {.Area = Me}
        Public ReadOnly Property AxisY As New Axis With {.Area = Me}
    End Class

    Public Class Axis
        Friend Area As ChartArea
        Private titleText As String = ""

        Public Property Title As String
            Get
                Return titleText
            End Get
            Set(value As String)
                titleText = value
                If Area.Chart IsNot Nothing Then Area.Chart.Invalidate()
            End Set
        End Property

        Public Property TitleFont As Font
        Public Property TitleForeColor As Color = Color.Black
        ''' <summary>
        ''' MinorTickMark.Enabled is only stored and no tick marks are drawn, unlike the .NET
        ''' Framework Chart.
        ''' </summary>
        Public ReadOnly Property MinorTickMark As New TickMark()
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Series
        Implements IChartElement

        Friend Property Chart As Chart Implements IChartElement.Chart
        Public Property Name As String = ""
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        ''' <summary>
        ''' Color starts as Black here, unlike the .NET Framework Series, whose Color is empty until
        ''' set.
        ''' </summary>
        Public Property Color As Color = Color.Black
        Public Property MarkerSize As Integer = 5
        Public Property MarkerBorderWidth As Integer = 1
        Public Property MarkerStep As Integer = 1
        Public Property LabelAngle As Integer
        Public Property IsVisibleInLegend As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection With {.ChartOf = Function() Chart}

        ' Nothing to reset: this stand-in draws no markers or labels.
        Public Sub SetDefault(ByVal value As Boolean)
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ChartCollection(Of DataPoint)

        Public Function AddXY(x As Double, y As Double) As Integer
            Add(New DataPoint(x, y))
            Return Count - 1
        End Function
    End Class

    Public Class DataPoint
        Public Sub New(x As Double, y As Double)
            XValue = x
            YValues = {y}
        End Sub

        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property AxisLabel As String
        Public Property BorderDashStyle As ChartDashStyle
        Public Property Color As Color
        Public Property IsValueShownAsLabel As Boolean
        Public Property Label As String
        Public Property LegendText As String
    End Class

    Public Class Title
        Implements IChartElement

        Private titleText As String = ""
        Friend Property Chart As Chart Implements IChartElement.Chart

        Public Property Text As String
            Get
                Return titleText
            End Get
            Set(value As String)
                titleText = value
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property

        Public Property TextStyle As TextStyle
    End Class

End Namespace
