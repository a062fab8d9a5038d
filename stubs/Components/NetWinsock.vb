' Stand-in for Net_Winsock.WinsockCollection, the socket collection behind FrmMain._wsks. Cytevel
' only declares the field (WithEvents) and uses no member, so the type is empty.
Namespace Net_Winsock

    Public Class WinsockCollection
    End Class

End Namespace
