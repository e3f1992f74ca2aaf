''' <summary>
''' Shows the result of the day's test on a background picture. The words asked
''' (frmMain.intTodaysCount), those answered right (frmTest.intTodayCorrect) and those missed (the
''' item count of frmMain.L3) are read once on load and drawn by Paint. MenuItem2 opens frmReView
''' over the missed words.
''' </summary>
Public Class frmEndTest

    Dim fnt As Font
    Dim intAsked, intCorrect, intWrong As Integer
    Private Sub frmEndTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnt = New Font("sylfaen", 15, FontStyle.Regular)
        intAsked = frmMain.intTodaysCount
        intCorrect = frmTest.intTodayCorrect
        intWrong = frmMain.L3.Items.Count
        ' frmReView starts at L3.Items(0), so the review is offered only when a word was missed.
        MenuItem2.Enabled = intWrong > 0
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmEndTest_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        Dim b1 As New Bitmap(frmMain.strApppath & "/res/End Test.jpg")
        e.Graphics.DrawImage(b1, 0, 0)
        ' Each count is drawn in white at x 15, on rows 30 pixels apart: 77, 107 and 137.
        e.Graphics.DrawString(intAsked, fnt, New SolidBrush(Color.White), 15, 77)
        e.Graphics.DrawString(intCorrect, fnt, New SolidBrush(Color.White), 15, 107)
        e.Graphics.DrawString(intWrong, fnt, New SolidBrush(Color.White), 15, 137)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        frmReView.ShowDialog()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class
