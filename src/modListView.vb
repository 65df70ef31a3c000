Option Compare Text

''' <summary>
''' Helpers for the main window's two-column lists (name, then status or filename).
''' </summary>
Module modListView

    ''' <summary>
    ''' True when any row holds strText in column intColumn; bMatchCase False ignores case.
    ''' </summary>
    Public Function ListView_FindItem(ByVal ListViewName As System.Windows.Forms.ListView, ByVal strText As String, ByVal intColumn As Integer, ByVal bMatchCase As Boolean) As Boolean
        Dim intCount As Integer

        For intCount = 0 To ListViewName.Items.Count - 1
            If String.Compare(ListViewName.Items.Item(intCount).SubItems.Item(intColumn).Text, strText, Not bMatchCase) = 0 Then Return True
        Next

        Return False
    End Function

    Public Function ListView_isItemSelected(ByVal ListViewName As System.Windows.Forms.ListView) As Boolean
        Return ListViewName.SelectedIndices.Count > 0
    End Function

    ''' <summary>
    ''' Removes the selected row, if any.
    ''' </summary>
    Public Sub ListView_RemoveItem(ByVal ListViewName As System.Windows.Forms.ListView)
        If ListView_isItemSelected(ListViewName) Then ListViewName.Items.RemoveAt(ListViewName.SelectedIndices.Item(0))
    End Sub

    ''' <summary>
    ''' Writes one line per row: its name and its filename, quoted and comma separated, so
    ''' ListView_Open reads them back as they were.
    ''' </summary>
    Public Sub ListView_Save(ByVal ListViewName As System.Windows.Forms.ListView, ByVal strFilename As String)
        Dim intFile As Integer = FreeFile()
        Dim intCount As Integer

        FileOpen(intFile, strFilename, OpenMode.Output)
        For intCount = 0 To ListViewName.Items.Count - 1
            WriteLine(intFile, ListViewName.Items.Item(intCount).Text, ListViewName.Items.Item(intCount).SubItems.Item(1).Text)
        Next
        FileClose(intFile)
    End Sub

    ''' <summary>
    ''' Adds the rows of a file written by ListView_Save to the list.
    ''' </summary>
    Public Sub ListView_Open(ByVal ListViewName As System.Windows.Forms.ListView, ByVal strFilename As String)
        Dim intFile As Integer = FreeFile()
        Dim strName As String = ""
        Dim strFile As String = ""

        FileOpen(intFile, strFilename, OpenMode.Input)
        While Not EOF(intFile)
            Input(intFile, strName)
            Input(intFile, strFile)
            ListViewName.Items.Add(strName).SubItems.Add(strFile)
        End While
        FileClose(intFile)
    End Sub

End Module
