''' <summary>
''' Main window that lists the vocabulary databases in the application's "Data Base" folder and runs
''' a daily review for the selected one. Each word's slot label ("1", "2-1" … "5-15") is in column 3
''' of VocabTable, and one Boolean per box slot is kept in BoxTable. MenuItem12_Click loads both
''' tables, stops if today's stamp is already set or there are too few words, then calls GetBox,
''' Start, and either SaveVocabs plus SetBox or frmTest. Start fills L1 with row indices of the
''' words to ask and L2, position by position, with each word's target label. Menu items that change
''' the folder's files are followed by SearchForDB and a menu-state refresh.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public strApppath As String
    Public strDBName As String = String.Empty
    ''' <summary>
    ''' Full paths of every file found by the last SearchForDB, including ones that are not .sdf.
    ''' </summary>
    Public strDB() As String
    ''' <summary>
    ''' One flag per box slot, 29 in all, mapped to BoxTable rows 0 to 28 by GetBox and SetBox.
    ''' Start treats False as a free slot and sets True when it sends words into that slot.
    ''' </summary>
    Private Box2_1, Box2_2, Box3_1, Box3_2, Box3_3, Box3_4, Box4_1, Box4_2, Box4_3, Box4_4 As Boolean
    Private Box4_5, Box4_6, Box4_7, Box4_8, Box5_1, Box5_2, Box5_3, Box5_4, Box5_5 As Boolean
    Private Box5_6, Box5_7, Box5_8, Box5_9, Box5_10, Box5_11, Box5_12, Box5_13, Box5_14 As Boolean
    Private Box5_15 As Boolean
    ''' <summary>
    ''' intTodaysCount is the number of words Start queued. MenuItem12_Click skips the test when it
    ''' is zero.
    ''' </summary>
    Public intTodaysCount, intTodayCorrect As Integer
    ''' <summary>
    ''' Loop counter shared by every loop in Start. SearchForDB declares its own local i, which
    ''' hides this one.
    ''' </summary>
    Private i As Integer
    ''' <summary>
    ''' Counts the new level-"1" words taken in the current Start so they stay within intQuestion.
    ''' </summary>
    Private intAsked As Integer = 0
    ''' <summary>
    ''' Limit on new words per session, read by GetBox from row 1, column 2 of BoxTable.
    ''' </summary>
    Public intQuestion As Integer
    ''' <summary>
    ''' Target label that Start writes into L2 for each word it queues from the last slot of a box.
    ''' </summary>
    Private strJaKhali As String
    ''' <summary>
    ''' Created for the open database in MenuItem12_Click. SaveVocabs and SetBox use them, so
    ''' neither may run before a test has been started.
    ''' </summary>
    Private DAV, DAB As SqlServerCe.SqlCeDataAdapter
    Public dtVocab As DataTable
    Private dtBox As DataTable


    ''' <summary>
    ''' Copies column 1 of BoxTable rows 0 to 28 into the slot flags, converting each value to
    ''' Boolean. The row-to-flag order must match SetBox exactly, or flags are written back to the
    ''' wrong slots.
    ''' </summary>
    Public Sub GetBox()

        Box2_1 = dtBox.Rows(0).Item(1)
        Box2_2 = dtBox.Rows(1).Item(1)
        Box3_1 = dtBox.Rows(2).Item(1)
        Box3_2 = dtBox.Rows(3).Item(1)
        Box3_3 = dtBox.Rows(4).Item(1)
        Box3_4 = dtBox.Rows(5).Item(1)
        Box4_1 = dtBox.Rows(6).Item(1)
        Box4_2 = dtBox.Rows(7).Item(1)
        Box4_3 = dtBox.Rows(8).Item(1)
        Box4_4 = dtBox.Rows(9).Item(1)
        Box4_5 = dtBox.Rows(10).Item(1)
        Box4_6 = dtBox.Rows(11).Item(1)
        Box4_7 = dtBox.Rows(12).Item(1)
        Box4_8 = dtBox.Rows(13).Item(1)
        Box5_1 = dtBox.Rows(14).Item(1)
        Box5_2 = dtBox.Rows(15).Item(1)
        Box5_3 = dtBox.Rows(16).Item(1)
        Box5_4 = dtBox.Rows(17).Item(1)
        Box5_5 = dtBox.Rows(18).Item(1)
        Box5_6 = dtBox.Rows(19).Item(1)
        Box5_7 = dtBox.Rows(20).Item(1)
        Box5_8 = dtBox.Rows(21).Item(1)
        Box5_9 = dtBox.Rows(22).Item(1)
        Box5_10 = dtBox.Rows(23).Item(1)
        Box5_11 = dtBox.Rows(24).Item(1)
        Box5_12 = dtBox.Rows(25).Item(1)
        Box5_13 = dtBox.Rows(26).Item(1)
        Box5_14 = dtBox.Rows(27).Item(1)
        Box5_15 = dtBox.Rows(28).Item(1)

        ' Row 1 carries the new-word limit in column 2. Row 0's column 2 is the date stamp written
        ' by SetBox.
        intQuestion = dtBox.Rows(1).Item(2)

    End Sub

    ''' <summary>
    ''' Writes the flags back in GetBox's row order, stamps today's date, and saves BoxTable. The
    ''' command builder derives the UPDATE from the adapter's SELECT, which needs a primary key on
    ''' the table. DbDataAdapter.Update opens a closed connection itself, so this still works after
    ''' MenuItem12_Click has closed it.
    ''' </summary>
    Public Sub SetBox()
        dtBox.Rows(0).Item(1) = Box2_1
        dtBox.Rows(1).Item(1) = Box2_2
        dtBox.Rows(2).Item(1) = Box3_1
        dtBox.Rows(3).Item(1) = Box3_2
        dtBox.Rows(4).Item(1) = Box3_3
        dtBox.Rows(5).Item(1) = Box3_4
        dtBox.Rows(6).Item(1) = Box4_1
        dtBox.Rows(7).Item(1) = Box4_2
        dtBox.Rows(8).Item(1) = Box4_3
        dtBox.Rows(9).Item(1) = Box4_4
        dtBox.Rows(10).Item(1) = Box4_5
        dtBox.Rows(11).Item(1) = Box4_6
        dtBox.Rows(12).Item(1) = Box4_7
        dtBox.Rows(13).Item(1) = Box4_8
        dtBox.Rows(14).Item(1) = Box5_1
        dtBox.Rows(15).Item(1) = Box5_2
        dtBox.Rows(16).Item(1) = Box5_3
        dtBox.Rows(17).Item(1) = Box5_4
        dtBox.Rows(18).Item(1) = Box5_5
        dtBox.Rows(19).Item(1) = Box5_6
        dtBox.Rows(20).Item(1) = Box5_7
        dtBox.Rows(21).Item(1) = Box5_8
        dtBox.Rows(22).Item(1) = Box5_9
        dtBox.Rows(23).Item(1) = Box5_10
        dtBox.Rows(24).Item(1) = Box5_11
        dtBox.Rows(25).Item(1) = Box5_12
        dtBox.Rows(26).Item(1) = Box5_13
        dtBox.Rows(27).Item(1) = Box5_14
        dtBox.Rows(28).Item(1) = Box5_15
        ' Uses the same short date as the check in MenuItem12_Click. The two must stay
        ' identical or the stamp never matches.
        dtBox.Rows(0).Item(2) = DateTime.Today.ToShortDateString



        Dim CoB As New SqlServerCe.SqlCeCommandBuilder(DAB)
        DAB.UpdateCommand = CoB.GetUpdateCommand
        DAB.Update(dtBox)

    End Sub

    ''' <summary>
    ''' Saves the slot labels that Start changed in VocabTable, using an UPDATE generated the same
    ''' way as in SetBox.
    ''' </summary>
    Public Sub SaveVocabs()


        Dim CoV As New SqlServerCe.SqlCeCommandBuilder(DAV)
        DAV.UpdateCommand = CoV.GetUpdateCommand
        DAV.Update(dtVocab)

    End Sub
    ''' <summary>
    ''' Builds today's queue and moves words forward one slot, working from box 5 down to box 1. Box
    ''' 5 goes first, so its clearing of Box5_1 happens before box 4 looks for a free slot. Each
    ''' full box first queues the words in its last slot, then shifts every other word up one slot
    ''' and clears its first slot. Queued words keep their current label here; only L2 holds where
    ''' they go.
    ''' </summary>
    Private Sub Start()
        Randomize()
        intTodayCorrect = 0
        intAsked = 0
        ' L1 and L2 are parallel lists: entry n of L2 is the target for the row index at entry n
        ' of L1. Start only clears L3.
        L1.Items.Clear()
        L2.Items.Clear()
        L3.Items.Clear()

        '5-15
        '5-14
        '5-13
        '5-12
        '5-11
        '5-10
        '5-9
        '5-8
        '5-7
        '5-6
        '5-5
        '5-4
        '5-3
        '5-2
        '5-1
        If Box5_15 And Box5_14 And Box5_13 And Box5_12 And Box5_11 And Box5_10 And _
              Box5_9 And Box5_8 And Box5_7 And Box5_6 And Box5_5 And Box5_4 And Box5_3 _
              And Box5_2 And Box5_1 Then
            ' Queuing runs before the shift so that only words already in "5-15" are queued. Run
            ' after it, the words just moved up from "5-14" would be queued too.
            For i = 0 To dtVocab.Rows.Count - 1
                If dtVocab.Rows.Item(i).Item(3) = "5-15" Then
                    L1.Items.Add(i)
                    L2.Items.Add("Finished")
                End If
            Next

            ' Words already in "5-15" are not touched. Box5_1 is cleared on every row, which
            ' leaves slot 5-1 free for box 4. With an empty table this loop would not run, but
            ' MenuItem12_Click rejects fewer than four words before Start is called.
            For i = 0 To dtVocab.Rows.Count - 1
                Select Case dtVocab.Rows.Item(i).Item(3)
                    Case "5-14"
                        dtVocab.Rows.Item(i).Item(3) = "5-15"
                        Box5_15 = True
                    Case "5-13"
                        dtVocab.Rows.Item(i).Item(3) = "5-14"
                        Box5_14 = True
                    Case "5-12"
                        dtVocab.Rows.Item(i).Item(3) = "5-13"
                        Box5_13 = True
                    Case "5-11"
                        dtVocab.Rows.Item(i).Item(3) = "5-12"
                        Box5_12 = True
                    Case "5-10"
                        dtVocab.Rows.Item(i).Item(3) = "5-11"
                        Box5_11 = True
                    Case "5-9"
                        dtVocab.Rows.Item(i).Item(3) = "5-10"
                        Box5_10 = True
                    Case "5-8"
                        dtVocab.Rows.Item(i).Item(3) = "5-9"
                        Box5_9 = True
                    Case "5-7"
                        dtVocab.Rows.Item(i).Item(3) = "5-8"
                        Box5_8 = True
                    Case "5-6"
                        dtVocab.Rows.Item(i).Item(3) = "5-7"
                        Box5_7 = True
                    Case "5-5"
                        dtVocab.Rows.Item(i).Item(3) = "5-6"
                        Box5_6 = True
                    Case "5-4"
                        dtVocab.Rows.Item(i).Item(3) = "5-5"
                        Box5_5 = True
                    Case "5-3"
                        dtVocab.Rows.Item(i).Item(3) = "5-4"
                        Box5_4 = True
                    Case "5-2"
                        dtVocab.Rows.Item(i).Item(3) = "5-3"
                        Box5_3 = True
                    Case "5-1"
                        dtVocab.Rows.Item(i).Item(3) = "5-2"
                        Box5_2 = True
                End Select
                Box5_1 = False
            Next
        End If

        '4-12
        '4-11
        '4-10
        '4-9
        '4-8
        '4-7
        '4-6
        '4-5
        '4-4
        '4-3
        '4-2
        '4-1
        If Box4_8 And Box4_7 And Box4_6 And Box4_5 And Box4_4 And Box4_3 And Box4_2 And Box4_1 Then
            ' Picks the highest free slot in box 5, or "5-1" when slots 2 to 15 are all taken.
            ' While box 5 is still filling (all flags False), the first batch from box 4 goes to
            ' "5-15" and the next one to "5-14".
            If Not Box5_15 Then
                strJaKhali = "5-15"
                Box5_15 = True
            ElseIf Not Box5_14 Then
                strJaKhali = "5-14"
                Box5_14 = True
            ElseIf Not Box5_13 Then
                strJaKhali = "5-13"
                Box5_13 = True
            ElseIf Not Box5_12 Then
                strJaKhali = "5-12"
                Box5_12 = True
            ElseIf Not Box5_11 Then
                strJaKhali = "5-11"
                Box5_11 = True
            ElseIf Not Box5_10 Then
                strJaKhali = "5-10"
                Box5_10 = True
            ElseIf Not Box5_9 Then
                strJaKhali = "5-9"
                Box5_9 = True
            ElseIf Not Box5_8 Then
                strJaKhali = "5-8"
                Box5_8 = True
            ElseIf Not Box5_7 Then
                strJaKhali = "5-7"
                Box5_7 = True
            ElseIf Not Box5_6 Then
                strJaKhali = "5-6"
                Box5_6 = True
            ElseIf Not Box5_5 Then
                strJaKhali = "5-5"
                Box5_5 = True
            ElseIf Not Box5_4 Then
                strJaKhali = "5-4"
                Box5_4 = True
            ElseIf Not Box5_3 Then
                strJaKhali = "5-3"
                Box5_3 = True
            ElseIf Not Box5_2 Then
                strJaKhali = "5-2"
                Box5_2 = True
            Else
                strJaKhali = "5-1"
                Box5_1 = True
            End If
            ' Words leaving the last slot of box 4 are queued with the box 5 label just chosen.
            For i = 0 To dtVocab.Rows.Count - 1
                If dtVocab.Rows.Item(i).Item(3) = "4-8" Then
                    L1.Items.Add(i)
                    L2.Items.Add(strJaKhali)
                End If
            Next

            ' Same shift as box 5, and only slot 4-1 is freed. Slot 4-8 stays flagged, so box 4
            ' counts as full again next time if its other flags still hold.
            For i = 0 To dtVocab.Rows.Count - 1
                Select Case dtVocab.Rows.Item(i).Item(3)
                    Case "4-7"
                        dtVocab.Rows.Item(i).Item(3) = "4-8"
                        Box4_8 = True
                    Case "4-6"
                        dtVocab.Rows.Item(i).Item(3) = "4-7"
                        Box4_7 = True
                    Case "4-5"
                        dtVocab.Rows.Item(i).Item(3) = "4-6"
                        Box4_6 = True
                    Case "4-4"
                        dtVocab.Rows.Item(i).Item(3) = "4-5"
                        Box4_5 = True
                    Case "4-3"
                        dtVocab.Rows.Item(i).Item(3) = "4-4"
                        Box4_4 = True
                    Case "4-2"
                        dtVocab.Rows.Item(i).Item(3) = "4-3"
                        Box4_3 = True
                    Case "4-1"
                        dtVocab.Rows.Item(i).Item(3) = "4-2"
                        Box4_2 = True
                End Select
                Box4_1 = False
            Next
        End If

        '3-4
        '3-3
        '3-2
        '3-1
        If Box3_4 And Box3_3 And Box3_2 And Box3_1 Then
            ' Target search for words leaving box 3, from "4-8" down to "4-1".
            If Not Box4_8 Then
                strJaKhali = "4-8"
                Box4_8 = True
            ElseIf Not Box4_7 Then
                strJaKhali = "4-7"
                Box4_7 = True
            ElseIf Not Box4_6 Then
                strJaKhali = "4-6"
                Box4_6 = True
            ElseIf Not Box4_5 Then
                strJaKhali = "4-5"
                Box4_5 = True
            ElseIf Not Box4_4 Then
                strJaKhali = "4-4"
                Box4_4 = True
            ElseIf Not Box4_3 Then
                strJaKhali = "4-3"
                Box4_3 = True
            ElseIf Not Box4_2 Then
                strJaKhali = "4-2"
                Box4_2 = True
            Else
                strJaKhali = "4-1"
                Box4_1 = True
            End If
            For i = 0 To dtVocab.Rows.Count - 1
                If dtVocab.Rows.Item(i).Item(3) = "3-4" Then
                    L1.Items.Add(i)
                    L2.Items.Add(strJaKhali)
                End If
            Next

            ' Shifts box 3 after its "3-4" words have been queued, and frees slot 3-1.
            For i = 0 To dtVocab.Rows.Count - 1
                Select Case dtVocab.Rows.Item(i).Item(3)
                    Case "3-3"
                        dtVocab.Rows.Item(i).Item(3) = "3-4"
                        Box3_4 = True
                    Case "3-2"
                        dtVocab.Rows.Item(i).Item(3) = "3-3"
                        Box3_3 = True
                    Case "3-1"
                        dtVocab.Rows.Item(i).Item(3) = "3-2"
                        Box3_2 = True
                End Select
                Box3_1 = False
            Next
        End If

        '2-2
        '2-1
        If Box2_2 And Box2_1 Then
            ' Target search for words leaving box 2, from "3-4" down to "3-1".
            If Not Box3_4 Then
                strJaKhali = "3-4"
                Box3_4 = True
            ElseIf Not Box3_3 Then
                strJaKhali = "3-3"
                Box3_3 = True
            ElseIf Not Box3_2 Then
                strJaKhali = "3-2"
                Box3_2 = True
            Else
                strJaKhali = "3-1"
                Box3_1 = True
            End If
            For i = 0 To dtVocab.Rows.Count - 1
                If dtVocab.Rows.Item(i).Item(3) = "2-2" Then
                    L1.Items.Add(i)
                    L2.Items.Add(strJaKhali)
                End If
            Next

            ' Example: with both box 2 flags True, the words in "2-2" were just queued, the words
            ' in "2-1" become "2-2", and Box2_1 is cleared. The new-word step below then picks
            ' "2-1" again.
            For i = 0 To dtVocab.Rows.Count - 1
                Select Case dtVocab.Rows.Item(i).Item(3)
                    Case "2-1"
                        dtVocab.Rows.Item(i).Item(3) = "2-2"
                        Box2_2 = True
                End Select
                Box2_1 = False
            Next
        End If

        '1
        If Not Box2_2 Then
            ' The box 2 flag is set before the loop, whether or not any level-"1" word is found.
            strJaKhali = "2-2"
            Box2_2 = True
        Else
            strJaKhali = "2-1"
            Box2_1 = True
        End If
        ' Takes the first intQuestion rows labelled "1", in table order. With intQuestion at 0 no
        ' new words are queued.
        For i = 0 To dtVocab.Rows.Count - 1
            If intAsked < intQuestion Then
                If dtVocab.Rows.Item(i).Item(3) = "1" Then
                    intAsked += 1
                    L1.Items.Add(i)
                    L2.Items.Add(strJaKhali)
                End If
            Else
                Exit For
            End If
        Next

        ' Covers reviewed words and new words together.
        intTodaysCount = L1.Items.Count
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Me.Close()




    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        frmAbout.ShowDialog()
    End Sub


