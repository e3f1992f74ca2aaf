<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.lstVocab = New System.Windows.Forms.ListBox()
        Me.txtVocab = New System.Windows.Forms.TextBox()
        Me.txtMeaning = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "بازگشت"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.Text = "عمليات"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "افزودن لغت"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "ذخيره تغييرات"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "حذف لغت"
        '
        'lstVocab
        '
        Me.lstVocab.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.lstVocab.ForeColor = System.Drawing.Color.White
        Me.lstVocab.Location = New System.Drawing.Point(0, 0)
        Me.lstVocab.Name = "lstVocab"
        Me.lstVocab.Size = New System.Drawing.Size(238, 186)
        Me.lstVocab.TabIndex = 0
        '
        'txtVocab
        '
        Me.txtVocab.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.txtVocab.Location = New System.Drawing.Point(13, 192)
        Me.txtVocab.Name = "txtVocab"
        Me.txtVocab.Size = New System.Drawing.Size(213, 29)
        Me.txtVocab.TabIndex = 1
        '
        'txtMeaning
        '
        Me.txtMeaning.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.txtMeaning.Location = New System.Drawing.Point(13, 236)
        Me.txtMeaning.Name = "txtMeaning"
        Me.txtMeaning.Size = New System.Drawing.Size(213, 29)
        Me.txtMeaning.TabIndex = 2
        '
        'frmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstVocab)
        Me.Controls.Add(Me.txtVocab)
        Me.Controls.Add(Me.txtMeaning)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmEdit"
        Me.Text = "Edit Dictionary"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents lstVocab As System.Windows.Forms.ListBox
    Friend WithEvents txtVocab As System.Windows.Forms.TextBox
    Friend WithEvents txtMeaning As System.Windows.Forms.TextBox
End Class
