' Shows statistics for a Leitner vocabulary database and lets the user change the daily limit of
' new words. Load fills two tables from the SQL CE file, sets the last-test label from BoxTable
' row 0, and puts the limit from row 1 into the text box. GetStatistic then counts words from both
' tables, and Paint draws those counts over a background image. GetStatistic reads the limit back
' from the text box, so it must run after that box is filled.
Imports System.Data.SqlServerCe
Partial Public Class frmHistory
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
#End Region
    Dim fnt As Font
    Dim dtVocab, dtBox As DataTable
    Dim DAV, DAB As SqlCeDataAdapter
    Dim intAll, intFinish, intRemain, intReady As Integer
    Dim strLastTest As String
    ''' <summary>
    ''' blnBox(i) takes column 1 of BoxTable row i, which allows at most 31 rows. blnBox2 to blnBox5
    ''' record whether every slot in each box's group is set.
    ''' </summary>
    Dim blnBox(30) As Boolean, blnBox2, blnBox3, blnBox4, blnBox5 As Boolean
    Private Sub frmHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnt = New Font("sylfaen", 15, FontStyle.Regular)
        txtNewQuestion.Font = fnt
        Dim Cn As New SqlCeConnection

        Cn.ConnectionString = "Data Source=" & frmMain.strApppath & "/Data Base/" & frmMain.strDBName & ".sdf;Password=""YOUR_DATABASE_PASSWORD"""
        Cn.Open()
        DAV = New SqlCeDataAdapter("Select * from VocabTable", Cn)
        dtVocab = New DataTable
        DAV.Fill(dtVocab)

        DAB = New SqlCeDataAdapter("Select * from BoxTable", Cn)
        dtBox = New DataTable
        DAB.Fill(dtBox)
        ' This is a text comparison against today's and yesterday's short date strings. It matches
        ' only when the stored value uses the current short date format. Any other value is shown
        ' as stored.
        If dtBox.Rows(0)(2).ToString = Date.Today.ToShortDateString Then
            strLastTest = "Today"
        ElseIf dtBox.Rows(0)(2).ToString = Date.Today.AddDays(-1).ToShortDateString Then
            strLastTest = "Yesterday"
        Else
            strLastTest = dtBox.Rows(0)(2).ToString
        End If

        ' Row 1 column 2 holds the daily limit of new words.
        txtNewQuestion.Text = dtBox.Rows(1)(2).ToString

        GetStatistic()
        Cn.Close()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub GetStatistic()
        intFinish = 0
        intRemain = 0
        intReady = 0
        blnBox2 = False
        blnBox3 = False
        blnBox4 = False
        blnBox5 = False
        intAll = dtVocab.Rows.Count
        For i = 0 To dtBox.Rows.Count - 1
            blnBox(i) = dtBox.Rows(i)(1)
        Next
        ' The groups are box 5 = slots 14 to 28 (15), box 4 = slots 6 to 13 (8), box 3 = slots 2
        ' to 5 (4), and box 2 = slots 0 to 1 (2). For example, if slot 0 is set but slot 1 is not,
        ' no "2-2" word counts as ready.
        If blnBox(28) And blnBox(27) And blnBox(26) And blnBox(25) And blnBox(24) And blnBox(23) And blnBox(22) And blnBox(21) And blnBox(20) And blnBox(19) And blnBox(18) And blnBox(17) And blnBox(16) And blnBox(15) And blnBox(14) Then blnBox5 = True
        If blnBox(13) And blnBox(12) And blnBox(11) And blnBox(10) And blnBox(9) And blnBox(8) And blnBox(7) And blnBox(6) Then blnBox4 = True
        If blnBox(5) And blnBox(4) And blnBox(3) And blnBox(2) Then blnBox3 = True
        If blnBox(0) And blnBox(1) Then blnBox2 = True
        Dim TodayQ As Integer = 0
        For i = 0 To intAll - 1
            ' Column 3 holds each word's box label.
            If dtVocab.Rows(i)(3) = "Finished" Then intFinish += 1
            If blnBox5 = True Then
                If dtVocab.Rows(i)(3) = "5-15" Then intReady += 1
            End If
            If blnBox4 = True Then
                If dtVocab.Rows(i)(3) = "4-8" Then intReady += 1
            End If
            If blnBox3 = True Then
                If dtVocab.Rows(i)(3) = "3-4" Then intReady += 1
            End If
            If blnBox2 = True Then
                If dtVocab.Rows(i)(3) = "2-2" Then intReady += 1
            End If
            ' Box-1 words count as ready only up to the limit. For example, a limit of 10 with 25
            ' such words adds 10. Non-numeric text gives 0.
            If dtVocab.Rows(i)(3) = "1" And TodayQ < Val(txtNewQuestion.Text) Then
                intReady += 1
                TodayQ += 1
            End If
             
        Next
        ' The remaining count includes words already counted as ready.
        intRemain = intAll - intFinish
    End Sub

    Private Sub frmHistory_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        ' The background is reloaded on each paint and disposed at the end.
        Dim b1 As New Bitmap(frmMain.strApppath & "/res/DB Status.jpg")
        e.Graphics.DrawImage(b1, 0, 0)
        ' The five values are drawn at x = 15, roughly 30 pixels apart: total, finished,
        ' remaining, ready and last test.
        e.Graphics.DrawString(intAll, fnt, New SolidBrush(Color.White), 15, 77)
        e.Graphics.DrawString(intFinish, fnt, New SolidBrush(Color.White), 15, 107)
        e.Graphics.DrawString(intRemain, fnt, New SolidBrush(Color.White), 15, 137)
        e.Graphics.DrawString(intReady, fnt, New SolidBrush(Color.White), 15, 167)
        e.Graphics.DrawString(strLastTest, fnt, New SolidBrush(Color.White), 15, 195)
        b1.Dispose()
        

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Abs stores a negative entry as positive. Val reads empty or non-numeric text as 0, as
        ' GetStatistic does.
        dtBox.Rows(1)(2) = (Math.Abs(CInt(Val(txtNewQuestion.Text))).ToString)
        ' The builder derives the UPDATE from DAB's select, which needs a primary key on BoxTable.
        Dim Cb As New SqlCeCommandBuilder(DAB)
        DAB.UpdateCommand = Cb.GetUpdateCommand
        ' Writes the changed limit row back to BoxTable.
        DAB.Update(dtBox)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving any edited limit.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
