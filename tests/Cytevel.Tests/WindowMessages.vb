''' <summary>
''' Runs the test thread's window messages, as the program's own message loop would.
''' </summary>
Module WindowMessages

    ''' <summary>
    ''' Runs the window's messages until Done holds (at most 20 s).
    ''' </summary>
    Public Sub Pump(ByVal Done As Func(Of Boolean))
        Dim Limit As Date = Now.AddSeconds(20)
        Do Until Done() Or Now > Limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Application.DoEvents()
    End Sub

End Module
