' Stand-in for System.Windows.Forms.DataVisualization.Charting (the WinForms chart control), whose
' Mono build throws NotImplementedException in ChartAreas.Add and Series.Add. Compiled as source into
' qualera, so it takes precedence over the framework assembly. Only the members the program uses:
' it draws each series of the bound DataSource as plain bars, one label and value per row.
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum GradientStyle
        None
        DiagonalRight
    End Enum

    Public Enum ChartHatchStyle
        None
        BackwardDiagonal
    End Enum

    Public Enum SeriesChartType
        Column
        Pie
    End Enum

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class BorderSkin
        Public Property PageColor As Drawing.Color
    End Class

    Public Class Series
        Public Sub New()
        End Sub
        Public Sub New(nome As String)
            Name = nome
        End Sub
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public Property BackHatchStyle As ChartHatchStyle
        Public Property XValueMember As String
        Public Property YValueMembers As String
        Public Property ToolTip As String
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New List(Of ChartArea)
        Public ReadOnly Property Legends As New List(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection(Me)
        ''' <summary>
        ''' BorderSkin, BackGradientStyle, BorderlineColor and the Legends list are only stored and
        ''' never drawn in this stub, unlike the real Chart, which renders them.
        ''' </summary>
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderlineColor As Drawing.Color

        Private _dati As Object
        Public Property DataSource As Object
            Get
                Return _dati
            End Get
            Set(value As Object)
                _dati = value
                Invalidate()
            End Set
        End Property

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The label and value of each row of the bound table for a series.</summary>
        Public Function Punti(s As Series) As List(Of KeyValuePair(Of String, Double))
            Dim ris As New List(Of KeyValuePair(Of String, Double))
            ' Only a DataTable yields points in this stub. The real Chart also binds DataView,
            ' DataSet and other enumerable sources, which here are drawn as empty series.
            Dim dt = TryCast(_dati, DataTable)
            If dt Is Nothing OrElse String.IsNullOrEmpty(s.YValueMembers) Then Return ris
            For Each r As DataRow In dt.Rows
                Dim x = If(String.IsNullOrEmpty(s.XValueMember), "", Convert.ToString(r(s.XValueMember)))
                Dim y = If(IsDBNull(r(s.YValueMembers)), 0.0, Convert.ToDouble(r(s.YValueMembers)))
                ris.Add(New KeyValuePair(Of String, Double)(x, y))
            Next
            Return ris
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim y0 = 10
            For Each s In Series
                Dim punti = Me.Punti(s)
                g.DrawString(s.Name, Font, Drawing.Brushes.White, 5, y0)
                y0 += 20
                Dim massimo = If(punti.Count = 0, 0, punti.Max(Function(p) Math.Abs(p.Value)))
                For Each p In punti
                    Dim larghezza = If(massimo = 0, 0, CInt((Width - 160) * Math.Abs(p.Value) / massimo))
                    g.DrawString(p.Key, Font, Drawing.Brushes.White, 5, y0)
                    g.FillRectangle(Drawing.Brushes.Orange, 80, y0, Math.Max(larghezza, 1), 14)
                    g.DrawString(p.Value.ToString("N2"), Font, Drawing.Brushes.White, 85 + larghezza, y0)
                    y0 += 18
                Next
            Next
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits List(Of Series)
        Private ReadOnly _grafico As Chart
        Public Sub New(grafico As Chart)
            _grafico = grafico
        End Sub
        Public Overloads Sub Add(s As Series)
            MyBase.Add(s)
            _grafico.Invalidate()
        End Sub
    End Class

End Namespace
