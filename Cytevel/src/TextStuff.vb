''' <summary>
''' Strip turns every character with code 31 or lower into a space, keeps all others, and trims
''' leading and trailing spaces from the result.
''' </summary>
Module TextStuff
    Function Strip(ByRef strText As String)
        Dim strMid As String
        Dim strNewText As String = ""

        For ctr As Integer = 1 To Len(strText)
            strMid = Mid(strText, ctr, 1)

            If Asc(strMid) > 31 Then
                strNewText += strMid
            Else
                strNewText += " "
            End If
        Next

        Strip = Trim(strNewText)
    End Function
End Module
