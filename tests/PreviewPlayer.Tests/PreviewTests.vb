Imports System.Net

' The preview job: the player checks the track's address before it opens a browser on it.
Public Class PreviewTests

    ' Serves one address on 127.0.0.1 with the given status until disposed.
    Private Class LocalServer
        Implements IDisposable
        Private ReadOnly Listener As New HttpListener()
        Public ReadOnly Url As String

        Public Sub New(status As Integer)
            ' Random.Next excludes its upper bound, so the port falls between 20000 and 39999.
            Dim port As Integer = New Random().Next(20000, 40000)
            Url = "http://127.0.0.1:" & port & "/track.swf"
            Listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            Listener.Start()
            ' A background loop answers every request with the fixed status and closes it. Once
            ' Dispose stops the listener, GetContext throws, and the Catch ends the loop.
            Threading.Tasks.Task.Run(Sub()
                                         While Listener.IsListening
                                             Try
                                                 Dim ctx = Listener.GetContext()
                                                 ctx.Response.StatusCode = status
                                                 ctx.Response.Close()
                                             Catch
                                                 Exit While
                                             End Try
                                         End While
                                     End Sub)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Listener.Stop()
        End Sub
    End Class

    <Fact>
    Public Sub PreviewOpensBrowserWhenTrackAnswers()
        Using server As New LocalServer(200)
            Using frm As New PreviewPlayer.FrmPreviewPlayer()
                frm.TrackID = server.Url
                frm.PlayPreview(server.Url)
                ' After the check succeeds, the form holds a 300 × 225 WebBrowser and has widened
                ' to 329.
                Assert.Contains(frm.Controls.OfType(Of WebBrowser)(), Function(b) b.Width = 300 And b.Height = 225)
                Assert.Equal(329, frm.Width)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PathExistsNeedsOkStatus()
        Dim frm As New PreviewPlayer.FrmPreviewPlayer()
        Using server As New LocalServer(404)
            Assert.False(frm.PathExists(server.Url))
        End Using
        ' A 204 is a success code, yet it still counts as missing, so only a plain OK passes.
        Using server As New LocalServer(204)
            Assert.False(frm.PathExists(server.Url))
        End Using
        ' Nothing listens on port 1, and the failed connection yields False rather than an
        ' exception.
        Assert.False(frm.PathExists("http://127.0.0.1:1/track.swf"))
    End Sub

End Class
