' Shows a five-page help sequence as full-form images that the left and right arrow keys step
' through. Load puts page 1 into b1, KeyDown swaps in the neighbouring page and draws it at once,
' and Paint redraws whatever b1 currently holds. The menu item closes the form.
Partial Public Class frmHelp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region
    ''' <summary>
    ''' Current page image, shared by all handlers. KeyDown replaces it and Paint redraws it, so
    ''' Load must set it before the first Paint.
    ''' </summary>
    Dim b1 As System.Drawing.Bitmap
    ''' <summary>
    ''' Current page number, kept from 1 to 5. Right on page 5 and Left on page 1 match no branch,
    ''' so the page stays unchanged.
    ''' </summary>
    Dim intPage As Int16
    Private Sub frmHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Right moves forward one page. For example, page 2 becomes 3 and loads "About
        ' Leitner3.jpg".
        If e.KeyCode = Keys.Right Then
            If intPage = 1 Then
                intPage = 2
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner2.jpg")
                ' Drawing on a new Graphics shows the page without waiting for a repaint. Paint
                ' later restores it from b1.
                Me.CreateGraphics.DrawImage(b1, 0, 0)

            ElseIf intPage = 2 Then
                intPage = 3
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner3.jpg")
                Me.CreateGraphics.DrawImage(b1, 0, 0)


            ElseIf intPage = 3 Then
                intPage = 4
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner4.jpg")
                Me.CreateGraphics.DrawImage(b1, 0, 0)

            ElseIf intPage = 4 Then
                intPage = 5
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner5.jpg")
                Me.CreateGraphics.DrawImage(b1, 0, 0)
            End If

        ElseIf e.KeyCode = Keys.Left Then
            ' Left mirrors Right. For example, page 3 becomes 2 and reloads "About Leitner2.jpg".
            If intPage = 2 Then
                intPage = 1
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner1.jpg")
                Me.CreateGraphics.DrawImage(b1, 0, 0)


            ElseIf intPage = 3 Then
                intPage = 2
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner2.jpg")
                Me.CreateGraphics.DrawImage(b1, 0, 0)


            ElseIf intPage = 4 Then
                intPage = 3
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner3.jpg")
                Me.CreateGraphics.DrawImage(b1, 0, 0)


            ElseIf intPage = 5 Then
                intPage = 4
                b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner4.jpg")
                Me.CreateGraphics.DrawImage(b1, 0, 0)


            End If
        End If
    End Sub

    Private Sub frmHelp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Repaints the current page after the form is covered or invalidated.
        e.Graphics.DrawImage(b1, 0, 0)
        
    End Sub


    Private Sub frmHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loaded here so that b1 is set before Paint first runs.
        b1 = New System.Drawing.Bitmap(frmMain.strApppath & "/res/About Leitner1.jpg")
        intPage = 1
    End Sub

    
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        
        ' Closes the form.
        Me.Close()
    End Sub
End Class
