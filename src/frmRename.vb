' Renames the current dictionary, which is a .sdf file in the Data Base folder under
' frmMain.strApppath. The rename copies the file to the new name and then deletes the old file.
' Load fills the text box with frmMain.strDBName and selects it. MenuItem2 checks the name and
' renames the file, and MenuItem1 closes the form without changes.
Imports System.IO

Public Class frmRename

    Private Sub frmRename_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtDBName.Text = frmMain.strDBName
        txtDBName.SelectAll()
        txtDBName.Focus()
        txtDBName.Font = New Font("Sylfaen", 15, FontStyle.Regular)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Names made only of spaces count as empty. A folder separator or another character barred
        ' from file names is refused as well.
        If txtDBName.Text.Trim = String.Empty Or txtDBName.Text.IndexOfAny(Path.GetInvalidFileNameChars) >= 0 Then
            MsgBox("نام معتبر را وارد کنيد", MsgBoxStyle.Critical, "Empty Name")
            Exit Sub
        End If
        ' If the trimmed name equals the current one, the form closes and no file is touched.
        If txtDBName.Text.Trim = frmMain.strDBName Then
            Me.Close()
            Exit Sub
        End If
        ' A file that already has the new name is never replaced; the user is told and can edit
        ' the name.
        If Not File.Exists(frmMain.strApppath & "/Data Base/" & txtDBName.Text.Trim & ".sdf") Then
            Cursor.Current = Cursors.WaitCursor
            ' The copy is made before the delete, so if File.Copy throws, the old file is still
            ' there.
            File.Copy(frmMain.strApppath & "/Data Base/" & frmMain.strDBName & ".sdf", frmMain.strApppath & "/Data Base/" & txtDBName.Text.Trim & ".sdf")
            File.Delete(frmMain.strApppath & "/Data Base/" & frmMain.strDBName & ".sdf")
            txtDBName.Text = ""
            Me.Close()
        Else
            MsgBox("لغتنامه اي با اين نام موجود است", MsgBoxStyle.Critical, "File Exist")
            txtDBName.SelectAll()
            txtDBName.Focus()
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub frmRename_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws the form's background picture from the res folder on every repaint.
        e.Graphics.DrawImage(New Bitmap(frmMain.strApppath & "/res/ReName DB.jpg"), 0, 0)
    End Sub

End Class
