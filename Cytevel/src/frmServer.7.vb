Imports System.IO

Partial Public Class frmServer

    ''' <summary>
    ''' Fills lstCase with the songbooks in FolderPath that match Pattern, by file name without
    ''' extension, as lstCase_SelectedIndexChanged turns them back into file names. A missing
    ''' folder leaves the list empty.
    ''' </summary>
    Private Sub CaseListLoad(ByVal FolderPath As String, ByVal Pattern As String)
        If Directory.Exists(FolderPath) Then
            Dim CaseFiles() As String = Directory.GetFiles(FolderPath, Pattern)
            Array.Sort(CaseFiles)
            For Each CaseFile As String In CaseFiles
                lstCase.Items.Add(Path.GetFileNameWithoutExtension(CaseFile))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the master songbook TSV a client asked for. It runs to the end before the reply is
    ''' sent, so the client can fetch the file at once.
    ''' </summary>
    Private Sub MakeMasterTsv()
        oMakeMasterTSV = New MasterSongbookTSV.MakeSongbookTSV
        oMakeMasterTSV.Go()
    End Sub

End Class