#Region " Event Load"

    ''' <summary>
    ''' Calling the selection handler directly, with nothing selected yet, disables the menu items
    ''' that need a chosen database.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ListBox1.Font = New Font("Sylfaen", 15, FontStyle.Regular)

        ' Turns the assembly's CodeBase URI into a local file path and keeps its folder.
        ' SearchForDB, the paint handler and the connection string all build paths from it.
        strApppath = IO.Path.GetDirectoryName(New Uri(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase).LocalPath)

        SearchForDB()

        ListBox1_SelectedIndexChanged(Me, New EventArgs)


        ListBox1.Focus()

    End Sub

#End Region

    ''' <summary>
    ''' Fills ListBox1 with the names of the .sdf files in the "Data Base" folder. The list is
    ''' cleared first so that repeated calls after add, delete or rename do not add duplicates.
    ''' </summary>
    Private Sub SearchForDB()

        strDB = System.IO.Directory.GetFiles(strApppath & "/Data Base")

        ListBox1.Items.Clear()

        Dim i As Integer
        Dim strS As String
        Dim intD, intL As Integer
        For i = 0 To strDB.Length - 1
            If strDB(i).EndsWith(".sdf") Then
                intD = strDB(i).LastIndexOf(IO.Path.DirectorySeparatorChar)

                ' The substring starts at the last separator and so keeps it. That is why 5
                ' characters are dropped: "/Spanish.sdf" (12 characters) gives length 7 and
                ' "Spanish". EndsWith is case-sensitive, so a file ending in ".SDF" is not listed.
                strS = strDB(i).Substring(intD)
                intL = strS.Length - 5
                ListBox1.Items.Add(strS.Substring(1, intL))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the background image from disk and draws it on every paint, then shows and focuses the
    ''' list.
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        e.Graphics.DrawImage(New Bitmap(strApppath & "/res/MainBack.jpg"), 0, 0)
        ListBox1.Visible = True
        ListBox1.Focus()
    End Sub

    ''' <summary>
    ''' Runs today's test for the database named by strDBName.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Cursor.Current = Cursors.WaitCursor

        Dim conS As New SqlServerCe.SqlCeConnection()

        conS.ConnectionString = "Data Source=" & strApppath & "/Data Base/" & strDBName & ".sdf;Password=""YOUR_DATABASE_PASSWORD"""
        conS.Open()

        DAV = New SqlServerCe.SqlCeDataAdapter("Select * from VocabTable", conS)
        DAB = New SqlServerCe.SqlCeDataAdapter("Select * from BoxTable", conS)

        dtVocab = New DataTable
        dtBox = New DataTable

        DAV.Fill(dtVocab)
        DAB.Fill(dtBox)


        ' The stamp in row 0, column 2 is compared as text with today's short date, so a change of
        ' date format also changes the result.
        If dtBox.Rows.Item(0).Item(2) = DateTime.Today.ToShortDateString Then
            MsgBox("شما آزمون امروز خود را انجام داده ايد", MsgBoxStyle.Information, "Today Test")
            conS.Close()
            Cursor.Current = Cursors.Default
            Exit Sub
        Else

            ' Each word needs three others that differ from it in word and meaning, and among
            ' themselves in meaning, or NextQuestion finds no wrong choices for it.
            Dim blnFew As Boolean = dtVocab.Rows.Count < 4
            For Each r As DataRow In dtVocab.Rows
                Dim lstOther As New List(Of Object)
                For Each o As DataRow In dtVocab.Rows
                    If o(1) <> r(1) And o(2) <> r(2) And Not lstOther.Contains(o(2)) Then lstOther.Add(o(2))
                    If lstOther.Count = 3 Then Exit For
                Next
                If lstOther.Count < 3 Then blnFew = True
            Next

            ' Too few words is rejected before any flag is read or moved.
            If blnFew Then
                MsgBox("تعداد لغات براي شروع آزمون کم است", MsgBoxStyle.Information, "Not Enough Words")
                conS.Close()
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            ' GetBox must run before Start, because Start reads the flags and intQuestion that
            ' GetBox loads.
            GetBox()
            Start()

            ' With nothing to ask, the words Start moved and the moved flags are still saved, and
            ' SetBox stamps today, so another attempt today is blocked.
            If intTodaysCount = 0 Then
                MsgBox("سوالي براي امروز موجود نيست", MsgBoxStyle.Information, "No Question")
                SaveVocabs()
                SetBox()
                conS.Close()
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            ' The connection is closed before the dialog opens. Saving later relies on the
            ' adapters reopening it.
            conS.Close()

            frmTest.ShowDialog()
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' strDBName changes only when an item is selected. When the selection is empty it keeps its
    ''' old value, but the menu items that use it are disabled.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        If ListBox1.SelectedIndex >= 0 Then
            strDBName = CType(ListBox1.SelectedItem, String)
            MenuItem12.Enabled = True
            MenuItem15.Enabled = True
            MenuItem17.Enabled = True
            MenuItem2.Enabled = True
            MenuItem4.Enabled = True
        Else
            MenuItem12.Enabled = False
            MenuItem15.Enabled = False
            MenuItem17.Enabled = False
            MenuItem2.Enabled = False
            MenuItem4.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' The dialog may delete a file, so the list is rebuilt and the menu state recomputed from the
    ''' new selection.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Cursor.Current = Cursors.WaitCursor
        frmDeleteDictionary.ShowDialog()
        SearchForDB()
        ListBox1_SelectedIndexChanged(Me, New EventArgs)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Cursor.Current = Cursors.WaitCursor
        frmEdit.ShowDialog()
    End Sub

    ''' <summary>
    ''' After a database is added, the folder is rescanned so the new file appears in the list.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Cursor.Current = Cursors.WaitCursor
        frmAddDB.ShowDialog()
        SearchForDB()
        ListBox1_SelectedIndexChanged(Me, New EventArgs)
        Cursor.Current = Cursors.Default
    End Sub


   
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Cursor.Current = Cursors.WaitCursor
        frmHistory.ShowDialog()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        frmHelp.ShowDialog()
    End Sub

    ''' <summary>
    ''' A rename changes the file names, so the list and strDBName's source are refreshed in the
    ''' same way as after a delete.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Cursor.Current = Cursors.WaitCursor
        frmRename.ShowDialog()
        SearchForDB()
        ListBox1_SelectedIndexChanged(Me, New EventArgs)
        Cursor.Current = Cursors.Default
    End Sub

End Class
