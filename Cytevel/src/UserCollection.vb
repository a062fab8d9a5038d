''' <summary>
''' Holds User objects in a Hashtable keyed by each user's Guid. Add builds a User for the Guid and
''' names it "Terminal n" with the lowest free n, which GenerateName finds by checking each
''' candidate with HasName's exact, case-sensitive match; adding a Guid already present makes
''' Hashtable.Add throw. FindUsr walks the values to map a name back to its Guid, ignoring case
''' unless told otherwise, and returns Guid.Empty when nothing matches. User pairs a changeable name
''' with a Guid fixed at construction.
''' </summary>
Public Class UserCollection
    Inherits Hashtable
    Public Overloads Sub Add(ByVal gid As Guid)
        Dim usr As New User(gid)
        usr.UserName = GenerateName()
        MyBase.Add(gid, usr)
    End Sub
    ''' <summary>
    ''' Tries numbers 1 to Count + 1 before the new entry is added; with "Terminal 1" and "Terminal 3"
    ''' present, yields "Terminal 2".
    ''' </summary>
    Private Function GenerateName() As String
        Dim baseName As String = "Terminal "
        For n As Integer = 1 To Me.Count + 1
            If Not HasName(baseName & n) Then
                Return baseName & n
            End If
        Next
        Return baseName
    End Function

    Public Function FindUsr(ByVal name As String, Optional ByVal case_sensitive As Boolean = False) As Guid
        For Each usr As User In Me.Values
            If case_sensitive Then
                If usr.UserName = name Then Return usr.wskGUID
            Else
                If usr.UserName.ToLower = name.ToLower Then Return usr.wskGUID
            End If
        Next
        Return System.Guid.Empty
    End Function

    Public Function HasName(ByVal name As String) As Boolean
        For Each usr As User In Me.Values
            If usr.UserName = name Then Return True
        Next
        Return False
    End Function
End Class
Public Class User
    Private _name As String
    Private _wsk As Guid

    Public Property UserName() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public ReadOnly Property wskGUID() As Guid
        Get
            Return _wsk
        End Get
    End Property

    Public Sub New(ByVal wsk As Guid)
        _wsk = wsk
    End Sub
End Class
