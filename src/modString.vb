Option Compare Text

Module modString

    ''' <summary>
    ''' Returns the ordinal suffix for today's day of the month. Example: 22 gives "nd". Days 11, 12
    ''' and 13 are not listed, so they get "th".
    ''' </summary>
    Function string_DayExtension() As String
        If Now.Day = 1 Or Now.Day = 21 Or Now.Day = 31 Then
            Return "st"
        ElseIf Now.Day = 2 Or Now.Day = 22 Then
            Return "nd"
        ElseIf Now.Day = 3 Or Now.Day = 23 Then
            Return "rd"
        Else
            Return "th"
        End If
    End Function

    ''' <summary>
    ''' Leaves only characters that count as part of a word. Codes 0 to 31, "/" (47), digits (48 to
    ''' 57), A to Z, a to z and codes above 255 survive. Example: "don't!" becomes "dont", and "--"
    ''' becomes "", so it is not counted. Chr of 128 to 255 follows the system ANSI code page.
    ''' </summary>
    Function string_SortWord(ByVal strWord As String) As String
        Dim intCount As Integer

        '###############################################################################
        '# DESCRIPTION
        '# Returns a "Character-Safe" version of the string input.
        '# WordCount is a character safe function.
        '# Some characters should <not> be counted as words
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = String - All Numbers 32-46 are Removed
        '#                All Numbers 58-64 are Removed
        '#                All Numbers 91-96 are Removed
        '#                All Numbers 123-255 are Removed
        '#             - All non-standard characters are removed

        'Character Range 32-46
        For intCount = 32 To 46
            strWord = Replace(strWord, Chr(intCount), "")
        Next intCount

        'Character Range 58-64
        For intCount = 58 To 64
            strWord = Replace(strWord, Chr(intCount), "")
        Next intCount

        'Character Range 91-96
        For intCount = 91 To 96
            strWord = Replace(strWord, Chr(intCount), "")
        Next intCount

        'Character Range 123-255
        For intCount = 123 To 255
            strWord = Replace(strWord, Chr(intCount), "")
        Next intCount

        Return strWord
    End Function

    ''' <summary>
    ''' Counts each period followed by at least one space. Two spaces still count once, because the
    ''' next position starts with a space. Example: "Hi. Bye." gives 1. A final period with no space
    ''' after it, and "?" or "!", are not counted.
    ''' </summary>
    Function string_Sentences(ByVal strText As String) As Long
        Dim lngCount As Long
        Dim lngSentences As Long

        '###############################################################################
        '# DESCRIPTION
        '# Counts each group as three characters
        '# each marking the end of a sentence.
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = Positive Long - Amount of Sentences in String

        'If the string is Empty we know for sure there are no Sentences anywhere
        If strText = "" Then Return 0

        'Look through every character for sentences
        For lngCount = 1 To Len(strText)

            'If it is at the end of a sentence
            If Mid(strText, lngCount, 3) = ".  " Then

                'Found Sentence!
                lngSentences = lngSentences + 1

                'if it is in the middle of a sentence
            ElseIf Mid(strText, lngCount, 2) = ". " Then

                'Found Sentence!
                lngSentences = lngSentences + 1

            End If

        Next lngCount

        'Return Sentences Found
        Return lngSentences
    End Function

    ''' <summary>
    ''' Option Compare Text makes "=" ignore case. Example: ("Banana", "A") gives 3. strChar should
    ''' be a single character, since each comparison is against one character.
    ''' </summary>
    Function string_AmountofChar(ByVal strText As String, ByVal strChar As String) As Long
        Dim lngCount As Long
        Dim lngFoundChar As Long

        '###############################################################################
        '# DESCRIPTION
        '# Counts each specified character
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = Positive Long - Amount of Character in String

        'If the string is Empty we know for sure there are no Characters anywhere
        If strText = "" Then Return 0

        'Look through every character for end characters
        For lngCount = 1 To Len(strText)

            If Mid(strText, lngCount, 1) = strChar Then lngFoundChar = lngFoundChar + 1
        Next lngCount

        'Return Characters Found
        Return lngFoundChar
    End Function

    ''' <summary>
    ''' Lines are split only on CR LF. A lone LF or a tab is below 32, survives string_SortWord and
    ''' stays part of a word. Runs of spaces give empty pieces, which are skipped. Example: "Hello,
    ''' world !" gives 2, because "!" sorts to "".
    ''' </summary>
    Function string_WordCount(ByVal strText As String) As Long
        Dim lngWords As Long
        Dim strLines() As String
        Dim strWords() As String
        Dim intLineCount As Integer
        Dim intCount As Integer

        '###############################################################################
        '# DESCRIPTION
        '# Counts each word by separating by "Spaces" and "Sorting" the word
        '# so it is only counted if it can be identified as a word.
        '# Notes:
        '# 1)This does not count Empty Lines as Words, even if separated by a space.
        '# ie: "@    ^   &   *   $" is <not> Counted as 5 Words
        '# Empty is only counted if separated by "Spaces"
        '# Multiple Spaces are not counted as individual empty words.
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = Positive Long - Amount of WORDS in String

        'If the string is Empty we know for sure there are no Characters anywhere
        If strText = "" Then Return 0

        'Split by each line
        strLines = Split(strText, vbNewLine)

        'Look through each line
        For intLineCount = LBound(strLines) To UBound(strLines)

            'If Line contains Text
            If strLines(intLineCount) <> "" Then

                'Get Words from each line
                strWords = Split(strLines(intLineCount), " ")

                'Look through each word
                For intCount = LBound(strWords) To UBound(strWords)

                    '"Sort" each word - Only leave valid-"safe-countable" words
                    strWords(intCount) = string_SortWord(strWords(intCount))

                    'If it is not Empty after sorting
                    If strWords(intCount) <> "" Then

                        'Found Word!
                        lngWords = lngWords + 1

                    End If

                Next intCount

            End If

        Next intLineCount

        'Return Number of Words (Sorted) Counted
        Return lngWords
    End Function

    ''' <summary>
    ''' Counts lines separated by line breaks in the text, not wrapped display lines. An empty box
    ''' gives 0.
    ''' </summary>
    Function string_Lines(ByVal oRichTextBox As RichTextBox) As Long

        '###############################################################################
        '# DESCRIPTION
        '# Counts each paragraph-line 
        '########################################
        '# USAGE
        '# in  = RichTextBox
        '# out = Positive Long - Amount of Lines in the RichTextBox

        'Return Count
        Return oRichTextBox.Lines.Length

    End Function

    ''' <summary>
    ''' Starts at 1 and adds one for every blank line that is not the last piece. Example: "A" CR LF
    ''' CR LF "B" splits into "A","","B" and gives 2. Each extra blank line adds one more. Text
    ''' ending in CR LF leaves a last empty piece, which is not counted.
    ''' </summary>
    Function string_Paragraphs(ByVal strText As String) As Long
        Dim intParagraphs As Integer
        Dim strLines() As String
        Dim intCount As Integer

        '###############################################################################
        '# DESCRIPTION
        '# Counts Paragraphs as Lines separated by vbnewline which are "empty" but are in
        '# between Lines with Text.
        '# This DOES NOT Count paragraph breaks at the "end" of the string
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = Positive Long - Amount of Paragraphs in String

        'If the string is Empty we know for sure there are no Paragraphs anywhere
        If strText = "" Then Return 0

        'Split by each line
        strLines = Split(strText, vbNewLine)

        'Start count with 1 because there will be a paragraph with existing lines of text
        intParagraphs = 1

        'Look through each line
        For intCount = LBound(strLines) To UBound(strLines)

            'If Line is Blank AND not the last line
            If strLines(intCount) = "" And intCount < UBound(strLines) Then

                'An Empty Line Found
                intParagraphs = intParagraphs + 1

            End If

        Next intCount

        'Return Number of Paragraphs Counted
        Return intParagraphs
    End Function

    ''' <summary>
    ''' Counts UTF-16 code units, so each CR LF adds 2.
    ''' </summary>
    Function string_CharsSpaces(ByVal strText As String) As Long

        '###############################################################################
        '# DESCRIPTION
        '# Counts all characters in the PinNote
        '# Includes Spaces
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = Positive Long - Amount of Characters in String

        'Return Count
        Return Len(strText)

    End Function

    ''' <summary>
    ''' Removes only the space character. Tabs and line breaks are still counted.
    ''' </summary>
    Function string_CharsNoSpaces(ByVal strText As String) As Long

        '###############################################################################
        '# DESCRIPTION
        '# Counts all characters in the PinNote
        '# As the title reads, does not include Spaces
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = Positive Long - Amount of Characters in String

        'Remove all spaces
        strText = Replace(strText, " ", "")

        'Return Count
        Return Len(strText)

    End Function

    ''' <summary>
    ''' strText is ByRef and changed in place, so the caller's variable is swapped too, not only the
    ''' return value. Only characters with Asc from 65 to 90 or 97 to 122 change, and 32 is the
    ''' distance between the two cases. Example: "aB1" becomes "Ab1".
    ''' </summary>
    Function string_CharsUpdateCase(ByRef strText As String) As String
        Dim intCount As Integer
        Dim strChar As String
        Dim strCharNew As String

        '###############################################################################
        '# DESCRIPTION
        '# Swaps the case of all letters in the PinNote
        '########################################
        '# USAGE
        '# in  = String - Anything
        '# out = String - With the Case of All Letters Swapped

        'Count Characters
        For intCount = 1 To Len(strText)
            strChar = Mid(strText, intCount, 1)

            If Asc(strChar) >= 97 And Asc(strChar) <= 122 Then 'Lowercase Alphabet

                'Change to Uppercase Number
                strCharNew = Chr(Asc(strChar) - 32)

            ElseIf Asc(strChar) >= 65 And Asc(strChar) <= 90 Then 'Uppercase Alphabet

                'Change to Lowercase Number
                strCharNew = Chr(Asc(strChar) + 32)

            Else

                'Keep Same 
                strCharNew = strChar

            End If

            'Save Change
            Mid(strText, intCount, 1) = strCharNew

        Next intCount

        Return strText
    End Function

End Module
