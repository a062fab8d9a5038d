''' <summary>
''' The singer name prompt of frmSingerEdit for a new show singer. FrmUserDB.Load_Singer imports
''' a singer saved on this computer and adds any other name as a new singer, so the saved
''' singers are offered as the name is typed. Result holds the name after OK.
''' </summary>
Public Class frmImportOrAddSinger

    Private Sub frmImportOrAddSinger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Result = ""
        TxtSinger.Text = ""
        TxtSinger.AutoCompleteCustomSource.Clear()
        TxtSinger.AutoCompleteCustomSource.AddRange(SavedSingers())
    End Sub

    ''' <summary>
    ''' The singers saved on this computer: one .xml file each in the Singers folder, its name
    ''' encoded as XML_Singers saves it.
    ''' </summary>
    Friend Shared Function SavedSingers() As String()
        Dim Folder As New IO.DirectoryInfo(GetUserPath.UserPath & "\" & My.Application.Info.Title & "\Singers")
        Dim Names As New List(Of String)
        If Folder.Exists Then
            For Each SingerFile As IO.FileInfo In Folder.GetFiles("*.xml")
                Names.Add(DecodeReserveCharacters(IO.Path.GetFileNameWithoutExtension(SingerFile.Name)))
            Next
        End If
        Return Names.ToArray
    End Function
End Class
