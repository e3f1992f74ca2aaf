''' <summary>
''' Lets the user add, change and delete the words of the picked dictionary. On load, one adapter
''' over VocabTable is built for the chosen .sdf file, and FillList reads the table into dtVocab and
''' lists the words. The list index doubles as the row index of dtVocab, so the two must stay in the
''' same order. Each change is made on dtVocab, then SaveVocabs writes it through the adapter and
''' reads the table again, which also clears the boxes and the selection.
''' </summary>
Public Class frmEdit

    ''' <summary>
    ''' Rows come in the order Fill returns them; item i of lstVocab is row i here.
    ''' </summary>
    Dim dtVocab As DataTable
    Dim DAV As SqlServerCe.SqlCeDataAdapter

    Private Sub frmEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstVocab.Font = New Font("Sylfaen", 15, FontStyle.Regular)
        Dim Cn As New SqlServerCe.SqlCeConnection
        Cn.ConnectionString = "Data Source=" & frmMain.strApppath & "/Data Base/" & frmMain.strDBName & ".sdf;Password=""YOUR_DATABASE_PASSWORD"""
        DAV = New SqlServerCe.SqlCeDataAdapter("Select * from VocabTable", Cn)
        ' Made once on DAV, the builder writes the added, changed and deleted rows on each Update.
        Dim Cb As New SqlServerCe.SqlCeCommandBuilder(DAV)
        FillList()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads VocabTable anew, so the list shows what the file holds. Column 1 is the word, column 2
    ''' its meaning and column 3 its stage.
    ''' </summary>
    Private Sub FillList()
        dtVocab = New DataTable
        DAV.Fill(dtVocab)
        lstVocab.Items.Clear()
        For i = 0 To dtVocab.Rows.Count - 1
            lstVocab.Items.Add(dtVocab.Rows(i)(1))
        Next
        txtVocab.Text = ""
        txtMeaning.Text = ""
        ' Called directly so the edit and delete items follow the reloaded list: with no selection
        ' (index -1) both are disabled until a word is picked.
        lstVocab_SelectedIndexChanged(Me, New EventArgs)
    End Sub

    Private Sub SaveVocabs()
        ' Update writes only the rows whose state changed since the last Fill; the reload after it
        ' makes dtVocab and the list show what the file now holds.
        DAV.Update(dtVocab)
        FillList()
    End Sub

    Private Function EmptyText() As Boolean
        ' Or evaluates both sides; either box being blank after trimming refuses the save with a
        ' message captioned Empty Word, and the caller exits before dtVocab is touched.
        If txtVocab.Text.Trim = String.Empty Or txtMeaning.Text.Trim = String.Empty Then
            MsgBox("لغت و معني آن را وارد کنيد", MsgBoxStyle.Exclamation, "Empty Word")
            Return True
        End If
        Return False
    End Function

    Private Sub lstVocab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVocab.SelectedIndexChanged
        If lstVocab.SelectedIndex >= 0 Then
            txtVocab.Text = dtVocab.Rows(lstVocab.SelectedIndex)(1)
            txtMeaning.Text = dtVocab.Rows(lstVocab.SelectedIndex)(2)
            MenuItem4.Enabled = True
            MenuItem5.Enabled = True
        Else
            MenuItem4.Enabled = False
            MenuItem5.Enabled = False
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If EmptyText() Then Exit Sub
        ' A new word starts in box 1.
        dtVocab.Rows.Add(Nothing, txtVocab.Text, txtMeaning.Text, "1")
        SaveVocabs()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If EmptyText() Then Exit Sub
        ' The stage in column 3 stays as it is.
        dtVocab.Rows(lstVocab.SelectedIndex)(1) = txtVocab.Text
        dtVocab.Rows(lstVocab.SelectedIndex)(2) = txtMeaning.Text
        SaveVocabs()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Delete marks the row rather than removing it, so Update can issue the delete for it; the
        ' reload then drops it from dtVocab and the list.
        dtVocab.Rows(lstVocab.SelectedIndex).Delete()
        SaveVocabs()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

End Class
