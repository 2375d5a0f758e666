' Stand-in for System.Windows.Forms.DataVisualization.Charting (Microsoft Chart Controls), whose Mono
' build is an unimplemented shell.  It holds only the types and members that DendroTools uses, draws
' the chart plainly with System.Drawing, saves it as a real image and prints it through a
' PrintDocument.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms

Namespace Charting

    Public Enum SeriesChartType
        Point
        Line
        Column
    End Enum

    Public Enum MarkerStyle
        None
        Square
        Circle
        Diamond
        Triangle
        Cross
        Star4
        Star5
        Star6
        Star10
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    Public Enum LabelMarkStyle
        None
        SideMark
        LineSideMark
        Box
    End Enum

    Public Enum GridTickTypes
        None = 0
        TickMark = 1
        Gridline = 2
        All = 3
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum

    ''' <summary>A list of chart elements that can also be reached by name.</summary>
    Public Class NamedCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each Element As T In Me
                    If Element.Name = name Then Return Element
                Next
                Throw New ArgumentException("No chart element named " & name)
            End Get
        End Property
    End Class

    Public Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class TickMark
        Public Property LineWidth As Integer = 1
        Public Property Size As Single = 1
    End Class

    Public Class LabelStyle
        Public Property Font As Font = New Font("Arial", 8)
        Public Property Angle As Integer
    End Class

    Public Class CustomLabel
        Public FromPosition, ToPosition As Double
        Public Text As String
    End Class

    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)

        ''' <summary>
        ''' rowIndex, markStyle and gridTick are ignored here and the label keeps only its positions
        ''' and text, whereas the library's Add stores them on the label as its RowIndex, LabelMark
        ''' and GridTicks.
        ''' </summary>
        Public Overloads Function Add(ByVal fromPosition As Double, ByVal toPosition As Double, ByVal text As String, ByVal rowIndex As Integer, ByVal markStyle As LabelMarkStyle, ByVal gridTick As GridTickTypes) As CustomLabel
            Dim Label As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(Label)
            Return Label
        End Function
    End Class

    Public Class Cursor
        ''' <summary>
        ''' Neither flag has any effect in this stub, which draws no cursor and allows no selection,
        ''' unlike the library, where they turn on the user's cursor and range selection.
        ''' </summary>
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font = New Font("Arial", 8)
        ''' <summary>NaN means the range is taken from the data.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        ''' <summary>
        ''' Interval, IntervalType, IntervalAutoMode and IsLabelAutoFit are stored but never read by
        ''' Draw, which spaces unlabelled ticks with Ticks; in the library Interval sets the spacing
        ''' of labels, ticks and grid lines.
        ''' </summary>
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsReversed As Boolean
        Public Property IsStartedFromZero As Boolean = True
        Public Property LineWidth As Integer = 1
        Public Property LabelStyle As New LabelStyle
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid With {.Enabled = False}
        Public Property MajorTickMark As New TickMark
        Public Property CustomLabels As New CustomLabelsCollection
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property CursorX As New Cursor
        Public Property CursorY As New Cursor
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property AxisLabel As String = ""
        Public Property IsEmpty As Boolean
        Public Property ToolTip As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>Numeric X values are plotted as they are; other X values are plotted at 1, 2, 3... and
        ''' labelled with their text.</summary>
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal ParamArray yValues As IEnumerable())
            Clear()
            Dim Ys As New List(Of Object)
            ' Only the first y sequence is read, so each point gets one Y value, whereas the
            ' library gives each point one Y value per sequence passed.
            For Each Y As Object In yValues(0)
                Ys.Add(Y)
            Next
            Dim Index As Integer = 0
            For Each X As Object In xValue
                If Index >= Ys.Count Then Exit For
                Dim Point As New DataPoint With {.YValues = New Double() {CDbl(Ys(Index))}}
                If TypeOf X Is String Then
                    Point.XValue = Index + 1
                    Point.AxisLabel = X
                Else
                    Point.XValue = CDbl(X)
                End If
                Add(Point)
                Index += 1
            Next
        End Sub

        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue As Object()) As Integer
            ' Only yValue(0) is kept, while the library stores every Y value passed.
            Add(New DataPoint With {.XValue = CDbl(xValue), .YValues = New Double() {CDbl(yValue(0))}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        ''' <summary>
        ''' Every series defaults to the same SteelBlue, whereas the library leaves Color empty and
        ''' gives each series its own colour from the chart's palette.
        ''' </summary>
        Public Property Color As Color = Color.SteelBlue
        Public Property BorderWidth As Integer = 1
        Public Property Font As Font = New Font("Arial", 8)
        Public Property MarkerColor As Color = Color.Empty
        Public Property MarkerBorderColor As Color = Color.Empty
        Public Property MarkerSize As Integer = 5
        Public Property MarkerStyle As MarkerStyle
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Enabled As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font = New Font("Arial", 8)
        Public Property Docking As Docking = Docking.Top
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property DockedToChartArea As String = ""
        Public Property IsDockedInsideChartArea As Boolean = True
    End Class

    Public Class Legend
        Inherits Title
        Public Property IsTextAutoFit As Boolean = True
    End Class

    Public Class Annotation
        Inherits ChartNamedElement
        Public Property AnchorDataPoint As DataPoint
        Public Property Visible As Boolean = True
        Public Property ClipToChartArea As String = ""
        Public Property IsInfinitive As Boolean
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
    End Class

    Public Class VerticalLineAnnotation
        Inherits Annotation
    End Class

    ''' <summary>Page setup and print preview of the chart on one page.</summary>
    Public Class PrintingManager
        Private ReadOnly Owner As Chart
        Private ReadOnly Document As New PrintDocument

        Friend Sub New(ByVal chart As Chart)
            Owner = chart
            AddHandler Document.PrintPage, AddressOf PrintPage
        End Sub

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim Bounds As Rectangle = e.MarginBounds
            Dim Scale As Double = Math.Min(Bounds.Width / Owner.Width, Bounds.Height / Owner.Height)
            Owner.Draw(e.Graphics, New Rectangle(Bounds.X, Bounds.Y, CInt(Owner.Width * Scale), CInt(Owner.Height * Scale)))
        End Sub

        Public Sub PageSetup()
            Using Dialog As New PageSetupDialog With {.Document = Document}
                Dialog.ShowDialog()
            End Using
        End Sub

        Public Sub PrintPreview()
            Using Dialog As New PrintPreviewDialog With {.Document = Document}
                Dialog.ShowDialog()
            End Using
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)
        Public ReadOnly Property Series As New NamedCollection(Of Series)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)
        Public ReadOnly Property Titles As New NamedCollection(Of Title)
        Public ReadOnly Property Annotations As New NamedCollection(Of Annotation)
        Public ReadOnly Property Printing As PrintingManager

        Public Sub New()
            Printing = New PrintingManager(Me)
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Public Sub SaveImage(ByVal imageFileName As String, ByVal format As ImageFormat)
            Using Stream As New FileStream(imageFileName, FileMode.Create)
                SaveImage(Stream, format)
            End Using
        End Sub

        Public Sub SaveImage(ByVal imageStream As Stream, ByVal format As ImageFormat)
            Using Picture As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g As Graphics = Graphics.FromImage(Picture)
                    Draw(g, New Rectangle(0, 0, Picture.Width, Picture.Height))
                End Using
                ' libgdiplus has no EMF encoder, so EMF is written as PNG.
                Picture.Save(imageStream, If(format.Equals(ImageFormat.Emf), ImageFormat.Png, format))
            End Using
        End Sub

        ''' <summary>Draws the titles, the first chart area with its axes, grid and labels, the enabled series
        ''' and the visible annotations into the given rectangle.</summary>
        Friend Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.FillRectangle(New SolidBrush(BackColor), bounds)
            Dim Top As Single = bounds.Top + 5
            For Each ChartTitle As Title In Titles
                Dim TitleSize As SizeF = g.MeasureString(ChartTitle.Text, ChartTitle.Font, bounds.Width)
                ' Titles are always drawn centred and stacked from the top, whatever their
                ' Docking, Alignment and DockedToChartArea, which the library honours.
                g.DrawString(ChartTitle.Text, ChartTitle.Font, Brushes.Black, New RectangleF(bounds.Left, Top, bounds.Width, TitleSize.Height), New StringFormat With {.Alignment = StringAlignment.Center})
                Top += TitleSize.Height + 5
            Next
            If ChartAreas.Count = 0 Then Exit Sub
            ' Only the first chart area is drawn and Series.ChartArea is not checked, whereas the
            ' library draws every area with the series assigned to it.
            Dim Area As ChartArea = ChartAreas(0)
            Dim Shown As New List(Of Series)
            For Each S As Series In Series
                If S.Enabled Then Shown.Add(S)
            Next
            Dim LegendHeight As Single = If(Legends.Count > 0, 25, 0)
            Dim Plot As New RectangleF(bounds.Left + 90, Top + 10, bounds.Width - 120, bounds.Bottom - Top - 80 - LegendHeight)
            If Plot.Width < 10 OrElse Plot.Height < 10 Then Exit Sub

            ' The range of each axis: its Minimum and Maximum where set, else the data's, with zero on the y axis unless IsStartedFromZero is False.
            Dim XMin, XMax, YMin, YMax As Double
            XMin = Double.MaxValue : XMax = Double.MinValue : YMin = Double.MaxValue : YMax = Double.MinValue
            For Each S As Series In Shown
                For Each P As DataPoint In S.Points
                    If P.IsEmpty Then Continue For
                    XMin = Math.Min(XMin, P.XValue) : XMax = Math.Max(XMax, P.XValue)
                    YMin = Math.Min(YMin, P.YValues(0)) : YMax = Math.Max(YMax, P.YValues(0))
                Next
            Next
            If XMin > XMax Then XMin = 0 : XMax = 1
            If YMin > YMax Then YMin = 0 : YMax = 1
            If Shown.Exists(Function(S) S.ChartType = SeriesChartType.Column) Then XMin -= 0.5 : XMax += 0.5
            If Area.AxisY.IsStartedFromZero Then YMin = Math.Min(YMin, 0) : YMax = Math.Max(YMax, 0)
            If Not Double.IsNaN(Area.AxisX.Minimum) Then XMin = Area.AxisX.Minimum
            If Not Double.IsNaN(Area.AxisX.Maximum) Then XMax = Area.AxisX.Maximum
            If Not Double.IsNaN(Area.AxisY.Minimum) Then YMin = Area.AxisY.Minimum
            If Not Double.IsNaN(Area.AxisY.Maximum) Then YMax = Area.AxisY.Maximum
            If XMax = XMin Then XMax = XMin + 1
            If YMax = YMin Then YMax = YMin + 1
            Dim ToX As Func(Of Double, Single) = Function(x) CSng(Plot.Left + If(Area.AxisX.IsReversed, XMax - x, x - XMin) / (XMax - XMin) * Plot.Width)
            Dim ToY As Func(Of Double, Single) = Function(y) CSng(Plot.Bottom - If(Area.AxisY.IsReversed, YMax - y, y - YMin) / (YMax - YMin) * Plot.Height)

            ' Grid lines and labels: custom labels where given, else evenly spaced values.
            Dim Centre As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim Right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            Dim XTicks As New List(Of KeyValuePair(Of Double, String))
            If Area.AxisX.CustomLabels.Count > 0 Then
                For Each L As CustomLabel In Area.AxisX.CustomLabels
                    XTicks.Add(New KeyValuePair(Of Double, String)((L.FromPosition + L.ToPosition) / 2, L.Text))
                Next
            ElseIf Shown.Count > 0 AndAlso Shown(0).Points.Count > 0 AndAlso Shown(0).Points(0).AxisLabel <> "" Then
                For Each P As DataPoint In Shown(0).Points
                    XTicks.Add(New KeyValuePair(Of Double, String)(P.XValue, P.AxisLabel))
                Next
            Else
                For Each Value As Double In Ticks(XMin, XMax)
                    XTicks.Add(New KeyValuePair(Of Double, String)(Value, Value.ToString("G6")))
                Next
            End If
            For Each Tick As KeyValuePair(Of Double, String) In XTicks
                If Tick.Key < XMin OrElse Tick.Key > XMax Then Continue For
                If Area.AxisX.MajorGrid.Enabled Then g.DrawLine(New Pen(Area.AxisX.MajorGrid.LineColor), ToX(Tick.Key), Plot.Top, ToX(Tick.Key), Plot.Bottom)
                g.DrawString(Tick.Value, Area.AxisX.LabelStyle.Font, Brushes.Black, ToX(Tick.Key), Plot.Bottom + 4, Centre)
            Next
            For Each Value As Double In Ticks(YMin, YMax)
                If Area.AxisY.MajorGrid.Enabled Then g.DrawLine(New Pen(Area.AxisY.MajorGrid.LineColor), Plot.Left, ToY(Value), Plot.Right, ToY(Value))
                g.DrawString(Value.ToString("G6"), Area.AxisY.LabelStyle.Font, Brushes.Black, Plot.Left - 4, ToY(Value), Right)
            Next
            g.DrawRectangle(New Pen(Color.Black, Area.AxisX.LineWidth), Plot.X, Plot.Y, Plot.Width, Plot.Height)
            g.DrawString(Area.AxisX.Title, Area.AxisX.TitleFont, Brushes.Black, Plot.Left + Plot.Width / 2, Plot.Bottom + 28, Centre)
            Dim State As GraphicsState = g.Save()
            g.TranslateTransform(bounds.Left + 5, Plot.Top + Plot.Height / 2)
            g.RotateTransform(-90)
            g.DrawString(Area.AxisY.Title, Area.AxisY.TitleFont, Brushes.Black, 0, 0, Centre)
            g.Restore(State)

            ' The series, clipped to the plot area; empty points break lines and are not drawn.
            g.SetClip(Plot)
            For Each S As Series In Shown
                Dim LinePen As New Pen(S.Color, S.BorderWidth)
                Dim Previous As PointF? = Nothing
                For Each P As DataPoint In S.Points
                    If P.IsEmpty Then Previous = Nothing : Continue For
                    Dim Here As New PointF(ToX(P.XValue), ToY(P.YValues(0)))
                    Select Case S.ChartType
                        Case SeriesChartType.Line
                            If Previous.HasValue Then g.DrawLine(LinePen, Previous.Value, Here)
                        Case SeriesChartType.Column
                            Dim Half As Single = Plot.Width / Math.Max(S.Points.Count, 1) / 3
                            Dim Base As Single = ToY(Math.Max(YMin, Math.Min(YMax, 0)))
                            g.FillRectangle(New SolidBrush(S.Color), Here.X - Half, Math.Min(Here.Y, Base), 2 * Half, Math.Abs(Base - Here.Y))
                    End Select
                    If S.MarkerStyle <> MarkerStyle.None OrElse S.ChartType = SeriesChartType.Point Then
                        Dim Size As Single = S.MarkerSize
                        Dim Fill As Color = If(S.MarkerColor.IsEmpty, S.Color, S.MarkerColor)
                        ' Every marker style is drawn as a filled circle, where the library draws
                        ' squares, diamonds, triangles, crosses and stars by MarkerStyle.
                        g.FillEllipse(New SolidBrush(Fill), Here.X - Size / 2, Here.Y - Size / 2, Size, Size)
                        If Not S.MarkerBorderColor.IsEmpty Then g.DrawEllipse(New Pen(S.MarkerBorderColor), Here.X - Size / 2, Here.Y - Size / 2, Size, Size)
                    End If
                    Previous = Here
                Next
            Next
            For Each A As Annotation In Annotations
                If A.Visible AndAlso A.AnchorDataPoint IsNot Nothing Then
                    ' Each visible annotation with an anchor point is drawn as a full-height
                    ' vertical line at that point's X, whatever its type; IsInfinitive and
                    ' ClipToChartArea are not read.
                    g.DrawLine(New Pen(A.LineColor, A.LineWidth), ToX(A.AnchorDataPoint.XValue), Plot.Top, ToX(A.AnchorDataPoint.XValue), Plot.Bottom)
                End If
            Next
            g.ResetClip()

            ' One legend row under the plot: a colour swatch and the text of each series shown in it.
            If Legends.Count > 0 Then
                Dim X As Single = Plot.Left
                For Each S As Series In Shown
                    If Not S.IsVisibleInLegend Then Continue For
                    Dim Text As String = If(S.LegendText <> "", S.LegendText, S.Name)
                    g.FillRectangle(New SolidBrush(S.Color), X, bounds.Bottom - LegendHeight, 12, 12)
                    ' Only the first legend's font is used, and the row always sits under the plot
                    ' whatever that legend's Docking.
                    g.DrawString(Text, Legends(0).Font, Brushes.Black, X + 15, bounds.Bottom - LegendHeight)
                    X += 25 + g.MeasureString(Text, Legends(0).Font).Width
                Next
            End If
        End Sub

        ''' <summary>About six round values from min to max.</summary>
        Private Shared Function Ticks(ByVal min As Double, ByVal max As Double) As List(Of Double)
            Dim Raw As Double = (max - min) / 6
            Dim Magnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(Raw)))
            Dim Stepsize As Double = Magnitude * If(Raw / Magnitude < 2, 2, If(Raw / Magnitude < 5, 5, 10))
            Dim Values As New List(Of Double)
            Dim Value As Double = Math.Ceiling(min / Stepsize) * Stepsize
            While Value <= max + Stepsize * 0.000001
                Values.Add(Math.Round(Value, 10))
                Value += Stepsize
            End While
            Return Values
        End Function

    End Class

End Namespace
