Option Compare Text

Imports System.Drawing.Printing

''' <summary>
''' A RichTextBox that can print its own text one page at a time.
''' </summary>
Public Class RichTextBoxExtended
    Inherits System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Draws the text from charFrom up to charTo into the page's margins, in the box's font, and
    ''' returns the index of the first character that did not fit. The caller starts the next page
    ''' there.
    ''' </summary>
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
        Dim strText As String
        Dim intChars As Integer
        Dim intLines As Integer
        Dim oFormat As New StringFormat(StringFormatFlags.LineLimit)

        strText = Me.Text.Substring(charFrom, charTo - charFrom)

        ' Only whole lines are counted as fitted, so a line is never cut at the page's foot.
        e.Graphics.MeasureString(strText, Me.Font, e.MarginBounds.Size, oFormat, intChars, intLines)
        e.Graphics.DrawString(strText.Substring(0, intChars), Me.Font, Brushes.Black, e.MarginBounds, oFormat)

        Return charFrom + intChars
    End Function

End Class
