' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build cannot open a
' window (Chart.BeginInit throws NotImplementedException). It holds only the members that the
' program's main window uses: a Chart keeps the points bound to its series and paints them as a
' plain pie, with a legend of their X values.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum

    Public Enum SeriesChartType
        Pie
    End Enum

    Public Class ChartNamedElement
        Public Property Name As String
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    ''' <summary>A list of chart elements that can also be looked up by name.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element is named " & name)
            End Get
        End Property
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Event Changed()

        ''' <summary>Replaces the points with one point a pair of X and Y values.</summary>
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal ParamArray yValues As IEnumerable())
            Clear()
            ' Only the first Y sequence is read, so each point gets a single Y value, while the
            ' real DataBindXY fills YValues from every sequence passed.
            Dim y As IEnumerator = yValues(0).GetEnumerator()
            For Each x In xValue
                y.MoveNext()
                Add(New DataPoint With {.AxisLabel = CStr(x), .YValues = New Double() {CDbl(y.Current)}})
            Next
            RaiseEvent Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        Public Property CustomProperties As String
        Public Property Font As Font
        Public Property Legend As String
        Public Property ToolTip As String
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Private ReadOnly owner As Control

        Friend Sub New(ByVal owner As Control)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            AddHandler item.Points.Changed, Sub() owner.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Private Shared ReadOnly SliceColours As Color() = {Color.SteelBlue, Color.Orange, Color.ForestGreen, Color.Firebrick, Color.MediumPurple, Color.SaddleBrown, Color.HotPink, Color.Gray, Color.Olive, Color.DarkCyan}

        Public Property BackSecondaryColor As Color
        Public Property BorderlineColor As Color
        Public Property BorderlineDashStyle As ChartDashStyle
        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' ChartType, CustomProperties, ToolTip, ChartArea, Legend and BackSecondaryColor are
        ''' stored but never read while painting, unlike the real chart, which draws according to
        ''' them.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim pie As Integer = Math.Max(0, Math.Min(ClientSize.Height, ClientSize.Width \ 2) - 8)
            For Each s As Series In Series
                Dim total As Double = 0
                For Each p In s.Points
                    total += p.YValues(0)
                Next
                Dim start As Single = -90
                Dim font As Font = If(s.Font, Me.Font)
                For i As Integer = 0 To s.Points.Count - 1
                    Dim p As DataPoint = s.Points(i)
                    Using brush As New SolidBrush(SliceColours(i Mod SliceColours.Length))
                        If total > 0 AndAlso pie > 0 Then
                            Dim sweep As Single = CSng(360 * p.YValues(0) / total)
                            g.FillPie(brush, 4, 4, pie, pie, start, sweep)
                            start += sweep
                        End If
                        Dim top As Integer = 4 + i * (font.Height + 2)
                        g.FillRectangle(brush, pie + 12, top + 2, font.Height - 4, font.Height - 4)
                        g.DrawString(p.AxisLabel, font, Brushes.Black, pie + 10 + font.Height, top)
                    End Using
                Next
            Next
            If BorderlineDashStyle = ChartDashStyle.Solid Then
                Using pen As New Pen(BorderlineColor)
                    g.DrawRectangle(pen, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
                End Using
            End If
        End Sub
    End Class

End Namespace
