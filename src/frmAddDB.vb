' Creates a new database file by copying the Blank.sdf template into the Data Base folder under
' the name the user types. The create menu item checks the name and refuses one that already
' exists; otherwise it copies the template and closes, while the other menu item just closes.
Imports System.IO

Public Class frmAddDB

    Private Sub frmAddDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDBName.Text = ""
        txtDBName.Font = New Font("Sylfaen", 15, FontStyle.Regular)
        ' This resets the cursor, because MenuItem2_Click leaves it as a wait cursor.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmAddDB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawImage(New Bitmap(My.Forms.frmMain.strApppath & "/res/Create DB.jpg"), 0, 0)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' A folder separator or another character barred from file names is refused as well.
        If Me.txtDBName.Text.Trim = String.Empty Or Me.txtDBName.Text.IndexOfAny(Path.GetInvalidFileNameChars) >= 0 Then
            MsgBox("نام معتبر را وارد کنيد", MsgBoxStyle.Exclamation, "Empty Name")
        Else
            ' The file name is the text without leading or trailing spaces.
            If File.Exists(My.Forms.frmMain.strApppath & "/Data Base/" & Me.txtDBName.Text.Trim & ".sdf") = False Then
                Cursor.Current = Cursors.WaitCursor
                ' Because overwrite is False, File.Copy throws if the target appears after the
                ' Exists check, rather than replacing it.
                File.Copy(My.Forms.frmMain.strApppath & "/Blank.sdf", My.Forms.frmMain.strApppath & "/Data Base/" & Me.txtDBName.Text.Trim & ".sdf", False)
                Me.txtDBName.Text = ""
                Me.Close()
            Else
                MsgBox("لغتنامه اي با اين نام موجود است", MsgBoxStyle.Critical, "File Exist")
                ' Selecting the rejected name lets the user type over it at once.
                Me.txtDBName.SelectAll()
                Me.txtDBName.Focus()
            End If
        End If
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

End Class
