Option Compare Text

Module modRichText

    ''' <summary>
    ''' Works one character at a time so each character keeps its own font family, size and other
    ''' styles. A selection with mixed fonts has no single SelectionFont to build from. With value
    ''' False only _style is removed. The original selection is restored at the end. An empty
    ''' selection changes nothing.
    ''' </summary>
    Private Sub SelStyle(ByVal RTBName As RichTextBox, ByVal _style As FontStyle, ByVal value As Boolean)     'Enter a RichTextBox name, Fontstyle - Ex: FontStyle.Bold, Boolean True (ON) or False (OFF)
        Dim intStart As Integer    'Whole Start position for Loop
        Dim intLength As Integer       'Whole Length for Loop
        Dim Work As Integer         'Word Lenght for Loop
        Dim fs As FontStyle        ' current

        intStart = RTBName.SelectionStart                       'Long Selection Start
        intLength = RTBName.SelectionLength                     'Long Selection Length

        For Work = 0 To intLength - 1                           ' for selection 
            RTBName.Select(intStart + Work, 1)                  'RichTextBox1 will start to work in selection length of 1 and at start from intStart+work position .
            ' Example: on a bold italic character, turning Underline on gives Underline Or Italic
            ' Or Bold. Turning Bold off gives Italic only.
            If value Then fs = _style Else fs = FontStyle.Regular   'if boolean value is false then remove any style
            If RTBName.SelectionFont.Italic = True And Not FontStyle.Italic = _style Then fs = fs Or FontStyle.Italic 'Keep italic if selection font is italic already and _style is not italic
            If RTBName.SelectionFont.Strikeout = True And Not FontStyle.Strikeout = _style Then fs = fs Or FontStyle.Strikeout 'Keep Strikeout if selection font is Strikeout already and _style is not Strikeout
            If RTBName.SelectionFont.Bold = True And Not FontStyle.Bold = _style Then fs = fs Or FontStyle.Bold 'Keep Bold if selection font is bold already and _style is not bold
            If RTBName.SelectionFont.Underline = True And Not FontStyle.Underline = _style Then fs = fs Or FontStyle.Underline ' Keep Underline if selection font is underline already and _style is not underline

            RTBName.SelectionFont = New Font(RTBName.SelectionFont.FontFamily, RTBName.SelectionFont.Size, fs) ' set the new font style for this character

        Next
        ' Restores the user's selection, which the loop replaced with one-character selections.
        RTBName.Select(intStart, intLength) 'after reset for RichTextBox1 selection. Start selection to selection length

    End Sub

    ''' <summary>
    ''' The selection's font or, when the selection has no single font (as under Mono once its
    ''' characters were styled one at a time), the font of its first character.
    ''' </summary>
    Private Function SelectionFontOf(ByVal RTBName As RichTextBox) As Font
        Dim intStart As Integer = RTBName.SelectionStart
        Dim intLength As Integer = RTBName.SelectionLength

        If RTBName.SelectionFont IsNot Nothing Then Return RTBName.SelectionFont
        RTBName.Select(intStart, 1)
        SelectionFontOf = RTBName.SelectionFont
        RTBName.Select(intStart, intLength)
    End Function

    'You may add any choice from font style as your need.
    Public Property SelFont(ByVal RTBName As RichTextBox) As String
        Get
            ' The getters and the whole-selection setters expect one font across the selection.
            ' SelectionFont is Nothing when the selection spans several fonts.
            Return SelectionFontOf(RTBName).Name 'Font name is insensitive to case, so this can be checked!
        End Get
        Set(ByVal strFont As String)
            ' Applies to the whole selection at once, using the size and style of the current
            ' SelectionFont.
            Dim oFont As Font = SelectionFontOf(RTBName)
            RTBName.SelectionFont = New Font(strFont, oFont.Size, oFont.Style)
        End Set
    End Property
    Public Property SelSize(ByVal RTBName As RichTextBox) As Integer
        Get
            ' SelectionFont.Size is a Single, so it is rounded to a whole number here. Example:
            ' 10.5 becomes 10.
            Return SelectionFontOf(RTBName).Size
        End Get
        Set(ByVal intSize As Integer)
            Dim oFont As Font = SelectionFontOf(RTBName)
            RTBName.SelectionFont = New Font(oFont.FontFamily, intSize, oFont.Style)
        End Set
    End Property

    Public Property SelBold(ByVal RTBName As RichTextBox) As Boolean
        Get
            Return SelectionFontOf(RTBName).Bold
        End Get
        Set(ByVal value As Boolean)
            SelStyle(RTBName, FontStyle.Bold, value)
        End Set
    End Property

    Public Property SelUnderline(ByVal RTBName As RichTextBox) As Boolean
        Get
            Return SelectionFontOf(RTBName).Underline
        End Get
        Set(ByVal value As Boolean)
            SelStyle(RTBName, FontStyle.Underline, value)
        End Set
    End Property


    Public Property SelStrikeout(ByVal RTBName As RichTextBox) As Boolean
        Get
            Return SelectionFontOf(RTBName).Strikeout
        End Get
        Set(ByVal value As Boolean)
            SelStyle(RTBName, FontStyle.Strikeout, value)
        End Set
    End Property

    Public Property SelItalic(ByVal RTBName As RichTextBox) As Boolean
        Get
            Return SelectionFontOf(RTBName).Italic
        End Get
        Set(ByVal value As Boolean)
            SelStyle(RTBName, FontStyle.Italic, value)
        End Set
    End Property

    'Optional: Boolean for check if selection no style
    Public Property SelRegular(ByVal RTBName As RichTextBox) As Boolean
        Get     'Short info. A = Textbox1.SelectionRegular ' this return true if selAtext no style (Regular) or or false if any of the style is on.
            ' True only when none of bold, italic, underline or strikeout is set.
            If RTBName.SelectionFont.Bold = True Or RTBName.SelectionFont.Italic = True Or RTBName.SelectionFont.Underline = True Or RTBName.SelectionFont.Strikeout = True Then
                Return False
            Else
                Return True     'Return True if Selection is no-style else False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Also goes character by character, so each character keeps its own family and size
            ' while losing all styles.
            Dim intStart As Integer
            Dim intLength As Integer
            Dim Work As Integer
            'EX: TextBox1.SelectionRegular = False 'This will remove all style from selected Text and means TextBox1.Selection.Font = New Font(TextBox1.SelectionFont.FontFamily, TextBox1.SelectionFont.Size, FontStyle.Regular)

            intStart = RTBName.SelectionStart 'Move selection start to variable.
            intLength = RTBName.SelectionLength 'Move selection Length to variable'

            For Work = 0 To intLength - 1 '
                'Work = begin from 0 to lenght of selected text minus 1
                RTBName.Select(intStart + Work, 1)
                RTBName.SelectionFont = New Font(RTBName.SelectionFont.FontFamily, RTBName.SelectionFont.Size, FontStyle.Regular) ' set Regular - no style for this character.

            Next

            RTBName.Select(intStart, intLength) 'after reset for RichTextBox1 selection. Start selection to selection length
        End Set
    End Property
End Module
