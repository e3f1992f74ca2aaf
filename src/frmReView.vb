''' <summary>
''' Shows one vocabulary entry at a time over a background picture, stepping through the entries
''' listed in frmMain.L3 with the Right and Left arrow keys. Each item of frmMain.L3 is used as a
''' row index into frmMain.dtVocab: column 1 is drawn large near the top and column 2 below it. The
''' position i, the two strings and the bitmap b1 are shared by the load, key, move and paint
''' handlers, and Load sets them before the first Paint draws them.
''' </summary>
Public Class frmReView

    Private Sub frmReView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Right Then
            Call Move_Next()
        End If
        If e.KeyCode = Keys.Left Then
            Call Move_Previous()
        End If
    End Sub

    Private Sub frmReView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts at the first listed entry; the string for each column is read before anything is
        ' drawn.
        i = 0
        strVocab = frmMain.dtVocab.Rows(frmMain.L3.Items(i))(1)
        strAnswer = frmMain.dtVocab.Rows(frmMain.L3.Items(i))(2)
        RefreshForm()
    End Sub

    Private Sub RefreshForm()
        ' The previous background bitmap is disposed before it is reloaded, so only one is held at
        ' a time.
        If b1 IsNot Nothing Then b1.Dispose()
        b1 = New Bitmap(frmMain.strApppath & strBack)
        Me.CreateGraphics.DrawImage(b1, 0, 0)
        ' Centres the text around x = 120: if frmTest.MeasureString2 returns 100, the text starts
        ' at 70.
        intLeft = (120 - (frmTest.MeasureString2(strVocab) / 2))
        Me.CreateGraphics.DrawString(strVocab, frmTest.largfnt, New SolidBrush(Color.Black), intLeft, 86)
        intLeft = (120 - (frmTest.MeasureString(strAnswer) / 2))
        Me.CreateGraphics.DrawString(strAnswer, frmTest.fnt, New SolidBrush(Color.Black), intLeft, 166)
    End Sub


    Private Sub Move_Next()
        i = i + 1
        ' Wraps around, so moving past the last entry returns to index 0.
        If (i > (frmMain.L3.Items.Count - 1)) Then i = 0
        strVocab = frmMain.dtVocab.Rows(frmMain.L3.Items(i))(1)
        strAnswer = frmMain.dtVocab.Rows(frmMain.L3.Items(i))(2)
        RefreshForm()
    End Sub
    Private Sub Move_Previous()
        i = i - 1
        ' Wraps backwards: moving before index 0 goes to the last entry, Count - 1.
        If (i < 0) Then i = frmMain.L3.Items.Count - 1
        strVocab = frmMain.dtVocab.Rows(frmMain.L3.Items(i))(1)
        strAnswer = frmMain.dtVocab.Rows(frmMain.L3.Items(i))(2)
        RefreshForm()
    End Sub
    ''' <summary>
    ''' Repeats RefreshForm's drawing on the paint surface, so the entry is drawn again whenever the
    ''' form repaints.
    ''' </summary>
    Private Sub frmReView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If b1 IsNot Nothing Then b1.Dispose()
        b1 = New Bitmap(frmMain.strApppath & strBack)
        e.Graphics.DrawImage(b1, 0, 0)
        intLeft = (120 - (frmTest.MeasureString2(strVocab) / 2))
        e.Graphics.DrawString(strVocab, frmTest.largfnt, New SolidBrush(Color.Black), intLeft, 86)
        intLeft = (120 - (frmTest.MeasureString(strAnswer) / 2))
        e.Graphics.DrawString(strAnswer, frmTest.fnt, New SolidBrush(Color.Black), intLeft, 166)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Dim i As Integer
    Dim strVocab, strAnswer As String
    Dim intLeft As Integer
    Dim b1 As Bitmap
    Dim strBack As String = "/res/ReView.jpg"
End Class
