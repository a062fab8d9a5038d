' Stand-in for the Dotnetrix.Controls.TrackBar slider of frmConfig (fadMaxVolume) and
' frmVideoSettings (trkSync). The served System.Windows.Forms.TrackBar does the work: Value,
' Minimum, Maximum, TickFrequency, TickStyle, the Scroll and ValueChanged events and
' ISupportInitialize. Written from Cytevel's calls.
Namespace Dotnetrix.Controls

    Public Class TrackBar
        Inherits System.Windows.Forms.TrackBar
    End Class

End Namespace
