' Stand-in for AxWMPLib.AxWindowsMediaPlayer, the media player control behind FrmMain.MediaPlayer.
' Cytevel only declares the field (WithEvents) and uses no member, so the type is an empty control.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
    End Class

End Namespace
