Partial Class Cloud_Log

    ''' <summary>
    ''' Sets the log table up and fills it from the Cloud_Log.db that SaveCloudLogDb wrote: a
    ''' header line, then one row per line in column order. A line that does not fit is skipped.
    ''' </summary>
    Public Sub GetCloudLogDb()
        Dim FileName As String = GetUserPath.UserPath & "\" & My.Application.Info.Title & "\Cloud_Log.db"
        Dim Fields() As String

        DT_Cloud_Log.Rows.Clear()
        InitCloudLog()
        If File_Exists(FileName, False) Then
            Using sr As New IO.StreamReader(FileName)
                sr.ReadLine()
                Do While sr.Peek <> -1
                    Fields = sr.ReadLine.Split(vbTab)
                    Try
                        DT_Cloud_Log.Rows.Add(Fields(Col_ID), Fields(Col_InternalId), Fields(Col_Title), Fields(Col_ArtistName), CInt(Fields(Col_PlayCount)), Fields(Col_Vendor), Fields(Col_Other))
                    Catch
                    End Try
                Loop
            End Using
        End If
    End Sub

End Class
