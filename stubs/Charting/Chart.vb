' Stand-in for the Chart control of System.Windows.Forms.DataVisualization.Charting (the framework's
' chart library): Mono ships that assembly without the control (its BeginInit throws
' NotImplementedException), and no registry serves one for net48. Only what the chart screens use
' (frmGraficoVentasXfecha, frmGraficoComprasXfecha): Chart.ChartAreas / Legends / Series, ChartArea and
' Legend (Name), Series (Name, ChartArea, Legend, ChartType, Points), the series' Add(Series),
' Add(name), Clear and Item(name), Points.AddXY(x, y) and SeriesChartType.Column.
' It draws each series' points as plain columns with their x labels, scaled to the largest value.
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column = 10
    End Enum

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Serie As Series

        Public Function AddXY(xValue As Object, yValue As Object) As DataPoint
            Dim punto As New DataPoint With {.AxisLabel = Convert.ToString(xValue), .YValues = {Convert.ToDouble(yValue)}}
            Add(punto)
            If Serie.Grafico IsNot Nothing Then Serie.Grafico.Invalidate()
            Return punto
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public ReadOnly Property Points As New DataPointCollection With {.Serie = Me}
        Friend Grafico As Chart
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly Grafico As Chart

        Friend Sub New(grafico As Chart)
            Me.Grafico = grafico
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim serie As New Series With {.Name = name}
            Add(serie)
            Return serie
        End Function

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Grafico = Grafico
            MyBase.InsertItem(index, item)
            Grafico.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Grafico.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection

        Private Shared ReadOnly Colores As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen}

        Public Sub New()
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' One slot per point, series after series; columns grow from the bottom line up to their value.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim puntos = Series.SelectMany(Function(s, i) s.Points.Select(Function(p) (p, i))).ToList()
            Dim maximo = puntos.Select(Function(x) x.p.YValues(0)).DefaultIfEmpty(0).Max()
            If maximo <= 0 Then Return
            Dim alto = Font.Height
            Dim area As New Rectangle(10, 10, Width - 20, Height - 20 - alto)
            Dim ancho = area.Width / puntos.Count
            e.Graphics.DrawLine(Pens.Black, area.Left, area.Bottom, area.Right, area.Bottom)
            Using formato As New StringFormat With {.Alignment = StringAlignment.Center}
                For n = 0 To puntos.Count - 1
                    Dim columna = CSng(area.Height * puntos(n).p.YValues(0) / maximo)
                    Using pincel As New SolidBrush(Colores(puntos(n).i Mod Colores.Length))
                        e.Graphics.FillRectangle(pincel, CSng(area.Left + ancho * (n + 0.2)), area.Bottom - columna, CSng(ancho * 0.6), columna)
                    End Using
                    e.Graphics.DrawString(puntos(n).p.AxisLabel, Font, Brushes.Black, New RectangleF(CSng(area.Left + ancho * n), area.Bottom + 2, CSng(ancho), alto), formato)
                Next
            End Using
        End Sub
    End Class

End Namespace
