<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CallBouncer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CallBouncer))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MNUClose = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MNUBounceAll = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Mnuregister = New System.Windows.Forms.MenuItem
        Me.MNURegEnter = New System.Windows.Forms.MenuItem
        Me.MNUSaveReg = New System.Windows.Forms.MenuItem
        Me.TextIgnore1 = New System.Windows.Forms.TextBox
        Me.TextIgnore2 = New System.Windows.Forms.TextBox
        Me.textIgnore3 = New System.Windows.Forms.TextBox
        Me.TextIgnore4 = New System.Windows.Forms.TextBox
        Me.TextIgnore5 = New System.Windows.Forms.TextBox
        Me.TextIgnore6 = New System.Windows.Forms.TextBox
        Me.lnkIgnore = New System.Windows.Forms.LinkLabel
        Me.Txtlastbnc = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lnksave = New System.Windows.Forms.LinkLabel
        Me.lblReg = New System.Windows.Forms.Label
        Me.TextReg = New System.Windows.Forms.TextBox
        Me.lbl3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LinkSave = New System.Windows.Forms.LinkLabel
        Me.lblallow = New System.Windows.Forms.Label
        Me.TextAllow5 = New System.Windows.Forms.TextBox
        Me.TextAllow4 = New System.Windows.Forms.TextBox
        Me.TextAllow3 = New System.Windows.Forms.TextBox
        Me.TextAllow2 = New System.Windows.Forms.TextBox
        Me.TextAllow = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MNUClose)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MNUClose
        '
        Me.MNUClose.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MNUBounceAll)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.Mnuregister)
        Me.MenuItem2.Text = "Settings"
        '
        'MNUBounceAll
        '
        Me.MNUBounceAll.Text = "Bounce All"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "Allowed List"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Main Menu"
        '
        'Mnuregister
        '
        Me.Mnuregister.MenuItems.Add(Me.MNURegEnter)
        Me.Mnuregister.MenuItems.Add(Me.MNUSaveReg)
        Me.Mnuregister.Text = "Registration"
        '
        'MNURegEnter
        '
        Me.MNURegEnter.Text = "Enter Registration"
        '
        'MNUSaveReg
        '
        Me.MNUSaveReg.Text = "Save Registration"
        '
        'TextIgnore1
        '
        Me.TextIgnore1.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextIgnore1.Location = New System.Drawing.Point(8, 91)
        Me.TextIgnore1.MaxLength = 22
        Me.TextIgnore1.Name = "TextIgnore1"
        Me.TextIgnore1.Size = New System.Drawing.Size(84, 18)
        Me.TextIgnore1.TabIndex = 4
        '
        'TextIgnore2
        '
        Me.TextIgnore2.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextIgnore2.Location = New System.Drawing.Point(8, 114)
        Me.TextIgnore2.MaxLength = 22
        Me.TextIgnore2.Name = "TextIgnore2"
        Me.TextIgnore2.Size = New System.Drawing.Size(84, 18)
        Me.TextIgnore2.TabIndex = 5
        '
        'textIgnore3
        '
        Me.textIgnore3.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.textIgnore3.Location = New System.Drawing.Point(8, 137)
        Me.textIgnore3.MaxLength = 22
        Me.textIgnore3.Name = "textIgnore3"
        Me.textIgnore3.Size = New System.Drawing.Size(84, 18)
        Me.textIgnore3.TabIndex = 6
        '
        'TextIgnore4
        '
        Me.TextIgnore4.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextIgnore4.Location = New System.Drawing.Point(8, 160)
        Me.TextIgnore4.MaxLength = 22
        Me.TextIgnore4.Name = "TextIgnore4"
        Me.TextIgnore4.Size = New System.Drawing.Size(84, 18)
        Me.TextIgnore4.TabIndex = 7
        '
        'TextIgnore5
        '
        Me.TextIgnore5.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextIgnore5.Location = New System.Drawing.Point(8, 182)
        Me.TextIgnore5.MaxLength = 22
        Me.TextIgnore5.Name = "TextIgnore5"
        Me.TextIgnore5.Size = New System.Drawing.Size(84, 18)
        Me.TextIgnore5.TabIndex = 8
        '
        'TextIgnore6
        '
        Me.TextIgnore6.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextIgnore6.Location = New System.Drawing.Point(8, 205)
        Me.TextIgnore6.MaxLength = 22
        Me.TextIgnore6.Name = "TextIgnore6"
        Me.TextIgnore6.Size = New System.Drawing.Size(84, 18)
        Me.TextIgnore6.TabIndex = 9
        '
        'lnkIgnore
        '
        Me.lnkIgnore.Font = New System.Drawing.Font("Segoe Condensed", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lnkIgnore.Location = New System.Drawing.Point(8, 232)
        Me.lnkIgnore.Name = "lnkIgnore"
        Me.lnkIgnore.Size = New System.Drawing.Size(57, 20)
        Me.lnkIgnore.TabIndex = 3
        Me.lnkIgnore.Text = "Ignore Call"
        '
        'Txtlastbnc
        '
        Me.Txtlastbnc.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Txtlastbnc.Font = New System.Drawing.Font("Segoe Condensed", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Txtlastbnc.Location = New System.Drawing.Point(98, 91)
        Me.Txtlastbnc.Multiline = True
        Me.Txtlastbnc.Name = "Txtlastbnc"
        Me.Txtlastbnc.ReadOnly = True
        Me.Txtlastbnc.Size = New System.Drawing.Size(92, 154)
        Me.Txtlastbnc.TabIndex = 1
        Me.Txtlastbnc.TabStop = False
        Me.Txtlastbnc.WordWrap = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox1.Items.Add("Select from Outlook")
        Me.ComboBox1.Items.Add("Empty Slot 1")
        Me.ComboBox1.Items.Add("Empty Slot 2")
        Me.ComboBox1.Items.Add("Empty Slot 3")
        Me.ComboBox1.Items.Add("Empty Slot 4")
        Me.ComboBox1.Items.Add("Empty Slot 5")
        Me.ComboBox1.Location = New System.Drawing.Point(8, 53)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(194, 20)
        Me.ComboBox1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(106, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 14)
        Me.Label1.Text = "Call Log"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnksave)
        Me.Panel1.Controls.Add(Me.lblReg)
        Me.Panel1.Controls.Add(Me.TextReg)
        Me.Panel1.Controls.Add(Me.lbl3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Txtlastbnc)
        Me.Panel1.Controls.Add(Me.TextIgnore1)
        Me.Panel1.Controls.Add(Me.TextIgnore2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.textIgnore3)
        Me.Panel1.Controls.Add(Me.TextIgnore4)
        Me.Panel1.Controls.Add(Me.TextIgnore5)
        Me.Panel1.Controls.Add(Me.TextIgnore6)
        Me.Panel1.Controls.Add(Me.lnkIgnore)
        Me.Panel1.Location = New System.Drawing.Point(5, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 285)
        '
        'lnksave
        '
        Me.lnksave.Location = New System.Drawing.Point(115, 23)
        Me.lnksave.Name = "lnksave"
        Me.lnksave.Size = New System.Drawing.Size(46, 16)
        Me.lnksave.TabIndex = 15
        Me.lnksave.Text = "Save"
        Me.lnksave.Visible = False
        '
        'lblReg
        '
        Me.lblReg.Location = New System.Drawing.Point(8, 4)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(138, 16)
        Me.lblReg.Text = "Enter Registration #"
        Me.lblReg.Visible = False
        '
        'TextReg
        '
        Me.TextReg.Location = New System.Drawing.Point(8, 23)
        Me.TextReg.Name = "TextReg"
        Me.TextReg.Size = New System.Drawing.Size(100, 21)
        Me.TextReg.TabIndex = 10
        Me.TextReg.Visible = False
        '
        'lbl3
        '
        Me.lbl3.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbl3.Location = New System.Drawing.Point(8, 74)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(66, 14)
        Me.lbl3.Text = "Bounce List"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 20)
        Me.Label2.Text = "Call Bouncer"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(166, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(39, 44)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.LinkSave)
        Me.Panel2.Controls.Add(Me.lblallow)
        Me.Panel2.Controls.Add(Me.TextAllow5)
        Me.Panel2.Controls.Add(Me.TextAllow4)
        Me.Panel2.Controls.Add(Me.TextAllow3)
        Me.Panel2.Controls.Add(Me.TextAllow2)
        Me.Panel2.Controls.Add(Me.TextAllow)
        Me.Panel2.Location = New System.Drawing.Point(3, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(226, 276)
        Me.Panel2.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 20)
        Me.Label3.Text = "Call Bouncer"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(168, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(39, 44)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LinkSave
        '
        Me.LinkSave.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Underline)
        Me.LinkSave.Location = New System.Drawing.Point(108, 85)
        Me.LinkSave.Name = "LinkSave"
        Me.LinkSave.Size = New System.Drawing.Size(84, 17)
        Me.LinkSave.TabIndex = 11
        Me.LinkSave.Text = "Save / Return"
        '
        'lblallow
        '
        Me.lblallow.Font = New System.Drawing.Font("Calibri", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblallow.Location = New System.Drawing.Point(10, 57)
        Me.lblallow.Name = "lblallow"
        Me.lblallow.Size = New System.Drawing.Size(182, 16)
        Me.lblallow.Text = "Always allow the following numbers:"
        '
        'TextAllow5
        '
        Me.TextAllow5.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextAllow5.Location = New System.Drawing.Point(10, 196)
        Me.TextAllow5.MaxLength = 12
        Me.TextAllow5.Name = "TextAllow5"
        Me.TextAllow5.Size = New System.Drawing.Size(66, 18)
        Me.TextAllow5.TabIndex = 5
        '
        'TextAllow4
        '
        Me.TextAllow4.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextAllow4.Location = New System.Drawing.Point(10, 168)
        Me.TextAllow4.MaxLength = 12
        Me.TextAllow4.Name = "TextAllow4"
        Me.TextAllow4.Size = New System.Drawing.Size(66, 18)
        Me.TextAllow4.TabIndex = 4
        '
        'TextAllow3
        '
        Me.TextAllow3.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextAllow3.Location = New System.Drawing.Point(10, 140)
        Me.TextAllow3.MaxLength = 12
        Me.TextAllow3.Name = "TextAllow3"
        Me.TextAllow3.Size = New System.Drawing.Size(66, 18)
        Me.TextAllow3.TabIndex = 3
        '
        'TextAllow2
        '
        Me.TextAllow2.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextAllow2.Location = New System.Drawing.Point(10, 112)
        Me.TextAllow2.MaxLength = 12
        Me.TextAllow2.Name = "TextAllow2"
        Me.TextAllow2.Size = New System.Drawing.Size(66, 18)
        Me.TextAllow2.TabIndex = 2
        '
        'TextAllow
        '
        Me.TextAllow.Font = New System.Drawing.Font("Calibri", 7.0!, System.Drawing.FontStyle.Regular)
        Me.TextAllow.Location = New System.Drawing.Point(10, 84)
        Me.TextAllow.MaxLength = 12
        Me.TextAllow.Name = "TextAllow"
        Me.TextAllow.Size = New System.Drawing.Size(66, 18)
        Me.TextAllow.TabIndex = 1
        '
        'CallBouncer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(230, 256)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "CallBouncer"
        Me.Text = "Call Bouncer"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextIgnore1 As System.Windows.Forms.TextBox
    Friend WithEvents TextIgnore2 As System.Windows.Forms.TextBox
    Friend WithEvents textIgnore3 As System.Windows.Forms.TextBox
    Friend WithEvents TextIgnore4 As System.Windows.Forms.TextBox
    Friend WithEvents TextIgnore5 As System.Windows.Forms.TextBox
    Friend WithEvents TextIgnore6 As System.Windows.Forms.TextBox
    Friend WithEvents lnkIgnore As System.Windows.Forms.LinkLabel
    Friend WithEvents MNUClose As System.Windows.Forms.MenuItem
    Friend WithEvents Txtlastbnc As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MNUBounceAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblallow As System.Windows.Forms.Label
    Friend WithEvents TextAllow5 As System.Windows.Forms.TextBox
    Friend WithEvents TextAllow4 As System.Windows.Forms.TextBox
    Friend WithEvents TextAllow3 As System.Windows.Forms.TextBox
    Friend WithEvents TextAllow2 As System.Windows.Forms.TextBox
    Friend WithEvents TextAllow As System.Windows.Forms.TextBox
    Friend WithEvents LinkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Mnuregister As System.Windows.Forms.MenuItem
    Friend WithEvents MNURegEnter As System.Windows.Forms.MenuItem
    Friend WithEvents MNUSaveReg As System.Windows.Forms.MenuItem
    Friend WithEvents TextReg As System.Windows.Forms.TextBox
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents lnksave As System.Windows.Forms.LinkLabel

End Class
