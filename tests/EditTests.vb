''' <summary>Editing a dictionary's words through frmEdit.</summary>
Public Class EditTests

    ''' <summary>
    ''' Each row becomes word=meaning@stage, in table order, so one string checks all three columns.
    ''' </summary>
    Private Shared Function Words() As String()
        Return Query("English", "Select * from VocabTable").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(1) & "=" & r(2) & "@" & r(3))).ToArray()
    End Function

    <Fact>
    Sub EditAddsChangesAndDeletesWords()
        Run(Sub()
                Dim main = StartMain("English")
                ' There is one word, word0 with meaning0, in stage 2-1, so the test can check that
                ' editing keeps its stage.
                AddWords("English", "2-1")
                SelectDictionary(main, "English")
                Dim saved As New List(Of String())
                Later(Function()
                          Dim edit = Forms.frmEdit
                          edit.txtVocab.Text = "cat"
                          edit.txtMeaning.Text = "gorbeh"
                          ' MenuItem3 adds cat, which is saved after word0 with stage 1.
                          edit.MenuItem3.PerformClick()
                          saved.Add(Words())
                          ' Setting the index fires the selection handler, which fills both boxes
                          ' from row 0.
                          edit.lstVocab.SelectedIndex = 0
                          Assert.Equal("meaning0", edit.txtMeaning.Text)
                          edit.txtMeaning.Text = "changed"
                          edit.MenuItem4.PerformClick()
                          saved.Add(Words())
                          ' Index 1 is cat, the row added above, because the list is reloaded in
                          ' table order after each save.
                          edit.lstVocab.SelectedIndex = 1
                          edit.MenuItem5.PerformClick()
                          saved.Add(Words())
                          Assert.Equal({"word0"}, edit.lstVocab.Items.Cast(Of String))
                          edit.MenuItem1.PerformClick()
                          Return True
                      End Function)
                main.MenuItem15.PerformClick()
                Assert.Equal({"word0=meaning0@2-1", "cat=gorbeh@1"}, saved(0))
                Assert.Equal({"word0=changed@2-1", "cat=gorbeh@1"}, saved(1))
                Assert.Equal({"word0=changed@2-1"}, saved(2))
            End Sub)
    End Sub

    <Fact>
    Sub EditRefusesAnEmptyMeaning()
        Run(Sub()
                Dim main = StartMain("English")
                AddWords("English", "1")
                SelectDictionary(main, "English")
                Later(Function()
                          Forms.frmEdit.lstVocab.SelectedIndex = 0
                          ' A blank meaning refuses the change with a message; then, with dog
                          ' typed and the meaning still blank, the add is refused too.
                          Forms.frmEdit.txtMeaning.Text = " "
                          Forms.frmEdit.MenuItem4.PerformClick()
                          Forms.frmEdit.txtVocab.Text = "dog"
                          Forms.frmEdit.MenuItem3.PerformClick()
                          Forms.frmEdit.Close()
                          Return True
                      End Function, CloseMessage(), CloseMessage())
                main.MenuItem15.PerformClick()
                Assert.Equal({"Empty Word", "Empty Word"}, Captions)
                ' The stored word is unchanged: neither refused click wrote to the file.
                Assert.Equal({"word0=meaning0@1"}, Words())
            End Sub)
    End Sub

End Class
