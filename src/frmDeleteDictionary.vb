''' <summary>
''' Shows the picked dictionary's name over a background picture and, on MenuItem2, deletes that
''' dictionary's .sdf file from the "Data Base" folder under frmMain.strApppath; MenuItem1 closes
''' the form without deleting anything.
''' </summary>
Public Class frmDeleteDictionary

    Private Sub frmDeleteDictionary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblDBName.Text = frmMain.strDBName
        lblDBName.Font = New Font("Sylfaen", 15, FontStyle.Regular)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Cursor.Current = Cursors.WaitCursor
        ' The path is built from frmMain.strDBName, the same value the label shows on load, so the
        ' file removed is the one named on screen.
        IO.File.Delete(frmMain.strApppath & "/Data Base/" & frmMain.strDBName & ".sdf")
        Me.Close()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub frmDeleteDictionary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawImage(New Bitmap(frmMain.strApppath & "/res/Delete DB.jpg"), 0, 0)
    End Sub

End Class
