' Stand-in for System.Windows.Forms.DataVisualization.Charting, compiled into the program only
' where the OS is not Windows: Mono's Chart throws NotImplementedException in ChartAreas.Add,
' so frmMain's InitializeComponent would fail. Only the members that frmMain uses; the chart
' draws its first series as a line, with the axis titles of its first chart area.

Imports System.Collections.ObjectModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Class Axis
        Public Property Title As String = ""
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    ''' <summary>
    ''' Holds bare Double Y values, whereas the library's DataPointCollection holds DataPoint
    ''' objects with X values and styles.
    ''' </summary>
    Public Class DataPointCollection
        Inherits Collection(Of Double)

        Friend chtOwner As Chart

        ''' <summary>
        ''' Reads yFields from each row by late binding; the library's DataBindY also accepts
        ''' several comma-separated field names, which this stub would treat as one.
        ''' </summary>
        Public Sub DataBindY(ByVal dataSource As IEnumerable, ByVal yFields As String)
            Clear()
            For Each objRow As Object In dataSource
                Add(CDbl(objRow(yFields)))
            Next
            chtOwner?.Invalidate()
        End Sub

    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property IsVisibleInLegend As Boolean = True
        ''' <summary>
        ''' Defaults to Line here; the library's Series defaults to Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Friend chtOwner As Chart

        Protected Overrides Sub InsertItem(ByVal intIndex As Integer, ByVal serItem As Series)
            serItem.Points.chtOwner = chtOwner
            MyBase.InsertItem(intIndex, serItem)
        End Sub

    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection With {.chtOwner = Me}

        Public Sub New()
            BackColor = Color.White
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

            Dim rctPlot As New Rectangle(50, 10, Width - 60, Height - 50)
            Dim dblMax As Double
            Dim ptsLine As New List(Of PointF)

            e.Graphics.DrawRectangle(Pens.Gray, rctPlot)
            If ChartAreas.Count > 0 Then
                e.Graphics.DrawString(ChartAreas(0).AxisX.Title, Font, Brushes.Black, rctPlot.Left + rctPlot.Width \ 2 - 20, rctPlot.Bottom + 20)
                e.Graphics.DrawString(ChartAreas(0).AxisY.Title, Font, Brushes.Black, 2, rctPlot.Top)
            End If
            If Series.Count = 0 OrElse Series(0).Points.Count < 2 Then
                Return
            End If

            dblMax = Math.Max(Series(0).Points.Max(), 0.001)
            e.Graphics.DrawString(FormatNumber(dblMax, 2), Font, Brushes.Black, 2, rctPlot.Top + 15)
            For intPoint As Integer = 0 To Series(0).Points.Count - 1
                ptsLine.Add(New PointF(rctPlot.Left + CSng(rctPlot.Width * intPoint / (Series(0).Points.Count - 1)), rctPlot.Bottom - CSng(rctPlot.Height * Series(0).Points(intPoint) / dblMax)))
            Next
            e.Graphics.DrawLines(Pens.Blue, ptsLine.ToArray())

        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
