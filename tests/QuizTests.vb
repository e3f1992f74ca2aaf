''' <summary>The daily quiz, from the main window's start item to the result and the review.</summary>
Public Class QuizTests

    ''' <summary>Taps the answer band of a slot from 1 to 4, at the heights frmTest draws them.</summary>
    Private Shared Sub Tap(ByVal test As frmTest, ByVal slot As Integer)
        ' Slot 2, for example, taps at (100, 150); x is 100 for all four slots.
        Raise(test, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, {100, 150, 190, 235}(slot - 1), 0))
    End Sub

    <Fact>
    Sub QuizMovesTheWordsSavesThemAndShowsTheResult()
        Run(Sub()
                Dim main = StartMain("English")
                AddWords("English", "1", "1", "1", "1", "1", "1")
                SelectDictionary(main, "English")
                ' There are six answers, one per stage-1 word. Three right taps and one known
                ' count as correct; the wrong tap and the unknown leave two words missed.
                Dim plan As New Queue(Of String)({"right", "wrong", "unknown", "known", "right", "right"})
                Dim Answer = Function()
                                 Dim test = Forms.frmTest
                                 ' The step returns False, and is retried on a later tick, while
                                 ' frmTest is hidden or its blnTap field is set.
                                 If Not test.Visible OrElse Field(test, "blnTap") Then Return False
                                 Select Case plan.Dequeue()
                                     ' intRndJavab is tapped as the right slot; for a wrong tap,
                                     ' Mod 4 + 1 takes the next slot and wraps, so 3 gives 4 and 4
                                     ' gives 1.
                                     Case "right" : Tap(test, Field(test, "intRndJavab"))
                                     Case "wrong"
                                         Tap(test, Field(test, "intRndJavab") Mod 4 + 1)
                                         ' While the answer is shown, the word is gone: both items do nothing.
                                         test.MenuItem2.PerformClick()
                                         test.MenuItem3.PerformClick()
                                     Case "unknown" : test.MenuItem2.PerformClick()
                                     Case "known" : test.MenuItem3.PerformClick()
                                 End Select
                                 Return True
                             End Function
                Dim result As Object() = Nothing
                Dim reviewed As New List(Of String)
                ' The steps run in order: six answers, then the result form, then the review that
                ' the result form opens.
                Later(Answer, Answer, Answer, Answer, Answer, Answer,
                      Function()
                          Dim ending = Forms.frmEndTest
                          If Not ending.Visible Then Return False
                          ' Captured before closing: the words asked, correct and missed, and
                          ' whether the review item is enabled.
                          result = {Field(ending, "intAsked"), Field(ending, "intCorrect"), Field(ending, "intWrong"), ending.MenuItem2.Enabled}
                          ending.MenuItem2.PerformClick()
                          ending.Close()
                          Return True
                      End Function,
                      Function()
                          Dim review = Forms.frmReView
                          reviewed.Add(Field(review, "strVocab"))
                          ' One Right press moves the review to the second missed word, so both
                          ' missed words are read.
                          Raise(review, "OnKeyDown", New KeyEventArgs(Keys.Right))
                          reviewed.Add(Field(review, "strVocab"))
                          review.Close()
                          Return True
                      End Function)
                main.MenuItem12.PerformClick()

                Assert.Equal(New Object() {6, 4, 2, True}, result)
                Dim vocab = Query("English", "Select * from VocabTable").Rows.Cast(Of DataRow)
                ' The four correct answers leave stage 1, three to 2-2 and one to Finished; the
                ' two missed words stay in 1.
                Assert.Equal({"1", "1", "2-2", "2-2", "2-2", "Finished"}, vocab.Select(Function(r) CStr(r(3))).OrderBy(Function(s) s))
                ' The words reviewed are exactly those still in stage 1.
                Assert.Equal(vocab.Where(Function(r) r(3) = "1").Select(Function(r) CStr(r(1))).OrderBy(Function(s) s), reviewed.OrderBy(Function(s) s))
                Dim box = Query("English", "Select * from BoxTable")
                ' Row 0's text holds the test date, which marks the day as taken.
                Assert.Equal(Date.Today.ToShortDateString, box.Rows(0)(2))
                ' New words went to 2-2, the slot of row 1.
                Assert.Equal({False, True}, {box.Rows(0)(1), box.Rows(1)(1)})
            End Sub)
    End Sub

    ''' <summary>
    ''' The three refusals: 6 words with only 3 distinct meanings are too few for four choices;
    ''' today's date already in row 0 means the test was taken; and 2-1 words with a daily count of
    ''' 0 leave nothing to ask.
    ''' </summary>
    <Theory>
    <InlineData(6, 3, "1", "10", False, "Not Enough Words", "1")>
    <InlineData(6, 6, "1", "10", True, "Today Test", "1")>
    <InlineData(6, 6, "2-1", "0", False, "No Question", "2-2")>
    Sub StartRefusesWithItsMessage(ByVal words As Integer, ByVal meanings As Integer, ByVal stage As String, ByVal daily As String, ByVal takenToday As Boolean, ByVal caption As String, ByVal savedStage As String)
        Run(Sub()
                Dim main = StartMain("English")
                AddWords("English", Enumerable.Repeat(stage, words).ToArray())
                ' With three meanings, each word has only two other meanings for its wrong choices.
                Exec("English", "UPDATE VocabTable SET Meaning = 'meaning' || (ID % @p0)", meanings)
                ' Box 2 is full: with nothing to ask, its 2-1 words still move on to 2-2.
                SetBoxRows("English", 0, 1)
                SetBoxText("English", 1, daily)
                ' Writing today's date into row 0's text marks today's test as already taken.
                If takenToday Then SetBoxText("English", 0, Date.Today.ToShortDateString)
                SelectDictionary(main, "English")
                Later(CloseMessage())
                main.MenuItem12.PerformClick()
                Assert.Equal({caption}, Captions)
                Assert.False(Forms.frmTest.Visible)
                ' Even with nothing to ask, the day counts as taken.
                Assert.Equal(If(caption = "Not Enough Words", "", Date.Today.ToShortDateString), Query("English", "Select * from BoxTable").Rows(0)(2))
                Assert.Equal(Enumerable.Repeat(savedStage, words), Stages("English"))
            End Sub)
    End Sub

    <Fact>
    Sub StartPassesFullBoxesOnAndTakesTheNextFreeSlot()
        Run(Sub()
                Dim main = StartMain("English")
                AddWords("English", "5-15", "5-14", "2-2", "2-1", "1", "1")
                SetBoxRows("English", 14, 28)
                SetBoxRows("English", 0, 1)
                SetBoxRows("English", 5, 5)
                ' With row 1's text set to 1, one new word is due.
                SetBoxText("English", 1, "1")
                SelectDictionary(main, "English")
                ' The step only closes frmTest: this test checks the moves made at start, not the
                ' answers.
                Later(Function()
                          Forms.frmTest.Close()
                          Return True
                      End Function)
                main.MenuItem12.PerformClick()
                ' Box 5 is full: its last slot finishes. Box 2 is full: its last slot goes to 3-3,
                ' the highest free slot of box 3, and the new word to 2-1, since 2-1 moved to 2-2.
                Assert.Equal(New Object() {0, 2, 4}, main.L1.Items.Cast(Of Object).ToArray())
                Assert.Equal(New Object() {"Finished", "3-3", "2-1"}, main.L2.Items.Cast(Of Object).ToArray())
                ' In dtVocab, 5-14 and 2-1 have already moved on to 5-15 and 2-2, while the moves
                ' listed in L1 and L2 are not yet applied.
                Assert.Equal({"5-15", "5-15", "2-2", "2-2", "1", "1"}, main.dtVocab.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(3))))
            End Sub)
    End Sub

End Class
