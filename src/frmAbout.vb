''' <summary>
''' Shows a fixed About picture, read from the res folder under frmMain.strApppath and drawn on
''' every repaint, and closes when its menu item is chosen.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawImage(New Bitmap(My.Forms.frmMain.strApppath & "/res/About.jpg"), 0, 0)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

End Class
