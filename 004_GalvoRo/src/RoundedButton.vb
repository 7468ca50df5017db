' A WinForms Button subclass that paints itself as a rounded rectangle. The mouse overrides set
' hover and pressed flags and call Invalidate. OnPaint reads those flags to lighten or darken
' BackColor, sets the control's Region to the rounded path, and then draws the outline, an
' optional image and centred text. The CornerRadius and BorderColor setters also invalidate, so
' the next paint uses the new value. GetRoundedPath builds a similar path with its diameter capped
' to the rectangle.
Option Strict On
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class RoundedButton
    Inherits System.Windows.Forms.Button

#Region "プロパティ"
    Private _borderRadius As Integer = 20

    Private _borderColor As Color = Color.RoyalBlue


    Private _borderThickness As Integer = 2

    ''' <summary>
    ''' These two flags are the only paint state that mouse events change. OnPaint tests pressed
    ''' first, so a pressed button darkens even while hovered.
    ''' </summary>
    Private _isHovering As Boolean = False

    Private _isPressed As Boolean = False


    ''' <summary>
    ''' ボタンマウスオーバーを表すフラグ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Dim _isHovered As Boolean = False

    ''' <summary>
    ''' ボタンの角の丸み
    ''' </summary>
    ''' <remarks></remarks>
    Private _cornerRadius As Integer = 10

    ''' <summary>
    ''' ボタンの角の丸み
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CornerRadius() As Integer
        ' 取得
        Get
            Return _cornerRadius
        End Get
        ' 設定
        Set(ByVal value As Integer)
            ' The value is stored without a range check and used directly as the arc radius in
            ' OnPaint.
            _cornerRadius = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ボタンの角の丸み
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Appearance")>
    Public Property BorderRadius() As Integer
        ' 取得
        Get
            Return _borderRadius
        End Get
        ' 設定
        Set(ByVal value As Integer)
            ' Values below 1 are stored as 1; for example, 0 or -5 become 1.
            _borderRadius = If(value < 1, 1, value)
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ボタンの境界線色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Appearance")>
    Public Property BorderColor() As Color
        ' 取得
        Get
            Return _borderColor
        End Get
        ' 設定
        Set(ByVal value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property
#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' UserPaint with AllPaintingInWmPaint sends all drawing to OnPaint, and OptimizedDoubleBuffer
    ''' avoids flicker from the frequent Invalidate calls. ResizeRedraw rebuilds the shape on every
    ''' resize. SupportsTransparentBackColor must be set before BackColor can be Transparent below.
    ''' </summary>
    Public Sub New()
        ' １．描画スタイルを設定する。
        SetStyle(ControlStyles.UserPaint Or _
            ControlStyles.ResizeRedraw Or _
            ControlStyles.SupportsTransparentBackColor Or _
            ControlStyles.AllPaintingInWmPaint Or _
            ControlStyles.OptimizedDoubleBuffer _
            , True)

        ' ２．ボタンを丸くするための設定
        ' 背景色を透過可能にする
        BackColor = Color.Transparent
        ' 境界を描画しないようにする
        FlatAppearance.BorderSize = 0
        ' 境界線なしのスタイル
        FlatStyle = FlatStyle.Flat
        ' サイズ
        Me.Size = New Size(120, 40)
    End Sub
#End Region


    Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        MyBase.OnPaintBackground(pevent)
    End Sub


    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        _isHovering = True
        Invalidate()
    End Sub


    ''' <summary>
    ''' Leaving also clears the pressed flag, so dragging off a held button draws it in the normal
    ''' colour.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        _isHovering = False
        _isPressed = False
        Invalidate()
    End Sub


    Protected Overrides Sub OnMouseDown(ByVal mevent As MouseEventArgs)
        MyBase.OnMouseDown(mevent)
        _isPressed = True
        Invalidate()
    End Sub


    Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
        MyBase.OnMouseUp(mevent)
        _isPressed = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' Buttonの描画
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        ' Each paint rebuilds the path from the current size and _cornerRadius. The rectangle is
        ' one pixel smaller than the control so the right and bottom outline stays inside it.
        With e.Graphics
            ' アンチエイリアスを適用
            .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' 描画領域
            Dim rect = New Rectangle(0, 0, Width - 1, Height - 1)

            ' 角の丸み
            Dim corner = _cornerRadius

            ' Button領域作成
            Using path = New GraphicsPath()
                ' 1  2
                ' 4  3
                path.AddArc(rect.X, rect.Y, corner * 2, corner * 2, 180, 90)              ' 1
                ' Each corner arc sits in a square with side corner*2 and sweeps 90 degrees,
                ' starting at 180, 270, 0 and 90 degrees; CloseFigure adds the straight edges.
                ' With the default 120x40 size and radius 10, the arc squares are 20 pixels wide,
                ' at x 0 and 99 and y 0 and 19.
                path.AddArc(rect.Right - corner * 2, rect.Y, corner * 2, corner * 2, 270, 90)  ' 2
                path.AddArc(rect.Right - corner * 2, rect.Bottom - corner * 2, corner * 2, corner * 2, 0, 90) ' 3
                path.AddArc(rect.X, rect.Bottom - corner * 2, corner * 2, corner * 2, 90, 90)   ' 4
                path.CloseFigure()

                ' Buttonを丸める
                Region = New Region(path)

                ' BackColorでボタン領域を塗り潰し
                Dim buttonColor As Color

                ' The Region set above limits the control's window to the path, so drawing and
                ' clicks outside the rounded shape do not reach it. Dark and Light shift BackColor
                ' by a factor of 0.2 for the pressed and hover states.
                If _isPressed Then
                    buttonColor = ControlPaint.Dark(BackColor, 0.2F)
                ElseIf _isHovering Then
                    buttonColor = ControlPaint.Light(BackColor, 0.2F)
                Else
                    buttonColor = BackColor
                End If


                Using buttonBrush = New SolidBrush(buttonColor)
                    .FillPath(buttonBrush, path)
                End Using

                ' 境界線描画
                Using buttonPen = New Pen(_borderColor, 1)

                    ' The outline uses BorderColor and is 1 pixel wide.
                    .DrawPath(buttonPen, path)
                End Using

                ' 描画クリップ
                .SetClip(path)

                ' イメージ＆テキスト描画
                If Image IsNot Nothing Then
                    ' イメージ描画
                    Dim imageRect = New Rectangle(4, (Height - Image.Height) \ 2, Image.Width, Image.Height)
                    ' The image sits 4 pixels from the left and is centred vertically with integer
                    ' division: a height of 40 and an image height of 16 give y = 12. The text is
                    ' centred over the whole client area in both branches, so it can overlap a
                    ' wide image.
                    .DrawImage(Image, imageRect)

                    ' テキスト描画
                    TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, _
                        TextFormatFlags.HorizontalCenter Or TextFormatFlags.SingleLine _
                        Or TextFormatFlags.VerticalCenter)
                Else
                    ' テキスト描画
                    TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, _
                        TextFormatFlags.HorizontalCenter Or TextFormatFlags.SingleLine _
                        Or TextFormatFlags.VerticalCenter)
                End If
                ' Clearing the clip stops it from applying to anything else drawn later on this
                ' Graphics.
                .ResetClip()
            End Using ' path

        End With

    End Sub

    ''' <summary>
    ''' 角が丸いフレームを取得する
    ''' </summary>
    ''' <param name="rect">フレーム</param>
    ''' <param name="radius">角の半径</param>
    ''' <returns>角が丸いフレーム</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRoundedPath(ByVal rect As Rectangle, ByVal radius As Integer) As GraphicsPath
        ' Unlike OnPaint, this caps the diameter at the rectangle's width and height. Radius 25 in
        ' a 120x40 rectangle gives dia 50, capped to 40, so the short sides become full
        ' semicircles.
        Dim path As New GraphicsPath()
        Dim dia As Integer = radius * 2
        If dia > rect.Width Then dia = rect.Width
        If dia > rect.Height Then dia = rect.Height
        '  1  2
        '  4　3
        path.AddArc(rect.X, rect.Y, dia, dia, 180, 90)                  ' 1
        path.AddArc(rect.Right - dia, rect.Y, dia, dia, 270, 90)        ' 2
        path.AddArc(rect.Right - dia, rect.Bottom - dia, dia, dia, 0, 90)     ' 3
        path.AddArc(rect.X, rect.Bottom - dia, dia, dia, 90, 90)        ' 4
        path.CloseFigure()
        Return path
    End Function

End Class
