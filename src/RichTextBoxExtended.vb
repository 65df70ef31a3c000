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
        ' The margins come in hundredths of an inch and are drawn in points, 72 to the inch. Mono's
        ' printer draws fewer lines into a box in hundredths than it measures there, but in points
        ' it draws the lines it measures.
        Dim oMargins As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)

        strText = Me.Text.Substring(charFrom, charTo - charFrom)
        e.Graphics.PageUnit = GraphicsUnit.Point

        ' Only whole lines are counted as fitted, so a line is never cut at the page's foot.
        e.Graphics.MeasureString(strText, Me.Font, oMargins.Size, oFormat, intChars, intLines)
        e.Graphics.DrawString(strText.Substring(0, intChars), Me.Font, Brushes.Black, oMargins, oFormat)

        Return charFrom + intChars
    End Function

End Class
