' Stand-in for System.Windows.Forms.DataVisualization.Charting. Mono ships that assembly as an
' unimplemented shell (Chart.BeginInit and ChartAreas.Add throw NotImplementedException), so the
' program builds against this small chart control instead: the members the program calls, with
' series of points drawn as columns or lines on plain axes, and a legend.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column = 10
        Line = 3
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)(Function(n) New ChartArea(n))
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)(Function(n) New Legend(n))
        Public ReadOnly Property Series As New NamedCollection(Of Series)(Function(n) New Series(n))

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            ChartAreas.Owner = Me : Legends.Owner = Me : Series.Owner = Me
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            ' Draws only the first chart area and the first legend, and never reads a series'
            ' ChartArea or Legend names, whereas the library places each series in the area and
            ' legend it names.
            Dim area = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea(""))
            Dim legendWidth = If(Legends.Count > 0, 140, 0)
            Dim plot As New Rectangle(60, 10, Math.Max(10, Width - 80 - legendWidth), Math.Max(10, Height - 40))
            If area.BackColor <> Color.Empty AndAlso area.BackColor <> Color.Transparent Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If
            Dim labels As New List(Of String)
            Dim maxY = 0.0
            For Each s In Series
                For Each p In s.Points
                    If Not labels.Contains(p.AxisLabel) Then labels.Add(p.AxisLabel)
                    maxY = Math.Max(maxY, p.YValue)
                Next
            Next
            ' The value axis always starts at zero and ends at the largest point, or at 1 when no
            ' point is above zero. Negative values fall below the plot instead of widening the
            ' axis, as the library's automatic scaling would.
            If maxY <= 0 Then maxY = 1
            Dim font = If(area.AxisY.LabelStyle.Font, Me.Font)
            Using axisPen As New Pen(If(area.AxisX.LineColor = Color.Empty, Color.Black, area.AxisX.LineColor)),
                  gridPen As New Pen(Color.FromArgb(80, If(area.AxisY.MajorGrid.LineColor = Color.Empty, Color.Gray, area.AxisY.MajorGrid.LineColor))),
                  textBrush As New SolidBrush(If(area.AxisY.LabelStyle.ForeColor = Color.Empty, Color.Black, area.AxisY.LabelStyle.ForeColor))
                For i = 0 To 4
                    Dim y = plot.Bottom - CInt(plot.Height * i / 4)
                    g.DrawLine(gridPen, plot.Left, y, plot.Right, y)
                    g.DrawString((maxY * i / 4).ToString(If(area.AxisY.LabelStyle.Format, "")), font, textBrush, 0, y - 7)
                Next
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                Dim slot = plot.Width / Math.Max(1, labels.Count)
                For i = 0 To labels.Count - 1
                    g.DrawString(labels(i), font, textBrush, CSng(plot.Left + slot * i), plot.Bottom + 2)
                Next
                Dim colours = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.DarkOrange, Color.MediumPurple, Color.Goldenrod}
                Dim columns = Series.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList()
                Dim legendY = plot.Top
                For si = 0 To Series.Count - 1
                    Dim s = Series(si)
                    Dim colour = colours(si Mod colours.Length)
                    Dim pts = s.Points.Select(Function(p) New PointF(CSng(plot.Left + slot * labels.IndexOf(p.AxisLabel) + slot / 2),
                                                                     CSng(plot.Bottom - plot.Height * p.YValue / maxY))).ToList()
                    If s.ChartType = SeriesChartType.Column Then
                        Dim barWidth = CSng(slot * 0.8 / Math.Max(1, columns.Count))
                        Dim offset = CSng(-slot * 0.4 + barWidth * columns.IndexOf(s))
                        Using b As New SolidBrush(colour)
                            For Each p In pts
                                g.FillRectangle(b, p.X + offset, p.Y, barWidth, plot.Bottom - p.Y)
                            Next
                        End Using
                    ElseIf pts.Count > 0 Then
                        Using linePen As New Pen(colour, 2)
                            If pts.Count > 1 Then g.DrawLines(linePen, pts.ToArray())
                            For Each p In pts
                                g.FillEllipse(Brushes.Black, p.X - 2, p.Y - 2, 4, 4)
                            Next
                        End Using
                    End If
                    If Legends.Count > 0 AndAlso s.IsVisibleInLegend Then
                        Using b As New SolidBrush(colour), lb As New SolidBrush(If(Legends(0).ForeColor = Color.Empty, Color.Black, Legends(0).ForeColor))
                            g.FillRectangle(b, plot.Right + 10, legendY + 3, 10, 10)
                            g.DrawString(s.Name, Me.Font, lb, plot.Right + 24, legendY)
                        End Using
                        legendY += 18
                    End If
                Next
            End Using
        End Sub
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String
    End Class

    Public Class NamedCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Private ReadOnly make As Func(Of String, T)
        Friend Owner As Control

        Friend Sub New(make As Func(Of String, T))
            Me.make = make
        End Sub

        Public Overloads Function Add(name As String) As T
            Dim item = make(name)
            Add(item)
            Return item
        End Function

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Me.First(Function(x) x.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If Me.Any(Function(x) x.Name = item.Name) Then Throw New ArgumentException("'" & item.Name & "' is already in the collection.")
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property BackColor As Color
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Axis
        Public Property LineColor As Color
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class LabelStyle
        Public Property Font As Font
        Public Property Format As String
        Public Property ForeColor As Color
    End Class

    Public Class Grid
        Public Property LineColor As Color
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsVisibleInLegend As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    ''' <summary>
    ''' A point holds a single YValue here, whereas the library's DataPoint keeps an array named
    ''' YValues and has no YValue member.
    ''' </summary>
    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValue As Double
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        ''' <summary>Adds a point; the x value becomes the axis label, the y value is read as a number.</summary>
        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Dim y As Double
            Double.TryParse(Convert.ToString(yValue), y)
            Add(New DataPoint With {.AxisLabel = Convert.ToString(xValue), .YValue = y})
            Return Count - 1
        End Function
    End Class
End Namespace
