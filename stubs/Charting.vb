' Stand-in for System.Windows.Forms.DataVisualization.Charting, which Mono does not implement
' (Chart.BeginInit throws NotImplementedException). Compiled into the program only on builds
' outside Windows. It keeps the members that main calls and hands the drawing on to ZedGraph.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports ZedGraph

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Imitates the part of the WinForms chart that the program uses, and draws it with ZedGraph.
    ''' On each paint, print or image save, Render builds a new GraphPane from the first chart area.
    ''' It copies that area's axis limits and every series' points into the pane, then draws each
    ''' title over the whole control.
    ''' </summary>
    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    <Flags()> Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        WordWrap = 32
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
    End Enum

    Public Enum ChartColorPalette
        None
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum SeriesChartType
        Line
        FastLine
    End Enum

    Public Enum MarkerStyle
        None
        Circle
    End Enum

    Public Enum ChartImageFormat
        Jpeg
        Bmp
    End Enum

    ''' <summary>A position in percent of the chart.</summary>
    Public Class ElementPosition
        ''' <summary>
        ''' Setting X, Y, Width or Height leaves Auto unchanged here, whereas the real class turns
        ''' Auto off. A chart area therefore keeps filling the whole control until Auto is set to
        ''' False.
        ''' </summary>
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single

        Friend Function ToRectangle(ByVal bounds As RectangleF) As RectangleF
            Return New RectangleF(bounds.X + bounds.Width * X / 100, bounds.Y + bounds.Height * Y / 100, bounds.Width * Width / 100, bounds.Height * Height / 100)
        End Function
    End Class

    Public Class Grid
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class Cursor
        Public Property Interval As Double
    End Class

    ''' <summary>An axis; NaN in Minimum, Maximum or Interval leaves that value automatic.</summary>
    Public Class Axis
        Public Property Enabled As AxisEnabled
        Public Property InterlacedColor As Color
        Public Property LabelAutoFitMaxFontSize As Integer
        Public Property LabelAutoFitMinFontSize As Integer
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double = Double.NaN
        Public Property MinorGrid As New Grid
        Public Property Title As String = ""
        Public Property TitleFont As Font

        Friend Sub ApplyTo(ByVal axis As ZedGraph.Axis)
            axis.Title.Text = Title
            If TitleFont IsNot Nothing Then axis.Title.FontSpec.Size = TitleFont.Size
            axis.Scale.MinAuto = Double.IsNaN(Minimum)
            If Not axis.Scale.MinAuto Then axis.Scale.Min = Minimum
            axis.Scale.MaxAuto = Double.IsNaN(Maximum)
            If Not axis.Scale.MaxAuto Then axis.Scale.Max = Maximum
            axis.Scale.MajorStepAuto = Double.IsNaN(Interval)
            If Not axis.Scale.MajorStepAuto Then axis.Scale.MajorStep = Interval
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color = Color.White
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property AxisX2 As New Axis
        Public Property AxisY2 As New Axis
        Public Property CursorX As New Cursor
        Public Property Position As New ElementPosition
        Public Property InnerPlotPosition As New ElementPosition
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collections.ObjectModel.Collection(Of DataPoint)

        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            ' Both values go through CDbl, so a DateTime x value throws here, while the real AddXY
            ' stores it as an OLE Automation date.
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = {CDbl(yValue)}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType
        Public Property Color As Color = Color.Empty
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property Font As Font
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color
        Public Property MarkerBorderColor As Color = Color.Empty
        Public Property MarkerImageTransparentColor As Color
        Public Property XValueType As ChartValueType
        Public Property IsVisibleInLegend As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection

        Friend Sub AddTo(ByVal pane As GraphPane)
            Dim list As New PointPairList
            For Each p As DataPoint In Points
                list.Add(p.XValue, p.YValues(0))
            Next
            Dim lineColor As Color = If(Color.IsEmpty, Color.Red, Color)
            Dim curve As LineItem = pane.AddCurve(Name, list, lineColor, If(MarkerStyle = MarkerStyle.Circle, SymbolType.Circle, SymbolType.None))
            curve.Line.Width = BorderWidth
            curve.Symbol.Size = MarkerSize
            curve.Symbol.Fill = New Fill(MarkerColor)
            curve.Symbol.Border.Color = If(MarkerBorderColor.IsEmpty, lineColor, MarkerBorderColor)
        End Sub
    End Class

    Public Class Title
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Font As Font = New Font("Arial", 8)
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Empty
        Public Property Position As New ElementPosition
        Public Property DockedToChartArea As String = ""
        Public Property Docking As Docking

        Friend Sub Draw(ByVal g As Graphics, ByVal bounds As RectangleF)
            If Not Visible Then Return
            ' Docking and DockedToChartArea are not used. With the default zero-size Position, the
            ' text is centred on the top-left corner of bounds, whereas the real chart docks an
            ' automatically placed title.
            Dim box As RectangleF = Position.ToRectangle(bounds)
            If Not BackColor.IsEmpty Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, box)
                End Using
            End If
            Using b As New SolidBrush(ForeColor), f As New StringFormat
                f.Alignment = StringAlignment.Center
                f.LineAlignment = StringAlignment.Center
                f.FormatFlags = StringFormatFlags.NoClip
                g.DrawString(Text, Font, b, box, f)
            End Using
        End Sub
    End Class

    ''' <summary>A list whose items are also found by their Name.</summary>
    Public Class NamedCollection(Of T)
        Inherits Collections.ObjectModel.Collection(Of T)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If CallByName(element, "Name", CallType.Get) = name Then Return element
                Next
                Throw New ArgumentException("No element named " & name & ".")
            End Get
        End Property
    End Class

    Public Class SeriesCollection
        Inherits NamedCollection(Of Series)

        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class PrintingManager
        Private ReadOnly chart As Chart

        Friend Sub New(ByVal owner As Chart)
            chart = owner
        End Sub

        ' Drawn into a bitmap first, as SaveImage does: Mono's printer places text further out than lines.
        Public Sub PrintPaint(ByVal graphics As Graphics, ByVal position As Rectangle)
            Using bmp As Bitmap = chart.RenderBitmap(position.Width, position.Height)
                graphics.DrawImage(bmp, position)
            End Using
        End Sub
    End Class

    ''' <summary>The chart control: a ZedGraph pane for the chart area, with the titles drawn over it.</summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New NamedCollection(Of Title)
        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public Property DataSource As Object
        Public Property Palette As ChartColorPalette
        Public ReadOnly Property Printing As PrintingManager
        Private WithEvents RedrawTimer As New Timer With {.Interval = 250}

        Public Sub New()
            Printing = New PrintingManager(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            RedrawTimer.Start()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' main changes the series and titles without telling the control, so it is repainted a few times a second.
        Private Sub RedrawTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RedrawTimer.Tick
            If Visible Then Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Render(e.Graphics, ClientRectangle)
        End Sub

        Friend Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle)
            Dim whole As New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height)
            g.FillRectangle(Brushes.White, whole)
            If ChartAreas.Count > 0 Then
                ' Only the first chart area is drawn, and each series' ChartArea name is ignored,
                ' whereas the real chart draws every area with the series assigned to it.
                Dim area As ChartArea = ChartAreas(0)
                Dim paneRect As RectangleF = If(area.Position.Auto, whole, area.Position.ToRectangle(whole))
                Dim pane As New GraphPane(paneRect, "", "", "")
                pane.Title.IsVisible = False
                pane.Legend.IsVisible = False
                pane.Border.IsVisible = False
                pane.Chart.Fill = New Fill(area.BackColor)
                area.AxisX.ApplyTo(pane.XAxis)
                area.AxisY.ApplyTo(pane.YAxis)
                For Each s As Series In Series
                    s.AddTo(pane)
                Next
                pane.AxisChange(g)
                pane.Draw(g)
            End If
            For Each t As Title In Titles
                t.Draw(g, whole)
            Next
        End Sub

        ''' <summary>The chart drawn into a new bitmap of the given size.</summary>
        Friend Function RenderBitmap(ByVal bitmapWidth As Integer, ByVal bitmapHeight As Integer) As Bitmap
            Dim bmp As New Bitmap(Math.Max(bitmapWidth, 1), Math.Max(bitmapHeight, 1))
            Using g As Graphics = Graphics.FromImage(bmp)
                Render(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        Public Sub SaveImage(ByVal imageFileName As String, ByVal format As ChartImageFormat)
            Using bmp As Bitmap = RenderBitmap(Width, Height)
                bmp.Save(imageFileName, If(format = ChartImageFormat.Bmp, ImageFormat.Bmp, ImageFormat.Jpeg))
            End Using
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then RedrawTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
