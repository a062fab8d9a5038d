''' <summary>
''' Swaps the characters &lt; &gt; : " / \ | ? * for parenthesised word tokens and back, so text can
''' be kept free of them and later restored; decoding undoes encoding token by token.
''' </summary>
Module modEncodeResrvedCharacters

    Function EncodeReservedCharacters(ByVal Text As String)

        ' VB treats a string as equal to Nothing when it is empty, so both null and empty input
        ' return an empty string.
        If Not Text = Nothing Then
            Text = Text.Replace("<", "(less than)")
            Text = Text.Replace(">", "(greater than)")
            Text = Text.Replace(":", "(colon)")
            Text = Text.Replace(Chr(34), "(double quote)")
            ' For example, C:/a becomes C(colon)(forward slash)a.
            Text = Text.Replace("/", "(forward slash)")
            Text = Text.Replace("\", "(backslash)")
            Text = Text.Replace("|", "(vertical bar)")
            Text = Text.Replace("?", "(question mark)")
            Text = Text.Replace("*", "(asterisk)")
        Else
            Text = ""
        End If

        Return Text

    End Function

    Function DecodeReserveCharacters(ByVal Text As String)

        If Not Text = Nothing Then
            Text = Text.Replace("(less than)", "<")
            Text = Text.Replace("(greater than)", ">")
            Text = Text.Replace("(colon)", ":")
            Text = Text.Replace("(double quote)", Chr(34))
            Text = Text.Replace("(forward slash)", "/")
            Text = Text.Replace("(backslash)", "\")
            Text = Text.Replace("(vertical bar)", "|")
            Text = Text.Replace("(question mark)", "?")
            Text = Text.Replace("(asterisk)", "*")
        Else
            Text = ""
        End If

        Return Text

    End Function

End Module
