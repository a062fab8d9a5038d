' Stand-in for the Dotnetrix.Controls.TrackBar slider of frmConfig (fadMaxVolume) and
' frmVideoSettings (trkSync). The served System.Windows.Forms.TrackBar does the work: Value,
' Minimum, Maximum, TickFrequency, TickStyle, the Scroll and ValueChanged events and
' ISupportInitialize. Written from Cytevel's calls.
Namespace Dotnetrix.Controls

    Public Class TrackBar
        Inherits System.Windows.Forms.TrackBar

        ' The forms give it a transparent BackColor, which the served TrackBar refuses by default.
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
    End Class

End Namespace
