''' <summary>The main window's dictionary jobs: list, create, rename, delete, status, help.</summary>
Public Class DictionaryTests

    ''' <summary>
    ''' Lists every file in the folder, not only .sdf files, sorted so the assertions do not depend
    ''' on the order the file system returns them in.
    ''' </summary>
    Private Shared Function Files() As String()
        Return IO.Directory.GetFiles(AppPath & "/Data Base").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    ''' <summary>
    ''' Sorts the main window's list the same way, so it can be compared with Files().
    ''' </summary>
    Private Shared Function Listed(ByVal main As frmMain) As String()
        Return main.ListBox1.Items.Cast(Of String).OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Sub MainListsTheDictionariesAndEnablesTheirItemsOnAPick()
        Run(Sub()
                Dim main = StartMain("English", "French")
                ' A file that is not .sdf must not be listed: only English and French are
                ' expected.
                IO.File.WriteAllText(AppPath & "/Data Base/notes.txt", "")
                Assert.Equal({"English", "French"}, Listed(main))
                ' Before a dictionary is picked, MenuItem4, which opens frmRename, stays disabled;
                ' picking one sets strDBName and enables it and MenuItem12.
                Assert.False(main.MenuItem4.Enabled)
                SelectDictionary(main, "French")
                Assert.Equal("French", main.strDBName)
                Assert.True(main.MenuItem4.Enabled And main.MenuItem12.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub CreateCopiesBlankAndRefusesAnEmptyOrTakenName()
        Run(Sub()
                Dim main = StartMain("English")
                Dim form = Forms.frmAddDB
                ' The steps answer the frmAddDB dialog that MenuItem14 opens: a blank name, a name
                ' with a slash and a taken name each raise a message, which is closed in turn,
                ' before Spanish is accepted.
                Later(Submit(form.txtDBName, "  ", form.MenuItem2), CloseMessage(),
                      Submit(form.txtDBName, "a/b", form.MenuItem2), CloseMessage(),
                      Submit(form.txtDBName, "English", form.MenuItem2), CloseMessage(),
                      Submit(form.txtDBName, "Spanish", form.MenuItem2))
                main.MenuItem14.PerformClick()
                ' Both refused kinds of name share the Empty Name caption; only the taken name
                ' gets File Exist.
                Assert.Equal({"Empty Name", "Empty Name", "File Exist"}, Captions)
                Assert.Equal({"English.sdf", "Spanish.sdf"}, Files())
                ' The new dictionary is a byte-for-byte copy of Blank.sdf.
                Assert.Equal(IO.File.ReadAllBytes(AppPath & "/Blank.sdf"), IO.File.ReadAllBytes(DbPath("Spanish")))
                Assert.Equal({"English", "Spanish"}, Listed(main))
            End Sub)
    End Sub

    <Fact>
    Sub RenameMovesTheFileAndRefusesATakenName()
        Run(Sub()
                Dim main = StartMain("English", "French")
                AddWords("English", "1")
                SelectDictionary(main, "English")
                Dim form = Forms.frmRename
                ' Renaming to French, the other dictionary, is refused first, so French.sdf stays
                ' untouched; Persian then succeeds.
                Later(Submit(form.txtDBName, "French", form.MenuItem2), CloseMessage(),
                      Submit(form.txtDBName, "a/b", form.MenuItem2), CloseMessage(),
                      Submit(form.txtDBName, "Persian", form.MenuItem2))
                main.MenuItem4.PerformClick()
                Assert.Equal({"File Exist", "Empty Name"}, Captions)
                Assert.Equal({"French.sdf", "Persian.sdf"}, Files())
                ' The word added to English is still there, which shows the file was moved rather
                ' than replaced by a blank one.
                Assert.Equal({"1"}, Stages("Persian"))
                Assert.Equal({"French", "Persian"}, Listed(main))
            End Sub)
    End Sub

    <Fact>
    Sub DeleteRemovesTheFileAndItsListing()
        Run(Sub()
                Dim main = StartMain("English", "French")
                SelectDictionary(main, "French")
                ' Main's MenuItem2 opens frmDeleteDictionary; the step checks that its label names
                ' the picked dictionary, then confirms.
                Later(Function()
                          Assert.Equal("French", Forms.frmDeleteDictionary.lblDBName.Text)
                          Forms.frmDeleteDictionary.MenuItem2.PerformClick()
                          Return True
                      End Function)
                main.MenuItem2.PerformClick()
                Assert.Equal({"English.sdf"}, Files())
                Assert.Equal({"English"}, Listed(main))
            End Sub)
    End Sub

    <Fact>
    Sub StatusCountsTheWordsAndSavesTheDailyCount()
        Run(Sub()
                Dim main = StartMain("English", "French")
                ' Box 2 is full, so its last slot is due, with two of the three new words.
                AddWords("English", "1", "1", "1", "Finished", "2-2", "3-4")
                ' Row 1's text is the daily count of new words. With 2, two of the three stage-1
                ' words join the word due from 2-2, which makes the expected ready count 3.
                SetBoxRows("English", 0, 1)
                SetBoxText("English", 1, "2")
                SelectDictionary(main, "English")
                Dim counts As Object() = Nothing
                Later(Function()
                          Dim status = Forms.frmHistory
                          counts = {Field(status, "intAll"), Field(status, "intFinish"), Field(status, "intRemain"), Field(status, "intReady")}
                          ' Drawing to a bitmap runs the form's paint code inside the test, where
                          ' nothing is shown on screen.
                          status.DrawToBitmap(New Bitmap(238, 295), New Rectangle(0, 0, 238, 295))
                          ' A negative daily count is stored as its absolute value, so -5 is saved
                          ' as 5 in BoxTable row 1.
                          status.txtNewQuestion.Text = "-5"
                          status.MenuItem2.PerformClick()
                          Return True
                      End Function)
                main.MenuItem17.PerformClick()
                ' The expected counts are all 6 words, 1 finished, 5 remaining and 3 ready.
                Assert.Equal(New Object() {6, 1, 5, 3}, counts)
                Assert.Equal("5", Query("English", "Select * from BoxTable").Rows(1)(2))
                ' The same form then shows a dictionary whose box 2 is not full: nothing is due. A
                ' daily count that is not a number is saved as 0.
                AddWords("French", "2-2")
                SelectDictionary(main, "French")
                Later(Function()
                          counts = {Field(Forms.frmHistory, "intReady")}
                          Forms.frmHistory.txtNewQuestion.Text = "abc"
                          Forms.frmHistory.MenuItem2.PerformClick()
                          Return True
                      End Function)
                main.MenuItem17.PerformClick()
                Assert.Equal(New Object() {0}, counts)
                Assert.Equal("0", Query("French", "Select * from BoxTable").Rows(1)(2))
            End Sub)
    End Sub

    <Fact>
    Sub HelpPagesAndAboutPaintTheirPictures()
        Run(Sub()
                Dim main = StartMain()
                Dim pages As New List(Of Short)
                Dim Shown = Function(form As Form) As Func(Of Boolean)
                                Return Function()
                                           Dim shot As New Bitmap(238, 295)
                                           form.DrawToBitmap(shot, New Rectangle(0, 0, 238, 295))
                                           ' A red value under 20 at (100, 100) shows that the
                                           ' dark picture was painted there, not the plain form
                                           ' background.
                                           Assert.True(shot.GetPixel(100, 100).R < 20)
                                           ' Five Right presses, then one Left: frmHelp's page
                                           ' goes 2, 3, 4, 5, stays at 5, then back to 4.
                                           For Each key In {Keys.Right, Keys.Right, Keys.Right, Keys.Right, Keys.Right, Keys.Left}
                                               Raise(form, "OnKeyDown", New KeyEventArgs(key))
                                               If TypeOf form Is frmHelp Then pages.Add(Field(form, "intPage"))
                                           Next
                                           form.Close()
                                           Return True
                                       End Function
                            End Function
                ' The same step runs for frmHelp and then for frmAbout; only frmHelp records its
                ' page.
                Later(Shown(Forms.frmHelp))
                main.MenuItem3.PerformClick()
                Assert.Equal(New Short() {2, 3, 4, 5, 5, 4}, pages)
                Later(Shown(Forms.frmAbout))
                main.MenuItem8.PerformClick()
            End Sub)
    End Sub

End Class
