' Converts between Font objects and their text form through the framework's Font type converter,
' so a font can be stored as a string and rebuilt.
Imports System.ComponentModel
Imports System.Drawing

Module modFontStrings

    Function StringToFont(ByVal FontString As String) As Font

        Dim myFont As Font
        Dim myFontConverter As TypeConverter = TypeDescriptor.GetConverter(GetType(Font))

        ' The converter returns Object, which is narrowed to Font implicitly here.
        myFont = myFontConverter.ConvertFromString(FontString)
        Return myFont

    End Function

    Function FontToString(ByVal FontToConvert As Font) As String

        Dim myFontConverter As TypeConverter = TypeDescriptor.GetConverter(GetType(Font))
        Return myFontConverter.ConvertToString(FontToConvert)

    End Function

End Module
