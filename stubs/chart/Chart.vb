Option Strict Off
Option Explicit On
Imports ZedGraph

''' STAND-IN for System.Windows.Forms.DataVisualization.Charting, whose Mono build throws
''' NotImplementedException as soon as a Chart is made. Only the members GalvoRo's FrmEcoGraph and
''' ModChart use. The chart is drawn with ZedGraph: column 0 of the bound table gives the X labels,
''' each series a column of values, stacked for StackedColumn; 3D, gradients and bar styles are
''' kept as settings and not drawn.
Namespace Global.System.Windows.Forms.DataVisualization.Charting
    Public Enum GradientStyle
        None
        LeftRight
        TopBottom
    End Enum
    Public Enum SeriesChartType
        Column
        StackedColumn
    End Enum
    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum
    Public Enum TextOrientation
        Auto
        Horizontal
    End Enum
    Public Enum BorderSkinStyle
        None
    End Enum

    Public Class Chart
        Inherits ZedGraphControl
        Implements Global.System.ComponentModel.ISupportInitialize
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New List(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Annotations As New List(Of Object)
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property BackGradientStyle As GradientStyle
        Public Property BackSecondaryColor As Color
        Private Loc_DataSource As Object
        ''' <summary>A new data source is drawn at the next paint.</summary>
        Public Property DataSource As Object
            Get
                Return Loc_DataSource
            End Get
            Set(ByVal value As Object)
                Loc_DataSource = value
                Invalidate()
            End Set
        End Property

        Public Sub New()
            IsShowContextMenu = False
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Builds the ZedGraph pane from the titles, series and the bound table.</summary>
        Private Sub DoBind()
            Dim p As GraphPane = GraphPane
            p.CurveList.Clear()
            ' Only the first title is shown, and its Alignment, ForeColor and Font are not
            ' applied, whereas the real Chart draws every title with its own settings.
            p.Title.Text = If(Titles.Count > 0, Titles(0).Text, "")
            p.Fill = New Fill(BackColor)
            If ChartAreas.Count > 0 Then
                p.Chart.Fill = New Fill(ChartAreas(0).BackColor)
                p.XAxis.Title.Text = ChartAreas(0).AxisX.Title
                p.YAxis.Title.Text = ChartAreas(0).AxisY.Title
            End If
            p.Legend.IsVisible = Legends.Count > 0 AndAlso Legends(0).Enabled
            ' Every series is stacked whatever its ChartType, whereas the real Chart draws Column
            ' series side by side.
            p.BarSettings.Type = BarType.Stack
            Dim ds = TryCast(DataSource, Data.DataSet)
            If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse Series.Count = 0 Then Exit Sub
            Dim t As Data.DataTable = ds.Tables(0)
            ' Series colours cycle through these four fixed colours, not the real Chart's palette.
            Dim colors() As Color = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Gold}
            For i As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(i)
                Dim y(t.Rows.Count - 1) As Double
                For r As Integer = 0 To t.Rows.Count - 1
                    y(r) = Val(t.Rows(r)(s.YValueMembers).ToString())
                Next
                ' Label and custom attributes such as DrawingStyle and PointWidth are stored but
                ' not drawn here, unlike the real Chart.
                p.AddBar(s.Name, Nothing, y, colors(i Mod colors.Length)).Bar.Border.Color = s.BorderColor
            Next
            p.XAxis.Type = AxisType.Text
            ' The X labels come from the first series' XValueMember and are shared by all series.
            p.XAxis.Scale.TextLabels = t.Rows.Cast(Of Data.DataRow)().Select(Function(r) r(Series(0).XValueMember).ToString()).ToArray()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            DoBind()
            GraphPane.AxisChange(e.Graphics)
            MyBase.OnPaint(e)
        End Sub

        Public Sub SaveImage(ByVal sFileName As String, ByVal fmt As Imaging.ImageFormat)
            DoBind()
            GraphPane.AxisChange()
            Using img As Image = GraphPane.GetImage(Width, Height, 96)
                img.Save(sFileName, fmt)
            End Using
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color = Color.White
        Public Property BackGradientStyle As GradientStyle
        Public Property BackSecondaryColor As Color
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class ChartAreaCollection
        Inherits List(Of ChartArea)
        Public Overloads Sub Add(ByVal sName As String)
            Add(New ChartArea With {.Name = sName})
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal sName As String) As ChartArea
            Get
                ' A name that is not found gives Nothing here, whereas the real Chart's name
                ' indexer throws an ArgumentException.
                Return Find(Function(a) a.Name = sName)
            End Get
        End Property
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property Inclination As Integer
        Public Property Rotation As Integer
        Public Property PointGapDepth As Integer
        Public Property PointDepth As Integer
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment
        Public Property TextOrientation As TextOrientation
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class LabelStyle
        Public Property Interval As Double
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property BorderColor As Color
        Public Property ChartType As SeriesChartType
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property Label As String = ""
        Private ReadOnly Loc_Attr As New Dictionary(Of String, String)
        ''' <summary>Custom attributes such as "DrawingStyle" and "PointWidth".</summary>
        Default Public Property Item(ByVal sName As String) As String
            Get
                Return If(Loc_Attr.ContainsKey(sName), Loc_Attr(sName), "")
            End Get
            Set(ByVal value As String)
                Loc_Attr(sName) = value
            End Set
        End Property
    End Class

    Public Class SeriesCollection
        Inherits List(Of Series)
        Public Overloads Function Add(ByVal sName As String) As Series
            Dim s As New Series With {.Name = sName}
            Add(s)
            Return s
        End Function
        Default Public Overloads ReadOnly Property Item(ByVal sName As String) As Series
            Get
                ' As with chart areas, an unknown series name gives Nothing here instead of the
                ' exception the real Chart throws.
                Return Find(Function(s) s.Name = sName)
            End Get
        End Property
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public Property Enabled As Boolean = True
        Public Property BorderColor As Color
        Public Property BackColor As Color
        Public Property ShadowOffset As Integer
        Public Property Docking As Docking
        Public Property Alignment As StringAlignment
    End Class

    Public Class Title
        Public Property Text As String = ""
        Public Property Alignment As ContentAlignment
        Public Property ForeColor As Color
        Public Property Font As Font
    End Class

    Public Class TitleCollection
        Inherits List(Of Title)
        Public Overloads Function Add(ByVal sText As String) As Title
            Dim t As New Title With {.Text = sText}
            Add(t)
            Return t
        End Function
    End Class

    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle
    End Class
End Namespace
