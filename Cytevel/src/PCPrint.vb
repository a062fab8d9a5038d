Imports System.Drawing.Printing

''' <summary>
''' Prints TextToPrint in PrinterFont, wrapped inside the page margins, over as many pages as it
''' needs. Set PrinterSettings.PrinterName, PrinterFont and TextToPrint, then call Print.
''' </summary>
Public Class PCPrint
    Inherits PrintDocument

    Public PrinterFont As Font
    Public TextToPrint As String = ""
    ''' <summary>
    ''' Position in TextToPrint where the next page starts.
    ''' </summary>
    Private NextChar As Integer

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        NextChar = 0
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim CharsOnPage, LinesOnPage As Integer
        Dim PageText As String = TextToPrint.Substring(NextChar)
        Dim PageArea As New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height)
        ' LineLimit keeps a half line off the bottom of the page, so it starts the next page.
        Dim Layout As New StringFormat(StringFormatFlags.LineLimit)

        e.Graphics.MeasureString(PageText, PrinterFont, PageArea.Size, Layout, CharsOnPage, LinesOnPage)
        e.Graphics.DrawString(PageText.Substring(0, CharsOnPage), PrinterFont, Brushes.Black, PageArea, Layout)
        NextChar += CharsOnPage
        ' A page that takes no text at all would repeat for ever, so printing stops there.
        e.HasMorePages = CharsOnPage > 0 And NextChar < TextToPrint.Length
    End Sub
End Class
