''' <summary>
''' Runs a four-choice vocabulary quiz over the words that frmMain supplies, drawing each question
''' straight onto the form over a background image. NextQuestion takes a pending item from
''' frmMain.L1 and uses it as a dtVocab row index. It reads the word and its answer from that row,
''' picks three different wrong answers from other rows, and puts the right one in a random slot;
''' RefreshForm and the Paint handler draw the result, centred with the width tables in
''' MeasureString and MeasureString2. A tap in one of four bands, or MenuItem2 or MenuItem3, writes
''' an outcome to column 3 of the row, removes the item from L1 and L2 together and calls
''' ShowAnswer. A correct outcome moves straight on, a wrong one keeps the highlighted background
''' until Timer2 has ticked twice, and when L1 runs out the quiz ends.
''' </summary>
Public Class frmTest

    ''' <summary>
    ''' Count of outcomes scored as correct since frmTest_Load reset it to zero; each correct tap
    ''' and each MenuItem3 adds one.
    ''' </summary>
    Public intTodayCorrect As Integer
    ''' <summary>
    ''' intRndTartib is the position in frmMain.L1 and L2 of the word being asked; intRnd1 to
    ''' intRnd3 are dtVocab row indices of the wrong choices; intRndJavab is the slot, 1 to 4, that
    ''' holds the right answer; intTicks counts Timer2 ticks while a wrong answer is shown.
    ''' </summary>
    Private intRndTartib, intRnd1, intRnd2, intRnd3, intRndJavab, intTicks As Integer
    ''' <summary>
    ''' strBack is the background image path appended to frmMain.strApppath; strVocab and strJavab
    ''' are the asked word and its answer; str1 to str4 are the texts drawn in the four slots from
    ''' top to bottom.
    ''' </summary>
    Private strBack, strVocab, strJavab, str1, str2, str3, str4 As String
    ''' <summary>
    ''' Background currently drawn; RefreshForm replaces it and frmTest_Paint redraws whatever it
    ''' holds.
    ''' </summary>
    Private b1 As Bitmap
    ''' <summary>
    ''' fnt draws the four answers and largfnt the asked word; both are created in frmTest_Load.
    ''' </summary>
    Public fnt, largfnt As Font
    ''' <summary>
    ''' blnJavab holds whether the last outcome was correct and decides in ShowAnswer between moving
    ''' on and waiting for Timer2. blnTap is True from the moment an outcome is recorded until
    ''' NextQuestion finishes, so taps and menu items in that window are ignored and the same item
    ''' cannot be recorded or removed twice.
    ''' </summary>
    Private blnJavab As Boolean, blnTap As Boolean = False
    ''' <summary>
    ''' Left x coordinate of the text being drawn, used as scratch by RefreshForm and frmTest_Paint.
    ''' </summary>
    Private intLeft As Integer
    ''' <summary>
    ''' Estimates the drawn width of an answer text by summing per-character values from two tables.
    ''' A character followed by a space, or last in the string, takes its value from the first
    ''' table; any other character takes the second table's value less 6, so characters inside a
    ''' word count narrower. Example: "ab" becomes "ab "; a is followed by b, giving 12 - 6 = 6, and
    ''' b is followed by the added space, giving 12, so the width is 18.
    ''' </summary>
    Public Function MeasureString(ByVal str As String) As Integer

        ' Empty or whitespace-only text measures 0, so it would be placed at x 120.
        If str.Trim = String.Empty Then
            Return 0
        End If
        ' The added space makes the last real character count as word-final and lets the loop read
        ' str.Chars(i + 1) for every i without running past the end.
        str = str & " "
        Dim i As Integer
        Dim width As Integer = 0
        Dim result As Integer

        ' The loop covers only the original characters; it stops one short of the added space.
        For i = 0 To str.Length - 2
            result = 0
            ' A space next marks the character as the end of a word, so the first table applies;
            ' otherwise the second table applies and 6 is subtracted below.
            If str.Chars(i + 1) = " " Then

                Select Case str(i)
                    Case "ا"
                        result = 7
                    Case "ب"
                        result = 16
                    Case "پ"
                        result = 16
                    Case "ت"
                        result = 16
                    Case "ث"
                        result = 16
                    Case "ج"
                        result = 12
                    Case "چ"
                        result = 12
                    Case "ح"
                        result = 12
                    Case "خ"
                        result = 12
                    Case "د"
                        result = 9
                    Case "ذ"
                        result = 9
                    Case "ر"
                        result = 11
                    Case "ز"
                        result = 11
                    Case "ژ"
                        result = 11
                    Case "س"
                        result = 18
                    Case "ش"
                        result = 18
                    Case "ص"
                        result = 22
                    Case "ض"
                        result = 22
                    Case "ط"
                        result = 13
                    Case "ظ"
                        result = 13
                    Case "ع"
                        result = 12
                    Case "غ"
                        result = 12
                    Case "ف"
                        result = 16
                    Case "ق"
                        result = 13
                    Case "ك"
                        result = 17
                    Case "گ"
                        result = 17
                    Case "ل"
                        result = 13
                    Case "م"
                        result = 9
                    Case "ن"
                        result = 13
                    Case "و"
                        result = 11
                    Case "ه"
                        result = 10
                    Case "ي"
                        result = 13
                    Case ")"
                        result = 8
                    Case "("
                        result = 8
                    Case "!"
                        result = 6
                    Case "1"
                        result = 9
                    Case "2"
                        result = 10
                    Case "3"
                        result = 11
                    Case "4"
                        result = 10
                    Case "5"
                        result = 10
                    Case "6"
                        result = 10
                    Case "7"
                        result = 11
                    Case "8"
                        result = 11
                    Case "9"
                        result = 10
                    Case "0"
                        result = 9
                    Case "-"
                        result = 8
                    Case "="
                        result = 12
                    Case "."
                        result = 6
                    Case "/"
                        result = 7
                    Case "\"
                        result = 7
                    Case "؟"
                        result = 8
                    Case ">"
                        result = 12
                    Case "<"
                        result = 12
                    Case "ء"
                        result = 8
                    Case "ی"
                        result = 14
                    Case "آ"
                        result = 6
                    Case """"
                        result = 8
                    Case ":"
                        result = 6
                    Case "{"
                        result = 8
                    Case "}"
                        result = 8
                    Case "["
                        result = 7
                    Case "]"
                        result = 7
                    Case "،"
                        result = 6
                    Case "؛"
                        result = 7
                    Case "#"
                        result = 11
                    Case "_"
                        result = 11
                    ' A space followed by another space counts 6 here; a single space between
                    ' words is handled in the second table instead.
                    Case " "
                        result = 6
                    Case "a"
                        result = 12
                    Case "b"
                        result = 12
                    Case "c"
                        result = 12
                    Case "d"
                        result = 13
                    Case "e"
                        result = 12
                    Case "f"
                        result = 11
                    Case "g"
                        result = 12
                    Case "h"
                        result = 13
                    Case "i"
                        result = 7
                    Case "j"
                        result = 6
                    Case "k"
                        result = 13
                    Case "l"
                        result = 7
                    Case "m"
                        result = 19
                    Case "n"
                        result = 13
                    Case "o"
                        result = 13
                    Case "p"
                        result = 14
                    Case "q"
                        result = 15
                    Case "r"
                        result = 9
                    Case "s"
                        result = 9
                    Case "t"
                        result = 8
                    Case "u"
                        result = 13
                    Case "v"
                        result = 12
                    Case "w"
                        result = 19
                    Case "x"
                        result = 13
                    Case "y"
                        result = 12
                    Case "z"
                        result = 12
                    Case "A"
                        result = 19
                    Case "B"
                        result = 17
                    Case "C"
                        result = 17
                    Case "D"
                        result = 18
                    Case "E"
                        result = 16
                    Case "F"
                        result = 13
                    Case "G"
                        result = 19
                    Case "H"
                        result = 19
                    Case "I"
                        result = 8
                    Case "J"
                        result = 9
                    Case "K"
                        result = 19
                    Case "L"
                        result = 15
                    Case "M"
                        result = 23
                    Case "N"
                        result = 19
                    Case "O"
                        result = 19
                    Case "P"
                        result = 14
                    Case "Q"
                        result = 18
                    Case "R"
                        result = 18
                    Case "S"
                        result = 23
                    Case "T"
                        result = 16
                    Case "U"
                        result = 18
                    Case "V"
                        result = 18
                    Case "W"
                        result = 23
                    Case "X"
                        result = 19
                    Case "Y"
                        result = 19
                    Case "Z"
                        result = 16
                    ' Any character missing from this table counts 11.
                    Case Else
                        result = 11
                End Select
            Else
                ' Same keys as the first table; Latin letters, digits and punctuation carry the
                ' same values there, so for them only the subtraction of 6 changes the width.
                Select Case str(i)
                    Case "ا"
                        result = 7
                    Case "ب"
                        result = 11
                    Case "پ"
                        result = 11
                    Case "ت"
                        result = 11
                    Case "ث"
                        result = 11
                    Case "ج"
                        result = 15
                    Case "چ"
                        result = 15
                    Case "ح"
                        result = 15
                    Case "خ"
                        result = 15
                    Case "د"
                        result = 9
                    Case "ذ"
                        result = 9
                    Case "ر"
                        result = 11
                    Case "ز"
                        result = 11
                    Case "ژ"
                        result = 11
                    Case "س"
                        result = 16
                    Case "ش"
                        result = 16
                    Case "ص"
                        result = 21
                    Case "ض"
                        result = 21
                    Case "ط"
                        result = 17
                    Case "ظ"
                        result = 17
                    Case "ع"
                        result = 14
                    Case "غ"
                        result = 14
                    Case "ف"
                        result = 12
                    Case "ق"
                        result = 12
                    Case "ك"
                        result = 14
                    Case "گ"
                        result = 14
                    Case "ل"
                        result = 11
                    Case "م"
                        result = 14
                    Case "ن"
                        result = 11
                    Case "و"
                        result = 11
                    Case "ه"
                        result = 13
                    Case "ي"
                        result = 11
                    Case ")"
                        result = 8
                    Case "("
                        result = 8
                    Case "!"
                        result = 6
                    Case "1"
                        result = 9
                    Case "2"
                        result = 10
                    Case "3"
                        result = 11
                    Case "4"
                        result = 10
                    Case "5"
                        result = 10
                    Case "6"
                        result = 10
                    Case "7"
                        result = 11
                    Case "8"
                        result = 11
                    Case "9"
                        result = 10
                    Case "0"
                        result = 9
                    Case "-"
                        result = 8
                    Case "="
                        result = 12
                    Case "."
                        result = 6
                    Case "/"
                        result = 7
                    Case "\"
                        result = 7
                    Case "؟"
                        result = 8
                    Case ">"
                        result = 12
                    Case "<"
                        result = 12
                    Case "ء"
                        result = 8
                    Case "ی"
                        result = 14
                    Case "آ"
                        result = 6
                    Case """"
                        result = 8
                    Case ":"
                        result = 6
                    Case "{"
                        result = 8
                    Case "}"
                        result = 8
                    Case "["
                        result = 7
                    Case "]"
                        result = 7
                    Case "،"
                        result = 6
                    Case "؛"
                        result = 7
                    Case "#"
                        result = 11
                    Case "_"
                        result = 11
                    ' A space followed by a non-space ends up at 6 - 6 = 0, so a single space
                    ' between words adds nothing to the width.
                    Case " "
                        result = 6
                    Case "a"
                        result = 12
                    Case "b"
                        result = 12
                    Case "c"
                        result = 12
                    Case "d"
                        result = 13
                    Case "e"
                        result = 12
                    Case "f"
                        result = 11
                    Case "g"
                        result = 12
                    Case "h"
                        result = 13
                    Case "i"
                        result = 7
                    Case "j"
                        result = 6
                    Case "k"
                        result = 13
                    Case "l"
                        result = 7
                    Case "m"
                        result = 19
                    Case "n"
                        result = 13
                    Case "o"
                        result = 13
                    Case "p"
                        result = 14
                    Case "q"
                        result = 15
                    Case "r"
                        result = 9
                    Case "s"
                        result = 9
                    Case "t"
                        result = 8
                    Case "u"
                        result = 13
                    Case "v"
                        result = 12
                    Case "w"
                        result = 19
                    Case "x"
                        result = 13
                    Case "y"
                        result = 12
                    Case "z"
                        result = 12
                    Case "A"
                        result = 19
                    Case "B"
                        result = 17
                    Case "C"
                        result = 17
                    Case "D"
                        result = 18
                    Case "E"
                        result = 16
                    Case "F"
                        result = 13
                    Case "G"
                        result = 19
                    Case "H"
                        result = 19
                    Case "I"
                        result = 8
                    Case "J"
                        result = 9
                    Case "K"
                        result = 19
                    Case "L"
                        result = 15
                    Case "M"
                        result = 23
                    Case "N"
                        result = 19
                    Case "O"
                        result = 19
                    Case "P"
                        result = 14
                    Case "Q"
                        result = 18
                    Case "R"
                        result = 18
                    Case "S"
                        result = 23
                    Case "T"
                        result = 16
                    Case "U"
                        result = 18
                    Case "V"
                        result = 18
                    Case "W"
                        result = 23
                    Case "X"
                        result = 19
                    Case "Y"
                        result = 19
                    Case "Z"
                        result = 16
                    Case Else
                        result = 11
                End Select

                ' Applies to every entry of this table, the default included, so an unlisted
                ' character inside a word counts 11 - 6 = 5.
                result = result - 6

            End If
            ' Running total in the tables' units, which RefreshForm and frmTest_Paint halve to
            ' centre the text.
            width = result + width

        Next
        Return width
    End Function
    ''' <summary>
    ''' Estimates the width of the asked word, drawn with largfnt, by summing one table value per
    ''' character, each less 2, without looking at neighbouring characters. Example: "Hi" gives (21
    ''' - 2) + (9 - 2) = 26, so the word starts at x 120 - 13 = 107. Unlisted characters count 11 -
    ''' 2 = 9, and empty or whitespace-only text measures 0.
    ''' </summary>
    Public Function MeasureString2(ByVal str As String) As Integer
        Dim result, width, i As Integer
        If str.Trim = String.Empty Then
            Return 0
        End If
        width = 0
        ' Unlike MeasureString, nothing is appended, so every character is counted, including the
        ' last.
        For i = 0 To str.Length - 1

            result = 0
            Select Case str.Chars(i)
                Case "a"
                    result = 14
                Case "b"
                    result = 14
                Case "c"
                    result = 13
                Case "d"
                    result = 15
                Case "e"
                    result = 14
                Case "f"
                    result = 13
                Case "g"
                    result = 14
                Case "h"
                    result = 15
                Case "i"
                    result = 9
                Case "j"
                    result = 7
                Case "k"
                    result = 15
                Case "l"
                    result = 9
                Case "m"
                    result = 22
                Case "n"
                    result = 15
                Case "o"
                    result = 15
                Case "p"
                    result = 15
                Case "q"
                    result = 16
                Case "r"
                    result = 11
                Case "s"
                    result = 11
                Case "t"
                    result = 10
                Case "u"
                    result = 16
                Case "v"
                    result = 14
                Case "w"
                    result = 21
                Case "x"
                    result = 15
                Case "y"
                    result = 14
                Case "z"
                    result = 14
                Case "A"
                    result = 21
                Case "B"
                    result = 19
                Case "C"
                    result = 19
                Case "D"
                    result = 20
                Case "E"
                    result = 18
                Case "F"
                    result = 15
                Case "G"
                    result = 21
                Case "H"
                    result = 21
                Case "I"
                    result = 10
                Case "J"
                    result = 11
                Case "K"
                    result = 21
                Case "L"
                    result = 17
                Case "M"
                    result = 16
                Case "N"
                    result = 20
                Case "O"
                    result = 20
                Case "P"
                    result = 16
                Case "Q"
                    result = 20
                Case "R"
                    result = 20
                Case "S"
                    result = 15
                Case "T"
                    result = 18
                Case "U"
                    result = 20
                Case "V"
                    result = 20
                Case "W"
                    result = 26
                Case "X"
                    result = 21
                Case "Y"
                    result = 21
                Case "Z"
                    result = 18
                Case "!"
                    result = 9
                Case "@"
                    result = 27
                Case "#"
                    result = 15
                Case "$"
                    result = 14
                Case "%"
                    result = 24
                Case "^"
                    result = 14
                Case "*"
                    result = 14
                Case "("
                    result = 11
                Case ")"
                    result = 11
                Case "-"
                    result = 10
                Case "_"
                    result = 17
                Case "+"
                    result = 17
                Case "/"
                    result = 10
                Case "\"
                    result = 10
                Case "."
                    result = 7
                Case ","
                    result = 8
                Case "?"
                    result = 14
                Case ":"
                    result = 8
                Case ";"
                    result = 9
                Case "'"
                    result = 6
                Case """"
                    result = 12
                Case "<"
                    result = 18
                Case ">"
                    result = 18
                Case "|"
                    result = 6
                Case "1"
                    result = 14
                Case "2"
                    result = 16
                Case "3"
                    result = 15
                Case "4"
                    result = 15
                Case "5"
                    result = 15
                Case "6"
                    result = 16
                Case "7"
                    result = 15
                Case "8"
                    result = 15
                Case "9"
                    result = 15
                Case "0"
                    result = 16
                Case " "
                    result = 9
                Case Else
                    result = 11
            End Select

            ' Subtracted for every character, spaces included, so a space counts 9 - 2 = 7.
            result = result - 2
            width = result + width

        Next
        Return width
    End Function
    ''' <summary>
    ''' Builds the next question, or ends the quiz when no items remain. Each item of frmMain.L1 is
    ''' used as a dtVocab row index, and the L2 item at the same position is what a correct answer
    ''' writes to column 3. Column 1 of a row is the word shown and column 2 is its answer; the
    ''' three wrong choices come from column 2 of other rows.
    ''' </summary>
    Private Sub NextQuestion()
        Dim strWrong1, strWrong2, strWrong3 As String
        With frmMain

            If .L1.Items.Count > 0 Then

                ' Rnd() lies in [0, 1). With 5 items the product lies in [0, 4), and CInt rounds
                ' it to a value from 0 to 4; for example 0.9 gives 3.6, which becomes index 4.
                ' With one item the index is always 0.
                intRndTartib = CInt((.L1.Items.Count - 1) * Rnd())
                ' The L1 item is the row index, so the word and answer come from that dtVocab row
                ' and not from row intRndTartib.
                strVocab = .dtVocab.Rows(.L1.Items(intRndTartib))(1)
                strJavab = .dtVocab.Rows(.L1.Items(intRndTartib))(2)

                ' Reseeds from the system timer; the index above was drawn before this reseed.
                Randomize()

                Do
                    ' Rejection sampling: each loop retries until its row differs in word and
                    ' translation from the asked word and from the distractors already chosen. If
                    ' dtVocab has fewer than three other rows with distinct translations, these
                    ' loops never end, so frmMain.MenuItem12_Click does not start such a quiz.
                    intRnd1 = CInt((.dtVocab.Rows.Count - 1) * Rnd())
                    'Makhraj hay ghair az deghgh intekhab shavand
                Loop While .dtVocab.Rows(intRnd1)(1) = strVocab Or _
                    .dtVocab.Rows(intRnd1)(2) = strJavab
                'Makhraj hay yekshekl Nabayad Intekhab Shavand  
                Do
                    ' Row indices span 0 to Rows.Count - 1, so a wrong choice can come from any
                    ' row, including words no longer in L1.
                    intRnd2 = CInt((.dtVocab.Rows.Count - 1) * Rnd())
                Loop While intRnd1 = intRnd2 _
                        Or .dtVocab.Rows(intRnd2)(1) = strVocab _
                        Or .dtVocab.Rows(intRnd2)(2) = strJavab _
                        Or .dtVocab.Rows(intRnd2)(2) = .dtVocab.Rows(intRnd1)(2)

                ' Once this loop ends, the four answer texts on screen all differ from one
                ' another, so only the slot ShowAnswer highlights matches strJavab.
                Do
                    intRnd3 = CInt((.dtVocab.Rows.Count - 1) * Rnd())
                Loop While intRnd3 = intRnd2 Or intRnd3 = intRnd1 _
                    Or .dtVocab.Rows(intRnd3)(1) = strVocab _
                    Or .dtVocab.Rows(intRnd3)(2) = strJavab _
                    Or .dtVocab.Rows(intRnd3)(2) = .dtVocab.Rows(intRnd1)(2) _
                    Or .dtVocab.Rows(intRnd3)(2) = .dtVocab.Rows(intRnd2)(2)

                ' Rnd() * 3 + 1 lies in [1, 4), and CInt rounds to the nearest integer with ties
                ' to even, so the slot is 1 to 4. For example 0.1 gives 1.3 and slot 1, 0.6 gives
                ' 2.8 and slot 3, and 0.9 gives 3.7 and slot 4. The Select below has no Case Else,
                ' so it relies on this range.
                intRndJavab = CInt((Rnd() * 3) + 1)
                strWrong1 = .dtVocab.Rows(intRnd1)(2)
                strWrong2 = .dtVocab.Rows(intRnd2)(2)
                strWrong3 = .dtVocab.Rows(intRnd3)(2)

                ' The right answer goes into slot intRndJavab and the wrong ones fill the other
                ' slots in order, keeping str1 to str4 aligned with the y positions in RefreshForm
                ' and the tap bands in frmTest_MouseDown.
                Select Case intRndJavab
                    Case 1
                        str2 = strWrong1
                        str3 = strWrong2
                        str4 = strWrong3
                        str1 = strJavab
                    Case 2
                        str1 = strWrong1
                        str3 = strWrong2
                        str4 = strWrong3
                        str2 = strJavab
                    Case 3
                        str1 = strWrong1
                        str2 = strWrong2
                        str4 = strWrong3
                        str3 = strJavab
                    Case 4
                        str1 = strWrong1
                        str2 = strWrong2
                        str3 = strWrong3
                        str4 = strJavab
                End Select
                ' Plain background with no slot highlighted, which replaces the one ShowAnswer
                ' chose.
                strBack = "/res/Back.jpg"
                ' Draws the new question at once instead of waiting for a Paint event.
                RefreshForm()

            Else
                ' No items remain; the last outcome has already been recorded and drawn.
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' Redraws with the plain background so the last highlighted slot is cleared.
                ' strVocab still holds the last word, so RefreshForm does not exit early.
                strBack = "/res/Back.jpg"
                RefreshForm()
                ' frmMain's SaveVocabs and SetBox run after the final redraw and before this form
                ' closes and frmEndTest opens.
                .SaveVocabs()
                .SetBox()
                Me.Close()
                ' ShowDialog blocks here until frmEndTest is closed.
                frmEndTest.ShowDialog()
            End If
            ' Reopens input for the question just built; on the ending path this runs only after
            ' frmEndTest has closed.
            blnTap = False
        End With

    End Sub

    ''' <summary>
    ''' Counts ticks after a wrong answer. ShowAnswer resets intTicks to 0, so the advance comes on
    ''' the second tick and the highlighted slot stays up for two timer intervals. The timer is
    ''' switched off before NextQuestion so it cannot fire during the next question.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        intTicks = intTicks + 1
        If intTicks > 1 Then
            Timer2.Enabled = False
            NextQuestion()
        End If
    End Sub
    ''' <summary>
    ''' Shows which slot was right by switching to the background image for slot intRndJavab, then
    ''' either moves on or starts the delay. A correct outcome calls NextQuestion at once, which
    ''' redraws with the plain background. A wrong one enables Timer2 and leaves blnTap True, so
    ''' input stays blocked until Timer2_Tick calls NextQuestion.
    ''' </summary>
    Private Sub ShowAnswer()

        Select Case intRndJavab
            Case 1
                strBack = "/res/Back1.jpg"
            Case 2
                strBack = "/res/Back2.jpg"
            Case 3
                strBack = "/res/Back3.jpg"
            Case 4
                strBack = "/res/Back4.jpg"
        End Select
        ' The caller has already removed the item from L1, but strVocab and str1 to str4 still
        ' hold it, so this draws the answered question over the highlighted background.
        RefreshForm()
        If blnJavab = True Then
            NextQuestion()
        Else
            intTicks = 0
            Timer2.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Draws the current background and the five texts straight onto the form whenever the state
    ''' changes; frmTest_Paint repeats the same drawing when the form is repainted. Each text is
    ''' centred on x 120 by subtracting half its estimated width, so an answer measuring 60 starts
    ''' at x 90. The y positions 14, 95, 138, 181 and 225 must stay inside the tap bands in
    ''' frmTest_MouseDown for slots 1 to 4.
    ''' </summary>
    Private Sub RefreshForm()
        ' Nothing is drawn until a word has been picked.
        If strVocab.Trim = String.Empty Then
            Exit Sub
        End If
        ' The old bitmap is released before the image for strBack is loaded, so b1 must already
        ' hold one; frmTest_Load creates it before the first question.
        b1.Dispose()
        b1 = New Bitmap(frmMain.strApppath & strBack)
        Me.CreateGraphics.DrawImage(b1, 0, 0)
        ' The division yields a Double, and assigning it to the Integer intLeft rounds it. For
        ' example, a word width of 25 gives 120 - 12.5 = 107.5, stored as 108 because ties go to
        ' the even integer.
        intLeft = 120 - MeasureString2(strVocab) / 2
        Me.CreateGraphics.DrawString(strVocab, largfnt, New SolidBrush(Color.Black), intLeft, 14)
        intLeft = 120 - MeasureString(str1) / 2
        Me.CreateGraphics.DrawString(str1, fnt, New SolidBrush(Color.Black), intLeft, 95)
        intLeft = 120 - MeasureString(str2) / 2
        Me.CreateGraphics.DrawString(str2, fnt, New SolidBrush(Color.Black), intLeft, 138)
        intLeft = 120 - MeasureString(str3) / 2
        Me.CreateGraphics.DrawString(str3, fnt, New SolidBrush(Color.Black), intLeft, 181)
        intLeft = 120 - MeasureString(str4) / 2
        Me.CreateGraphics.DrawString(str4, fnt, New SolidBrush(Color.Black), intLeft, 225)

    End Sub
    ''' <summary>
    ''' Creates both fonts and the first background bitmap before asking the first question, because
    ''' NextQuestion draws at once and RefreshForm disposes b1 first. Resets intTodayCorrect so the
    ''' count covers only this showing of the form.
    ''' </summary>
    Private Sub frmTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnt = New Font("Arial", 13, FontStyle.Regular)
        largfnt = New Font("PI Othmanic Quran v8", 20, FontStyle.Regular)
        strBack = "/res/Back.jpg"
        b1 = New Bitmap(frmMain.strApppath & strBack)
        intTodayCorrect = 0
        NextQuestion()
        ' Restores the normal cursor once the first question is on screen.
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Maps a tap to an answer slot. x must lie strictly between 11 and 224, and y must fall in one
    ''' of four bands around the text rows drawn at 95, 138, 181 and 225. A correct tap writes the
    ''' L2 value into column 3 of the row and adds one to intTodayCorrect; a wrong tap writes "1"
    ''' and appends the row index to L3. Either way the item leaves L1 and L2 and ShowAnswer
    ''' follows.
    ''' </summary>
    Private Sub frmTest_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        With frmMain

            ' Taps are ignored until a word has been loaded.
            If strVocab.Trim = String.Empty Then
                Exit Sub
            End If
            ' NextQuestion sets this back to False; taps while an answer is shown fall through.
            If blnTap = False Then
                If e.X > 11 And e.X < 224 Then
                    If e.Y > 92 And e.Y < 123 Then
                        If intRndJavab = 1 Then
                            ' The row is found through L1 before the RemoveAt calls below; after
                            ' them intRndTartib points at another item or past the end.
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = .L2.Items(intRndTartib)

                            intTodayCorrect = intTodayCorrect + 1
                            blnJavab = True

                        Else
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = "1"
                            blnJavab = False
                            ' Only wrong taps and MenuItem2 add to L3; correct taps and MenuItem3
                            ' do not.
                            .L3.Items.Add(.L1.Items(intRndTartib))
                        End If
                        ' Set before ShowAnswer, which may call NextQuestion, and that call resets
                        ' it to False for the new question.
                        blnTap = True
                        ' L1 and L2 are removed at the same index so they stay aligned. The four
                        ' bands do not overlap, so one tap runs at most one of these blocks.
                        .L1.Items.RemoveAt(intRndTartib)
                        .L2.Items.RemoveAt(intRndTartib)
                        ShowAnswer()
                    End If

                    ' Slot 2, handled with the same steps as slot 1; taps in the gap between
                    ' bands, such as y 123 to 133, do nothing.
                    If e.Y > 133 And e.Y < 166 Then
                        If intRndJavab = 2 Then
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = .L2.Items(intRndTartib)

                            intTodayCorrect = intTodayCorrect + 1
                            blnJavab = True

                        Else
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = "1"
                            blnJavab = False
                            .L3.Items.Add(.L1.Items(intRndTartib))
                        End If
                        blnTap = True
                        .L1.Items.RemoveAt(intRndTartib)
                        .L2.Items.RemoveAt(intRndTartib)
                        ShowAnswer()
                    End If

                    ' Slot 3, same steps.
                    If e.Y > 174 And e.Y < 210 Then
                        If intRndJavab = 3 Then
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = .L2.Items(intRndTartib)

                            intTodayCorrect = intTodayCorrect + 1
                            blnJavab = True

                        Else
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = "1"
                            blnJavab = False
                            .L3.Items.Add(.L1.Items(intRndTartib))
                        End If
                        blnTap = True
                        .L1.Items.RemoveAt(intRndTartib)
                        .L2.Items.RemoveAt(intRndTartib)
                        ShowAnswer()
                    End If

                    ' Slot 4, same steps; taps below y 254 or above 92 are ignored.
                    If e.Y > 218 And e.Y < 254 Then
                        If intRndJavab = 4 Then
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = .L2.Items(intRndTartib)

                            intTodayCorrect = intTodayCorrect + 1
                            blnJavab = True

                        Else
                            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = "1"
                            blnJavab = False
                            .L3.Items.Add(.L1.Items(intRndTartib))
                        End If
                        blnTap = True
                        .L1.Items.RemoveAt(intRndTartib)
                        .L2.Items.RemoveAt(intRndTartib)
                        ShowAnswer()
                    End If
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' Repaints the same picture as RefreshForm on the Graphics of the paint event, so a form that
    ''' was covered and then shown again displays the current state, highlighted or not.
    ''' </summary>
    Private Sub frmTest_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If strVocab.Trim = String.Empty Then
            Exit Sub
        End If
        ' Uses b1 as RefreshForm last loaded it; only RefreshForm loads images from disk.
        e.Graphics.DrawImage(b1, 0, 0)
        intLeft = 120 - MeasureString2(strVocab) / 2
        e.Graphics.DrawString(strVocab, largfnt, New SolidBrush(Color.Black), intLeft, 14)
        intLeft = 120 - MeasureString(str1) / 2
        e.Graphics.DrawString(str1, fnt, New SolidBrush(Color.Black), intLeft, 95)
        intLeft = 120 - MeasureString(str2) / 2
        e.Graphics.DrawString(str2, fnt, New SolidBrush(Color.Black), intLeft, 138)
        intLeft = 120 - MeasureString(str3) / 2
        e.Graphics.DrawString(str3, fnt, New SolidBrush(Color.Black), intLeft, 181)
        intLeft = 120 - MeasureString(str4) / 2
        e.Graphics.DrawString(str4, fnt, New SolidBrush(Color.Black), intLeft, 225)

    End Sub

    ''' <summary>
    ''' Records the current word as not known without a tap. It writes "1" to column 3, appends the
    ''' row to L3 and removes the item. ShowAnswer then highlights the right slot, and Timer2 gives
    ''' the same delay as after a wrong tap.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        With frmMain
            'In gozine baray ja dadane sefr dar rooz estefade mishe
            ' While an answer is shown, the word at intRndTartib has already been removed.
            If strVocab.Trim = String.Empty Or blnTap = True Then
                Exit Sub
            End If
            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = "1"
            blnJavab = False
            .L3.Items.Add(.L1.Items(intRndTartib))
            blnTap = True
            .L1.Items.RemoveAt(intRndTartib)
            .L2.Items.RemoveAt(intRndTartib)
            ShowAnswer()
        End With
    End Sub

    ''' <summary>
    ''' Marks the current word "Finished" in column 3 and counts it as correct; blnJavab True makes
    ''' ShowAnswer go straight to the next question. Unlike a correct tap, it does not copy the L2
    ''' value, but the item still leaves L1 and L2.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        With frmMain
            'In gozine mavaghe daneste kalame ta kalameye badi miravad
            If strVocab.Trim = String.Empty Or blnTap = True Then
                Exit Sub
            End If
            .dtVocab.Rows(.L1.Items(intRndTartib))(3) = "Finished"
            intTodayCorrect = intTodayCorrect + 1
            blnJavab = True
            blnTap = True
            .L1.Items.RemoveAt(intRndTartib)
            .L2.Items.RemoveAt(intRndTartib)
            ShowAnswer()
        End With
    End Sub

    ''' <summary>
    ''' Asks for confirmation in a Yes/No box; on No the quiz continues unchanged. Closing here
    ''' skips the ending branch of NextQuestion, so SaveVocabs, SetBox and frmEndTest are not
    ''' reached from this path.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If MsgBox("آيا مي خواهيد از آزمون خارج شويد؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Exit Test") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
End Class
