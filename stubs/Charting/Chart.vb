' Stand-in for the Windows Forms chart control (System.Windows.Forms.DataVisualization.Charting): Mono's build of it
' throws NotImplementedException from Chart.BeginInit and from adding a chart area, so no chart can be made.
' Written from PROFIT's calls only (TransactionChart): a chart keeps its areas, legends and series by name; a series
' keeps its points (an X label and a Y value) and its type (Column, Bar or Line). The control paints the series
' over the X labels in the order they first came, with a legend of the series names.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only three of the library's chart types are here, with the library's numeric values; the
    ''' painting below treats every value other than Bar and Line as Column.
    ''' </summary>
    Public Enum SeriesChartType
        Line = 3
        Bar = 7
        Column = 10
    End Enum

    Public Class ChartNamedElement
        Public Property Name As String = ""
        Friend Owner As Chart
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    ''' <summary>Areas, legends or series of a chart, found by index or by name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly chart As Chart

        Friend Sub New(ByVal chart As Chart)
            Me.chart = chart
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("A chart element with the name '" & name & "' could not be found in the '" & GetType(T).Name & "Collection'.")
            End Get
        End Property

        ''' <summary>
        ''' The library rejects an element whose name is already in the collection, but this stub
        ''' accepts it, and the name indexer then returns the first match.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Owner = chart
            MyBase.InsertItem(index, item)
            chart.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly series As Series

        Friend Sub New(ByVal series As Series)
            Me.series = series
        End Sub

        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue() As Object) As Integer
            Add(New DataPoint With {.AxisLabel = Convert.ToString(xValue), .YValues = yValue.Select(Function(y) Convert.ToDouble(y)).ToArray()})
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            If series.Owner IsNot Nothing Then series.Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If series.Owner IsNot Nothing Then series.Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Private _type As SeriesChartType = SeriesChartType.Column

        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public ReadOnly Property Points As DataPointCollection

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Property ChartType As SeriesChartType
            Get
                Return _type
            End Get
            Set(ByVal value As SeriesChartType)
                _type = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette() As Color = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146)}

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            BackColor = Color.White
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' The plot takes the left part; the legend lists the series on the right. Column: one bar per series side by
        ' side over each label; Bar: the same, lying along the labels down the left; Line: the points joined.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Unlike the library, this draws no axes, gridlines, tick values or titles: only the
            ' frame, the legend, the labels and the series, scaled against the largest first Y
            ' value (at least 1).
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim labels = Series.SelectMany(Function(s) s.Points.Select(Function(p) p.AxisLabel)).Distinct().ToList()
            Dim top = Math.Max(1.0, Series.SelectMany(Function(s) s.Points.Select(Function(p) p.YValues(0))).DefaultIfEmpty(0).Max())
            Dim plot As New Rectangle(50, 10, Math.Max(Width - 200, 10), Math.Max(Height - 40, 10))
            g.DrawRectangle(Pens.Gray, plot)
            For i = 0 To Series.Count - 1
                Dim y = 10 + i * 20
                Using b As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillRectangle(b, plot.Right + 15, y, 12, 12)
                End Using
                g.DrawString(Series(i).Name, Font, Brushes.Black, plot.Right + 32, y)
            Next
            If labels.Count = 0 Then Return
            Dim slot = If(Series.Any(Function(s) s.ChartType = SeriesChartType.Bar), plot.Height, plot.Width) / labels.Count
            For k = 0 To labels.Count - 1
                If Series.Any(Function(s) s.ChartType = SeriesChartType.Bar) Then
                    g.DrawString(labels(k), Font, Brushes.Black, 2, plot.Top + CSng(slot * k))
                Else
                    g.DrawString(labels(k), Font, Brushes.Black, plot.Left + CSng(slot * k), plot.Bottom + 4)
                End If
            Next
            For i = 0 To Series.Count - 1
                Dim s = Series(i)
                Using b As New SolidBrush(Palette(i Mod Palette.Length)), p As New Pen(Palette(i Mod Palette.Length), 2)
                    Dim last As PointF? = Nothing
                    For Each pt In s.Points
                        Dim k = labels.IndexOf(pt.AxisLabel)
                        Dim share = pt.YValues(0) / top
                        Dim w = slot / (Series.Count + 1)
                        Select Case s.ChartType
                            Case SeriesChartType.Bar
                                g.FillRectangle(b, plot.Left, CSng(plot.Top + slot * k + w * i), CSng(plot.Width * share), CSng(w))
                            Case SeriesChartType.Line
                                Dim here As New PointF(CSng(plot.Left + slot * k + slot / 2), CSng(plot.Bottom - plot.Height * share))
                                If last.HasValue Then g.DrawLine(p, last.Value, here)
                                last = here
                            Case Else
                                Dim h = CSng(plot.Height * share)
                                g.FillRectangle(b, CSng(plot.Left + slot * k + w * i), plot.Bottom - h, CSng(w), h)
                        End Select
                    Next
                End Using
            Next
        End Sub
    End Class

End Namespace
