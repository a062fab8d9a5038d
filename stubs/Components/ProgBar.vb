' Stand-in for the ProgBar.ProgBarPlus progress/VU bar control (with its cBlendItems and cFocalPoints
' helpers) used by FrmMain (Meter_VU, Background_VU) and frmDuplicates (ProgressBar1). It draws
' Value between 0 and Max plainly: background (colour, then BackgroundImage), the filled part
' (BarStyleTexture, else BarColorSolid) from the left, a border and the text. The other
' look properties are kept as set. Written from Cytevel's calls.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace ProgBar

    Public Class cBlendItems
        Public Property iColor As Color() = New Color() {}
        Public Property iPoint As Single() = New Single() {}
    End Class

    Public Class cFocalPoints
        Public Property CenterPoint As PointF
        Public Property FocusScales As PointF
    End Class

    Public Class cCorners
        Public Property All As Short
        Public Property LowerLeft As Short
        Public Property LowerRight As Short
        Public Property UpperLeft As Short
        Public Property UpperRight As Short
    End Class

    Public Class ProgBarPlus
        Inherits System.Windows.Forms.Control

        Public Enum eBarLength
            Value
        End Enum
        Public Enum eBarStyle
            BlendItems
        End Enum
        Public Enum eBarType
            Linear
        End Enum
        Public Enum eCornersApply
            All
        End Enum
        Public Enum eFillDirection
            LeftToRight
        End Enum
        Public Enum eOrientation
            Horizontal
        End Enum
        Public Enum eShape
            Custom
        End Enum
        Public Enum eRotateText
            Normal
        End Enum
        Public Enum eTextPlacement
            InsideCentre
        End Enum
        Public Enum eTextShow
            PercentDone
        End Enum

        Private _value As Integer
        Private _max As Integer = 100

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(ByVal v As Integer)
                _value = Math.Max(0, Math.Min(v, _max))
                Invalidate()
            End Set
        End Property

        Public Property Max As Integer
            Get
                Return _max
            End Get
            Set(ByVal v As Integer)
                _max = Math.Max(0, v)
                If _value > _max Then _value = _max
                Invalidate()
            End Set
        End Property

        Private _textFormat As String = ""
        Public Property TextFormat As String
            Get
                Return _textFormat
            End Get
            Set(ByVal v As String)
                _textFormat = v
                Invalidate()
            End Set
        End Property

        Private _texture As Image
        Public Property BarStyleTexture As Image
            Get
                Return _texture
            End Get
            Set(ByVal v As Image)
                _texture = v
                Invalidate()
            End Set
        End Property

        Public Property BarBackColor As Color = Color.Transparent
        Public Property BarColorBlend As New cBlendItems
        Public Property BarColorSolid As Color = Color.Blue
        Public Property BarColorSolidB As Color = Color.Blue
        Public Property BarLength As eBarLength
        Public Property BarLengthValue As Short = 100
        Public Property BarPadding As Padding
        Public Property BarStyleFill As eBarStyle
        Public Property BarStyleHatch As HatchStyle
        Public Property BarStyleLinear As LinearGradientMode
        Public Property BarStyleWrapMode As WrapMode
        Public Property BarType As eBarType
        Public Property Border As Boolean
        Public Property BorderWidth As Short = 1
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Corners As New cCorners
        Public Property CornersApply As eCornersApply
        Public Property CylonInterval As Short = 1
        Public Property CylonMove As Single = 5
        Public Property FillDirection As eFillDirection
        Public Property FocalPoints As New cFocalPoints
        Public Property Orientation As eOrientation
        Public Property Shape As eShape
        Public Property ShapeTextFont As Font
        Public Property ShapeTextRotate As eRotateText
        Public Property ShowDesignBorder As Boolean
        Public Property TextAlignment As StringAlignment = StringAlignment.Center
        Public Property TextAlignmentVert As StringAlignment = StringAlignment.Center
        Public Property TextPlacement As eTextPlacement
        Public Property TextRotate As eRotateText
        Public Property TextShadow As Boolean
        Public Property TextShadowColor As Color = Color.Black
        Public Property TextShow As eTextShow
        Public Property TextValue As String = ""

        ' The text drawn on the bar: TextValue, or TextFormat with {0} standing for the percent done.
        Private Function BarText() As String
            If String.IsNullOrEmpty(_textFormat) Then Return TextValue
            Return String.Format(_textFormat, If(_max > 0, CInt(_value * 100L \ _max), 0))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim area As New Rectangle(BarPadding.Left, BarPadding.Top, Width - BarPadding.Horizontal, Height - BarPadding.Vertical)
            If area.Width <= 0 OrElse area.Height <= 0 Then Exit Sub
            If BarBackColor.A > 0 Then
                Using b As New SolidBrush(BarBackColor)
                    g.FillRectangle(b, area)
                End Using
            End If
            Dim fraction As Double = If(_max > 0, _value / _max, 0)
            Dim fill As Rectangle = area
            fill.Width = CInt(area.Width * fraction)
            If fill.Width > 0 AndAlso fill.Height > 0 Then
                If _texture IsNot Nothing Then
                    ' The texture image spans the whole bar; only the filled part shows.
                    g.SetClip(fill)
                    g.DrawImage(_texture, area)
                    g.ResetClip()
                Else
                    Using b As New SolidBrush(BarColorSolid)
                        g.FillRectangle(b, fill)
                    End Using
                End If
            End If
            If Border AndAlso BorderWidth > 0 Then
                Using p As New Pen(ForeColor, BorderWidth)
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
            Dim text As String = BarText()
            If text <> "" Then
                Using sf As New StringFormat With {.Alignment = TextAlignment, .LineAlignment = TextAlignmentVert}
                    If TextShadow Then
                        Using sb As New SolidBrush(TextShadowColor)
                            g.DrawString(text, Font, sb, New RectangleF(area.X + 1, area.Y + 1, area.Width, area.Height), sf)
                        End Using
                    End If
                    Using tb As New SolidBrush(ForeColor)
                        g.DrawString(text, Font, tb, New RectangleF(area.X, area.Y, area.Width, area.Height), sf)
                    End Using
                End Using
            End If
        End Sub

    End Class

End Namespace
