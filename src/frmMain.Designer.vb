<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.L3 = New System.Windows.Forms.ListBox()
        Me.L2 = New System.Windows.Forms.ListBox()
        Me.L1 = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem11)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem1.Text = "عمليات"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "درباره جعبه لايتنر"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "درباره نويسنده..."
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "خروج از برنامه"
        '
        'MenuItem11
        '
        Me.MenuItem11.MenuItems.Add(Me.MenuItem12)
        Me.MenuItem11.MenuItems.Add(Me.MenuItem13)
        Me.MenuItem11.MenuItems.Add(Me.MenuItem14)
        Me.MenuItem11.MenuItems.Add(Me.MenuItem15)
        Me.MenuItem11.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem11.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem11.MenuItems.Add(Me.MenuItem16)
        Me.MenuItem11.MenuItems.Add(Me.MenuItem17)
        Me.MenuItem11.Text = "لغت نامه"
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "شروع آزمون"
        '
        'MenuItem13
        '
        Me.MenuItem13.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Text = "ساخت لغت نامه"
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "ويرايش لغت نامه"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "حذف لغت نامه"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "تغيير نام لغت نامه"
        '
        'MenuItem16
        '
        Me.MenuItem16.Text = "-"
        '
        'MenuItem17
        '
        Me.MenuItem17.Text = "وضعيت لغت نامه"
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.ListBox1.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular)
        Me.ListBox1.ForeColor = System.Drawing.Color.White
        Me.ListBox1.Location = New System.Drawing.Point(0, 84)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(238, 186)
        Me.ListBox1.TabIndex = 1
        Me.ListBox1.Visible = False
        '
        'L3
        '
        Me.L3.Location = New System.Drawing.Point(92, 42)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(50, 98)
        Me.L3.TabIndex = 20
        Me.L3.Visible = False
        '
        'L2
        '
        Me.L2.Location = New System.Drawing.Point(47, 42)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(50, 98)
        Me.L2.TabIndex = 19
        Me.L2.Visible = False
        '
        'L1
        '
        Me.L1.Location = New System.Drawing.Point(4, 42)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(45, 98)
        Me.L1.TabIndex = 18
        Me.L1.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.L3)
        Me.Controls.Add(Me.L2)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.ListBox1)
        Me.MaximizeBox = False
        Me.Menu = mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Leitner Box"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents L3 As System.Windows.Forms.ListBox
    Friend WithEvents L2 As System.Windows.Forms.ListBox
    Friend WithEvents L1 As System.Windows.Forms.ListBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem

End Class
