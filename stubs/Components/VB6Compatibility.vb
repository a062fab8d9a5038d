' Stand-in for the two parts of Microsoft.VisualBasic.Compatibility.VB6 that Form3 uses: LabelArray
' (the lblSinger_* control arrays) and the Support conversions between pixels and twips and
' FontChangeSize. Mono has no such library. Written from Cytevel's calls.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ' Labels indexed by a Short, as a VB6 control array.
    Public Class LabelArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _labels As New Dictionary(Of Short, Label)

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As Label, ByVal Index As Short)
            _labels(Index) = o
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As Label
            Get
                Return _labels(Index)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    ' A twip is 1/1440 inch, so at 96 DPI one pixel is 15 twips.
    Public Module Support

        Private Function Dpi(ByVal horizontal As Boolean) As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return If(horizontal, g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            Return x * 1440 / Dpi(True)
        End Function

        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Return y * 1440 / Dpi(False)
        End Function

        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            Return x * Dpi(True) / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Return y * Dpi(False) / 1440
        End Function

        ' The same font at a new size in points.
        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

    End Module

End Namespace
