<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class titledisplay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(titledisplay))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.Paneltop = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBoxScr = New System.Windows.Forms.PictureBox()
        Me.PictureBoxdevice1 = New System.Windows.Forms.PictureBox()
        Me.LabelTitle1 = New System.Windows.Forms.Label()
        Me.LabelPlatform = New System.Windows.Forms.Label()
        Me.LinkLabelauthor = New System.Windows.Forms.LinkLabel()
        Me.LabelLicense = New System.Windows.Forms.Label()
        Me.LabelRating = New System.Windows.Forms.Label()
        Me.Labelratingamnt = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Labelrateit = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.LabelAppInfo = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.LabelDownload = New System.Windows.Forms.Label()
        Me.LabelSize = New System.Windows.Forms.Label()
        Me.Panelmargin1 = New System.Windows.Forms.Panel()
        Me.Panelmargin2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Paneltop.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem3)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "<<"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Report App"
        '
        'Paneltop
        '
        Me.Paneltop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Paneltop.Controls.Add(Me.Label2)
        Me.Paneltop.Controls.Add(Me.PictureBoxScr)
        Me.Paneltop.Controls.Add(Me.PictureBoxdevice1)
        Me.Paneltop.Controls.Add(Me.LabelTitle1)
        Me.Paneltop.Controls.Add(Me.LabelPlatform)
        Me.Paneltop.Controls.Add(Me.LinkLabelauthor)
        Me.Paneltop.Controls.Add(Me.LabelLicense)
        Me.Paneltop.Controls.Add(Me.LabelRating)
        Me.Paneltop.Controls.Add(Me.Labelratingamnt)
        Me.Paneltop.Location = New System.Drawing.Point(0, 0)
        Me.Paneltop.Name = "Paneltop"
        Me.Paneltop.Size = New System.Drawing.Size(237, 112)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(57, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.Text = "License :"
        '
        'PictureBoxScr
        '
        Me.PictureBoxScr.BackColor = System.Drawing.Color.White
        Me.PictureBoxScr.Location = New System.Drawing.Point(10, 34)
        Me.PictureBoxScr.Name = "PictureBoxScr"
        Me.PictureBoxScr.Size = New System.Drawing.Size(39, 49)
        Me.PictureBoxScr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBoxdevice1
        '
        Me.PictureBoxdevice1.Image = CType(resources.GetObject("PictureBoxdevice1.Image"), System.Drawing.Image)
        Me.PictureBoxdevice1.Location = New System.Drawing.Point(5, 25)
        Me.PictureBoxdevice1.Name = "PictureBoxdevice1"
        Me.PictureBoxdevice1.Size = New System.Drawing.Size(50, 77)
        Me.PictureBoxdevice1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelTitle1
        '
        Me.LabelTitle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitle1.Location = New System.Drawing.Point(5, 3)
        Me.LabelTitle1.Name = "LabelTitle1"
        Me.LabelTitle1.Size = New System.Drawing.Size(226, 16)
        Me.LabelTitle1.Text = "title 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelPlatform
        '
        Me.LabelPlatform.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelPlatform.Location = New System.Drawing.Point(57, 84)
        Me.LabelPlatform.Name = "LabelPlatform"
        Me.LabelPlatform.Size = New System.Drawing.Size(174, 16)
        Me.LabelPlatform.Text = "Windows Mobile 5,6,6.1,6.5"
        '
        'LinkLabelauthor
        '
        Me.LinkLabelauthor.Location = New System.Drawing.Point(57, 28)
        Me.LinkLabelauthor.Name = "LinkLabelauthor"
        Me.LinkLabelauthor.Size = New System.Drawing.Size(169, 16)
        Me.LinkLabelauthor.TabIndex = 1
        Me.LinkLabelauthor.Text = "LinkLabel1"
        '
        'LabelLicense
        '
        Me.LabelLicense.Location = New System.Drawing.Point(116, 67)
        Me.LabelLicense.Name = "LabelLicense"
        Me.LabelLicense.Size = New System.Drawing.Size(45, 16)
        Me.LabelLicense.Text = "Label2"
        '
        'LabelRating
        '
        Me.LabelRating.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelRating.Location = New System.Drawing.Point(58, 47)
        Me.LabelRating.Name = "LabelRating"
        Me.LabelRating.Size = New System.Drawing.Size(26, 14)
        Me.LabelRating.Text = "4/5"
        '
        'Labelratingamnt
        '
        Me.Labelratingamnt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Labelratingamnt.Location = New System.Drawing.Point(91, 48)
        Me.Labelratingamnt.Name = "Labelratingamnt"
        Me.Labelratingamnt.Size = New System.Drawing.Size(70, 12)
        Me.Labelratingamnt.Text = "Label2"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Controls.Add(Me.Labelrateit)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Location = New System.Drawing.Point(5, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(226, 32)
        '
        'Labelrateit
        '
        Me.Labelrateit.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Labelrateit.Location = New System.Drawing.Point(41, 8)
        Me.Labelrateit.Name = "Labelrateit"
        Me.Labelrateit.Size = New System.Drawing.Size(123, 16)
        Me.Labelrateit.Text = "Rate It"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(199, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.Add("1")
        Me.ComboBox1.Items.Add("2")
        Me.ComboBox1.Items.Add("3")
        Me.ComboBox1.Items.Add("4")
        Me.ComboBox1.Items.Add("5")
        Me.ComboBox1.Location = New System.Drawing.Point(4, 5)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(30, 22)
        Me.ComboBox1.TabIndex = 11
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.LabelAppInfo)
        Me.Panel3.Location = New System.Drawing.Point(0, 188)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(220, 32)
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(193, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelAppInfo
        '
        Me.LabelAppInfo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelAppInfo.Location = New System.Drawing.Point(5, 8)
        Me.LabelAppInfo.Name = "LabelAppInfo"
        Me.LabelAppInfo.Size = New System.Drawing.Size(123, 16)
        Me.LabelAppInfo.Text = "App Info"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Controls.Add(Me.LabelDownload)
        Me.Panel4.Controls.Add(Me.LabelSize)
        Me.Panel4.Location = New System.Drawing.Point(3, 222)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(230, 32)
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(203, 5)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelDownload
        '
        Me.LabelDownload.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelDownload.Location = New System.Drawing.Point(5, 8)
        Me.LabelDownload.Name = "LabelDownload"
        Me.LabelDownload.Size = New System.Drawing.Size(72, 16)
        Me.LabelDownload.Text = "Download "
        '
        'LabelSize
        '
        Me.LabelSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelSize.Location = New System.Drawing.Point(87, 10)
        Me.LabelSize.Name = "LabelSize"
        Me.LabelSize.Size = New System.Drawing.Size(58, 16)
        Me.LabelSize.Text = "999 KB"
        '
        'Panelmargin1
        '
        Me.Panelmargin1.BackColor = System.Drawing.Color.Black
        Me.Panelmargin1.Location = New System.Drawing.Point(3, 114)
        Me.Panelmargin1.Name = "Panelmargin1"
        Me.Panelmargin1.Size = New System.Drawing.Size(100, 2)
        '
        'Panelmargin2
        '
        Me.Panelmargin2.BackColor = System.Drawing.Color.Black
        Me.Panelmargin2.Location = New System.Drawing.Point(30, 259)
        Me.Panelmargin2.Name = "Panelmargin2"
        Me.Panelmargin2.Size = New System.Drawing.Size(100, 2)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 119)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 32)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(193, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 16)
        Me.Label1.Text = "Comments"
        '
        'titledisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panelmargin2)
        Me.Controls.Add(Me.Panelmargin1)
        Me.Controls.Add(Me.Paneltop)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Menu = Me.mainMenu1
        Me.Name = "titledisplay"
        Me.Text = "App Info"
        Me.Paneltop.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Paneltop As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxScr As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxdevice1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTitle1 As System.Windows.Forms.Label
    Friend WithEvents LabelPlatform As System.Windows.Forms.Label
    Friend WithEvents LinkLabelauthor As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelLicense As System.Windows.Forms.Label
    Friend WithEvents LabelRating As System.Windows.Forms.Label
    Friend WithEvents Labelratingamnt As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Labelrateit As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelAppInfo As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDownload As System.Windows.Forms.Label
    Friend WithEvents LabelSize As System.Windows.Forms.Label
    Friend WithEvents Panelmargin1 As System.Windows.Forms.Panel
    Friend WithEvents Panelmargin2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
