' STAND-IN for System.Windows.Forms.DataVisualization.Charting (the parts of a chart), not the real library:
' only the types and members the program uses. Built where the framework's assembly does not work (Mono).
Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum AreaAlignmentOrientations
        None
    End Enum

    Public Enum ChartColorPalette
        None
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum

    Public Enum ChartImageFormat
        Jpeg = 0
        Png = 1
        Bmp = 2
        Gif = 4
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum SeriesChartType
        Line
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Overridable Sub Attach(owner As Chart)
        End Sub
    End Class

    ''' <summary>Elements of a chart, found by index or by name.</summary>
    Public Class NamedCollection(Of T As ChartNamedElement)
        Inherits ObjectModel.Collection(Of T)
        Friend Owner As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each x As T In Me
                    If x.Name = name Then Return x
                Next
                Throw New ArgumentException("No chart element named " & name)
            End Get
        End Property

        ''' <summary>
        ''' Names are not checked, so two elements may share a name and the name lookup returns the
        ''' first of them, unlike the library, which rejects a duplicate name with an
        ''' ArgumentException.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Attach(Owner)
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>Position in percent of the parent rectangle.</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single = 100
        Public Property Height As Single = 100

        Friend Function Within(r As RectangleF) As RectangleF
            Return New RectangleF(r.X + r.Width * X / 100, r.Y + r.Height * Y / 100, r.Width * Width / 100, r.Height * Height / 100)
        End Function
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Format As String = ""
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font
        Public Property Angle As Integer
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class AxisScrollBar
        Public Property Enabled As Boolean = True
        Public Property BackColor As Color
        Public Property ButtonColor As Color
        Public Property LineColor As Color
    End Class

    ''' <summary>The zoomed part of an axis (NaN: not zoomed).</summary>
    Public Class AxisScaleView
        Friend ViewStart As Double = Double.NaN
        Friend ViewEnd As Double = Double.NaN

        Public Sub Zoom(viewStart As Double, viewEnd As Double)
            Me.ViewStart = viewStart
            Me.ViewEnd = viewEnd
        End Sub

        ''' <summary>
        ''' The numberOfViews argument is ignored and every call clears the zoom completely, unlike
        ''' the library, which undoes only the given number of zoom steps from its history.
        ''' </summary>
        Public Sub ZoomReset(numberOfViews As Integer)
            ViewStart = Double.NaN
            ViewEnd = Double.NaN
        End Sub
    End Class

    Public Class Cursor
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property Position As Double = Double.NaN
    End Class

    Public Class Axis
        Friend Owner As Chart
        Private _minimum As Double = Double.NaN
        Private _maximum As Double = Double.NaN

        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelStyle As New LabelStyle
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid With {.Enabled = False}
        Public Property MajorTickMark As New TickMark
        Public Property MinorTickMark As New TickMark With {.Enabled = False}
        Public Property ScrollBar As New AxisScrollBar
        Public Property ScaleView As New AxisScaleView
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color = Color.Black
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property IsLogarithmic As Boolean
        ''' <summary>Label and grid step (decades on a log axis); 0 is automatic.</summary>
        Public Property Interval As Double

        ''' <summary>NaN: taken from the data.</summary>
        Public Property Minimum As Double
            Get
                Return _minimum
            End Get
            Set(value As Double)
                _minimum = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _maximum
            End Get
            Set(value As Double)
                _maximum = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AlignmentOrientation As AreaAlignmentOrientations
        Public Property AxisX As New Axis
        Public Property AxisX2 As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis
        Public Property CursorX As New Cursor
        Public Property Position As New ElementPosition
        Public Property InnerPlotPosition As New ElementPosition With {.X = 10, .Y = 5, .Width = 80, .Height = 85}
        Public Property BackColor As Color = Color.Transparent
        Public Property BorderColor As Color
        Public Property Visible As Boolean = True
        ' Plot rectangle and X range (axis units) of the last drawing, for the mouse.
        Friend Plot As RectangleF
        Friend XLow As Double
        Friend XHigh As Double

        Friend Overrides Sub Attach(owner As Chart)
            AxisX.Owner = owner
            AxisX2.Owner = owner
            AxisY.Owner = owner
            AxisY2.Owner = owner
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property AutoFitMinFontSize As Integer
        Public Property Docking As Docking
        Public Property Font As Font
        Public Property IsTextAutoFit As Boolean
        Public Property TitleFont As Font
        Public Property BackColor As Color = Color.Transparent
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0.0}

        Public Sub New()
        End Sub

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            Me.YValues = {yValue}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ObjectModel.Collection(Of DataPoint)
        Friend Owner As Chart

        ''' <summary>
        ''' Only inserting and clearing call Invalidate here, because RemoveItem and SetItem are not
        ''' overridden. Removing or replacing a point therefore does not redraw the chart, unlike
        ''' the library.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType
        ''' <summary>
        ''' Starts as Black, unlike the library, where a series color starts empty and the chart's
        ''' palette picks one.
        ''' </summary>
        Public Property Color As Color = Color.Black
        Public Property BorderColor As Color
        Public Property Font As Font
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property YAxisType As AxisType
        Public Property Enabled As Boolean = True
        Public ReadOnly Property Points As New DataPointCollection

        Friend Overrides Sub Attach(owner As Chart)
            Points.Owner = owner
        End Sub
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property PointIndex As Integer
        Public Property Series As Series
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs
        Public Property X As Integer
        Public Property Y As Integer
        Public Property Text As String = ""
        Public Property HitTestResult As HitTestResult
    End Class

    Public Class CursorEventArgs
        Inherits EventArgs
        Public Property ChartArea As ChartArea
        Public Property Axis As Axis
        Public Property NewPosition As Double
    End Class

    Public Class ViewEventArgs
        Inherits EventArgs
        Public Property ChartArea As ChartArea
        Public Property Axis As Axis
        Public Property NewPosition As Double
        Public Property NewSize As Double
    End Class

End Namespace
