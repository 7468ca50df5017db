Option Strict On
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' A panel that draws a rounded border (FrmMain's 10-second, 30-minute, 3-second and sub-unit panels).
''' </summary>
Public Class RoundedPanel
    Inherits System.Windows.Forms.Panel

#Region "プロパティ"
    Private _borderRadius As Integer = 15

    Private _borderColor As Color = Color.Silver

    Private _borderThickness As Single = 2.0!

    ''' <summary>
    ''' パネルの角の丸み
    ''' </summary>
    <Category("Appearance")>
    Public Property BorderRadius() As Integer
        Get
            Return _borderRadius
        End Get
        Set(ByVal value As Integer)
            ' The setter clamps any value below 1 to 1 (0 or -5 both become 1), so GetRoundedPath
            ' is always given a positive radius; like the other setters it calls Invalidate so the
            ' border is redrawn at once.
            _borderRadius = If(value < 1, 1, value)
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' パネルの境界線色
    ''' </summary>
    <Category("Appearance")>
    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' パネルの境界線の太さ
    ''' </summary>
    <Category("Appearance")>
    Public Property BorderThickness() As Single
        Get
            Return _borderThickness
        End Get
        Set(ByVal value As Single)
            _borderThickness = value
            Invalidate()
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer lets OnPaint do all drawing
    ''' into one buffer without flicker, and ResizeRedraw repaints the whole control on resize so
    ''' the border follows the new size.
    ''' </summary>
    Public Sub New()
        ' 描画スタイルを設定する（透過背景を許す）
        SetStyle(ControlStyles.UserPaint Or _
            ControlStyles.ResizeRedraw Or _
            ControlStyles.SupportsTransparentBackColor Or _
            ControlStyles.AllPaintingInWmPaint Or _
            ControlStyles.OptimizedDoubleBuffer _
            , True)
    End Sub
#End Region

    ''' <summary>
    ''' 角が丸い境界線の描画
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        ' A pen is centred on its path, so half its width would fall outside the rectangle; the
        ' inset keeps the stroke inside. Thickness 2 gives inset 1, and thickness 3 gives
        ' Ceiling(1.5) = 2; for Width 100 and inset 1 the rectangle is x 1, width 97.
        Dim inset As Integer = CInt(Math.Ceiling(_borderThickness / 2))
        Dim rect = New Rectangle(inset, inset, Width - 1 - inset * 2, Height - 1 - inset * 2)
        ' On a very small panel the inset rectangle has no area (Width 2 with inset 1 gives width
        ' -1), so nothing is drawn.
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Exit Sub
        ' The path comes from RoundedButton's shared helper; both Using blocks dispose the path
        ' and pen after each paint.
        Using path = RoundedButton.GetRoundedPath(rect, _borderRadius)
            Using borderPen = New Pen(_borderColor, _borderThickness)
                e.Graphics.DrawPath(borderPen, path)
            End Using
        End Using
    End Sub

End Class
