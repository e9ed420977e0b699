' Stand-in for the chart control (Mono's System.Windows.Forms.DataVisualization is an empty
' shell): a plain renderer with only the members the program uses. SaveImage draws the points
' of the bound DataSource, the title and the axes into an image of the chart's size.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Linq

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum ChartColorPalette
        None
    End Enum

    Public Enum SeriesChartType
        Point
        Line
    End Enum

    Public Enum MarkerStyle
        None
        Cross
    End Enum

    Public Class NamedCollection(Of T As ChartElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Return Me.First(Function(element) element.Name = name)
            End Get
        End Property
    End Class

    Public Class ChartElement
        Public Property Name As String = ""
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single = 100
        Public Property Height As Single = 100

        ''' <summary>
        ''' The rectangle this position gives in percent of the area it lies in.
        ''' </summary>
        Friend Function Within(ByVal area As RectangleF) As RectangleF
            If Auto Then
                Return area
            End If
            Return New RectangleF(area.X + area.Width * X / 100, area.Y + area.Height * Y / 100,
                                  area.Width * Width / 100, area.Height * Height / 100)
        End Function
    End Class

    Public Class LabelStyle
        Public Property Font As New Font("Microsoft Sans Serif", 6.0!)
        Public Property Format As String = ""
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class Axis
        Public Property Enabled As AxisEnabled
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelStyle As New LabelStyle
        Public Property LineWidth As Integer = 1
        Public Property MajorGrid As New Grid
        Public Property Title As String = ""
        Public Property TitleFont As New Font("Microsoft Sans Serif", 8.0!)
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double = Double.NaN

        ''' <summary>
        ''' The axis' values from Minimum to Maximum, one each Interval.
        ''' </summary>
        Friend Function Ticks() As List(Of Double)
            Dim values As New List(Of Double)
            ' With Minimum, Maximum or Interval left at NaN, this stub draws no ticks or labels,
            ' and Scale puts every value at the axis' starting edge. The library instead works out
            ' automatic axis ranges and intervals.
            If Interval > 0 AndAlso Maximum > Minimum Then
                Dim count As Integer = CInt(Math.Floor((Maximum - Minimum) / Interval + 0.000001))
                For i As Integer = 0 To count
                    values.Add(Minimum + i * Interval)
                Next
            End If
            Return values
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartElement
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis
        Public Property BackColor As Color = Color.White
        Public Property Position As New ElementPosition
        Public Property InnerPlotPosition As New ElementPosition
    End Class

    Public Class Legend
        Inherits ChartElement
        Public Property Enabled As Boolean = True
    End Class

    Public Class Title
        Inherits ChartElement
        Public Property BackColor As Color = Color.Transparent
        Public Property Font As New Font("Microsoft Sans Serif", 8.0!)
        Public Property Text As String = ""
    End Class

    Public Class Series
        Inherits ChartElement
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Blue
        Public Property LabelBackColor As Color
        Public Property Legend As String = ""
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
    End Class

    Public Class SeriesCollection
        Inherits NamedCollection(Of Series)

        Public Overloads Function Add(ByVal name As String) As Series
            Dim newSeries As New Series With {.Name = name}
            Add(newSeries)
            Return newSeries
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property BackSecondaryColor As Color
        Public Property Palette As ChartColorPalette
        Public Property DataSource As Object
        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New NamedCollection(Of Title)

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub SaveImage(ByVal imageStream As IO.Stream, ByVal format As Imaging.ImageFormat)
            Using image As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(image)
                    Draw(g)
                End Using
                image.Save(imageStream, format)
            End Using
        End Sub

        Private Sub Draw(ByVal g As Graphics)
            g.Clear(BackColor)
            Dim whole As New RectangleF(0, 0, Width, Height)
            For Each chartTitle As Title In Titles
                Dim size As SizeF = g.MeasureString(chartTitle.Text, chartTitle.Font)
                g.DrawString(chartTitle.Text, chartTitle.Font, Brushes.Black, (Width - size.Width) / 2, 2)
            Next
            If ChartAreas.Count = 0 Then
                Return
            End If
            ' Only the first chart area is drawn, and each series lands in it whatever its
            ' ChartArea names. Legends and the palette are never drawn here, while the library
            ' draws every area and each enabled legend.
            Dim area As ChartArea = ChartAreas(0)
            Dim outer As RectangleF = area.Position.Within(whole)
            Dim plot As RectangleF = area.InnerPlotPosition.Within(outer)
            Using back As New SolidBrush(area.BackColor)
                g.FillRectangle(back, plot)
            End Using
            DrawAxes(g, area, plot)

            Dim table As DataTable = TryCast(DataSource, DataTable)
            If table Is Nothing Then
                Return
            End If
            For Each line As Series In Series
                Dim points As New List(Of PointF)
                For Each row As DataRow In table.Rows
                    If IsDBNull(row(line.XValueMember)) OrElse IsDBNull(row(line.YValueMembers)) Then
                        Continue For
                    End If
                    points.Add(New PointF(Scale(area.AxisX, CDbl(row(line.XValueMember)), plot.Left, plot.Right),
                                          Scale(area.AxisY, CDbl(row(line.YValueMembers)), plot.Bottom, plot.Top)))
                Next
                Using pen As New Pen(line.Color)
                    ' A Line series gets no markers in this stub, and a Point series is drawn only
                    ' with Cross markers, while the library also draws the markers of a line
                    ' series.
                    If line.ChartType = SeriesChartType.Line Then
                        If points.Count > 1 Then
                            g.DrawLines(pen, points.ToArray())
                        End If
                    ElseIf line.MarkerStyle = MarkerStyle.Cross Then
                        Dim half As Single = line.MarkerSize / 2.0!
                        For Each p As PointF In points
                            g.DrawLine(pen, p.X - half, p.Y, p.X + half, p.Y)
                            g.DrawLine(pen, p.X, p.Y - half, p.X, p.Y + half)
                        Next
                    End If
                End Using
            Next
        End Sub

        Private Sub DrawAxes(ByVal g As Graphics, ByVal area As ChartArea, ByVal plot As RectangleF)
            Using pen As New Pen(Color.Black, area.AxisX.LineWidth)
                g.DrawLine(pen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            End Using
            Using pen As New Pen(Color.Black, area.AxisY.LineWidth)
                g.DrawLine(pen, plot.Left, plot.Top, plot.Left, plot.Bottom)
            End Using
            If area.AxisY2.Enabled = AxisEnabled.True Then
                Using pen As New Pen(Color.Black, area.AxisY2.LineWidth)
                    g.DrawLine(pen, plot.Right, plot.Top, plot.Right, plot.Bottom)
                End Using
            End If
            For Each value As Double In area.AxisX.Ticks()
                Dim x As Single = Scale(area.AxisX, value, plot.Left, plot.Right)
                Dim text As String = value.ToString(area.AxisX.LabelStyle.Format)
                Dim size As SizeF = g.MeasureString(text, area.AxisX.LabelStyle.Font)
                If area.AxisX.MajorGrid.Enabled Then
                    g.DrawLine(Pens.LightGray, x, plot.Top, x, plot.Bottom)
                End If
                g.DrawLine(Pens.Black, x, plot.Bottom, x, plot.Bottom + 3)
                g.DrawString(text, area.AxisX.LabelStyle.Font, Brushes.Black, x - size.Width / 2, plot.Bottom + 3)
            Next
            For Each value As Double In area.AxisY.Ticks()
                Dim y As Single = Scale(area.AxisY, value, plot.Bottom, plot.Top)
                Dim text As String = value.ToString(area.AxisY.LabelStyle.Format)
                Dim size As SizeF = g.MeasureString(text, area.AxisY.LabelStyle.Font)
                If area.AxisY.MajorGrid.Enabled Then
                    g.DrawLine(Pens.LightGray, plot.Left, y, plot.Right, y)
                End If
                g.DrawString(text, area.AxisY.LabelStyle.Font, Brushes.Black, plot.Left - size.Width - 2, y - size.Height / 2)
            Next
            Dim xTitle As SizeF = g.MeasureString(area.AxisX.Title, area.AxisX.TitleFont)
            g.DrawString(area.AxisX.Title, area.AxisX.TitleFont, Brushes.Black, plot.Left + (plot.Width - xTitle.Width) / 2, Height - xTitle.Height - 1)
            Dim state As Drawing2D.GraphicsState = g.Save()
            Dim yTitle As SizeF = g.MeasureString(area.AxisY.Title, area.AxisY.TitleFont)
            g.TranslateTransform(1, plot.Top + (plot.Height + yTitle.Width) / 2)
            g.RotateTransform(-90)
            g.DrawString(area.AxisY.Title, area.AxisY.TitleFont, Brushes.Black, 0, 0)
            g.Restore(state)
        End Sub

        ''' <summary>
        ''' Where a value lies between the axis' Minimum and Maximum, from one end to the other.
        ''' </summary>
        Private Shared Function Scale(ByVal axis As Axis, ByVal value As Double, ByVal fromEnd As Single, ByVal toEnd As Single) As Single
            If Not (axis.Maximum > axis.Minimum) Then
                Return fromEnd
            End If
            Return CSng(fromEnd + (toEnd - fromEnd) * (value - axis.Minimum) / (axis.Maximum - axis.Minimum))
        End Function

    End Class

End Namespace
