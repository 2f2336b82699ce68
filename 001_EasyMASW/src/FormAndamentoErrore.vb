' Plots one blue line from paired x and y arrays on a chart whose title and axis labels are set at
' construction; each Disegna call fits the range to the data and replaces the previous curves.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Public Class FormAndamentoErrore
    Public Sub New(ByVal Name As String, ByVal Xlabel As String, ByVal Ylabel As String)
        InitializeComponent()
        Me.Text = Name
        chartErrore.HeaderText = Name
        chartErrore.AxisXTitle = Xlabel
        chartErrore.AxisYTitle = Ylabel
    End Sub


    Public Sub Disegna(ByVal xs As Double(), ByVal ys As Double())

        ' Null or empty input leaves the chart as it was.
        If xs Is Nothing OrElse xs.Length = 0 Then
            Return
        End If

        Dim pts(xs.Length - 1) As PointF
        Dim xmin As Double = Double.MaxValue
        Dim xmax As Double = Double.MinValue
        Dim ymax As Double = Double.MinValue

        For i As Integer = 0 To xs.Length - 1
            ' ys must be at least as long as xs; values are narrowed to Single.
            pts(i) = New PointF(CSng(xs(i)), CSng(ys(i)))
            If xs(i) < xmin Then xmin = xs(i)
            If xs(i) > xmax Then xmax = xs(i)
            If ys(i) > ymax Then ymax = ys(i)
        Next

        '  Evita range degeneri
        If ymax <= 0 Then ymax = 1
        ' A single point at x = 3 gives an x range of 3 to 4.
        If xmax <= xmin Then xmax = xmin + 1

        ' The y axis always starts at zero and goes up to the largest y.
        chartErrore.SetRange(xmin, xmax, 0, ymax)

        chartErrore.SetCurves(New List(Of HeatPickChart.Curve) From {
            New HeatPickChart.Curve With {.Pts = pts, .Col = Color.Blue, .Width = 1.5F, .AsLine = True}
        })

    End Sub

End Class
