<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class titles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(titles))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBoxTitle1 = New System.Windows.Forms.PictureBox
        Me.LabelDownload1 = New System.Windows.Forms.Label
        Me.PictureBoxrate1 = New System.Windows.Forms.PictureBox
        Me.LabelApp1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBoxTitle2 = New System.Windows.Forms.PictureBox
        Me.LabelDownload2 = New System.Windows.Forms.Label
        Me.PictureBoxrate2 = New System.Windows.Forms.PictureBox
        Me.LabelApp2 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBoxTitle3 = New System.Windows.Forms.PictureBox
        Me.LabelDownload3 = New System.Windows.Forms.Label
        Me.PictureBoxrate3 = New System.Windows.Forms.PictureBox
        Me.LabelApp3 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.PictureBoxTitle4 = New System.Windows.Forms.PictureBox
        Me.LabelDownload4 = New System.Windows.Forms.Label
        Me.PictureBoxrate4 = New System.Windows.Forms.PictureBox
        Me.LabelApp4 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.PictureBoxTitle5 = New System.Windows.Forms.PictureBox
        Me.LabelDownload5 = New System.Windows.Forms.Label
        Me.PictureBoxrate5 = New System.Windows.Forms.PictureBox
        Me.LabelApp5 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.LabelLoading = New System.Windows.Forms.Label
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.TimerAds = New System.Windows.Forms.Timer
        Me.ButtonMaxAD = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem3)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem4)
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Categories"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "<<  "
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = ">>  "
        '
        'MenuItem4
        '
        Me.MenuItem4.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem4.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem4.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem4.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem4.Text = "Sort"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Popularity"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "Top Rated"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Latest"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "Earliest"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.PictureBoxTitle1)
        Me.Panel1.Controls.Add(Me.LabelDownload1)
        Me.Panel1.Controls.Add(Me.PictureBoxrate1)
        Me.Panel1.Controls.Add(Me.LabelApp1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(6, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 42)
        '
        'PictureBoxTitle1
        '
        Me.PictureBoxTitle1.Location = New System.Drawing.Point(3, 6)
        Me.PictureBoxTitle1.Name = "PictureBoxTitle1"
        Me.PictureBoxTitle1.Size = New System.Drawing.Size(18, 27)
        Me.PictureBoxTitle1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelDownload1
        '
        Me.LabelDownload1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDownload1.Location = New System.Drawing.Point(101, 23)
        Me.LabelDownload1.Name = "LabelDownload1"
        Me.LabelDownload1.Size = New System.Drawing.Size(78, 14)
        Me.LabelDownload1.Text = "123"
        '
        'PictureBoxrate1
        '
        Me.PictureBoxrate1.Image = CType(resources.GetObject("PictureBoxrate1.Image"), System.Drawing.Image)
        Me.PictureBoxrate1.Location = New System.Drawing.Point(28, 23)
        Me.PictureBoxrate1.Name = "PictureBoxrate1"
        Me.PictureBoxrate1.Size = New System.Drawing.Size(70, 14)
        '
        'LabelApp1
        '
        Me.LabelApp1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelApp1.Location = New System.Drawing.Point(28, 8)
        Me.LabelApp1.Name = "LabelApp1"
        Me.LabelApp1.Size = New System.Drawing.Size(150, 13)
        Me.LabelApp1.Text = "this is a "
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(191, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel2.Controls.Add(Me.PictureBoxTitle2)
        Me.Panel2.Controls.Add(Me.LabelDownload2)
        Me.Panel2.Controls.Add(Me.PictureBoxrate2)
        Me.Panel2.Controls.Add(Me.LabelApp2)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Location = New System.Drawing.Point(6, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(220, 42)
        '
        'PictureBoxTitle2
        '
        Me.PictureBoxTitle2.Location = New System.Drawing.Point(3, 7)
        Me.PictureBoxTitle2.Name = "PictureBoxTitle2"
        Me.PictureBoxTitle2.Size = New System.Drawing.Size(18, 27)
        Me.PictureBoxTitle2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelDownload2
        '
        Me.LabelDownload2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDownload2.Location = New System.Drawing.Point(101, 23)
        Me.LabelDownload2.Name = "LabelDownload2"
        Me.LabelDownload2.Size = New System.Drawing.Size(76, 14)
        Me.LabelDownload2.Text = "123"
        '
        'PictureBoxrate2
        '
        Me.PictureBoxrate2.Image = CType(resources.GetObject("PictureBoxrate2.Image"), System.Drawing.Image)
        Me.PictureBoxrate2.Location = New System.Drawing.Point(28, 23)
        Me.PictureBoxrate2.Name = "PictureBoxrate2"
        Me.PictureBoxrate2.Size = New System.Drawing.Size(70, 14)
        '
        'LabelApp2
        '
        Me.LabelApp2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelApp2.Location = New System.Drawing.Point(28, 10)
        Me.LabelApp2.Name = "LabelApp2"
        Me.LabelApp2.Size = New System.Drawing.Size(150, 13)
        Me.LabelApp2.Text = "Label2"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(194, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel3.Controls.Add(Me.PictureBoxTitle3)
        Me.Panel3.Controls.Add(Me.LabelDownload3)
        Me.Panel3.Controls.Add(Me.PictureBoxrate3)
        Me.Panel3.Controls.Add(Me.LabelApp3)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Location = New System.Drawing.Point(6, 89)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(220, 42)
        '
        'PictureBoxTitle3
        '
        Me.PictureBoxTitle3.Location = New System.Drawing.Point(4, 10)
        Me.PictureBoxTitle3.Name = "PictureBoxTitle3"
        Me.PictureBoxTitle3.Size = New System.Drawing.Size(18, 27)
        Me.PictureBoxTitle3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelDownload3
        '
        Me.LabelDownload3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDownload3.Location = New System.Drawing.Point(101, 25)
        Me.LabelDownload3.Name = "LabelDownload3"
        Me.LabelDownload3.Size = New System.Drawing.Size(76, 14)
        Me.LabelDownload3.Text = "123"
        '
        'PictureBoxrate3
        '
        Me.PictureBoxrate3.Image = CType(resources.GetObject("PictureBoxrate3.Image"), System.Drawing.Image)
        Me.PictureBoxrate3.Location = New System.Drawing.Point(28, 25)
        Me.PictureBoxrate3.Name = "PictureBoxrate3"
        Me.PictureBoxrate3.Size = New System.Drawing.Size(70, 14)
        '
        'LabelApp3
        '
        Me.LabelApp3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelApp3.Location = New System.Drawing.Point(28, 10)
        Me.LabelApp3.Name = "LabelApp3"
        Me.LabelApp3.Size = New System.Drawing.Size(150, 13)
        Me.LabelApp3.Text = "Label3"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(192, 10)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel4.Controls.Add(Me.PictureBoxTitle4)
        Me.Panel4.Controls.Add(Me.LabelDownload4)
        Me.Panel4.Controls.Add(Me.PictureBoxrate4)
        Me.Panel4.Controls.Add(Me.LabelApp4)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Location = New System.Drawing.Point(6, 133)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(217, 42)
        '
        'PictureBoxTitle4
        '
        Me.PictureBoxTitle4.Location = New System.Drawing.Point(3, 11)
        Me.PictureBoxTitle4.Name = "PictureBoxTitle4"
        Me.PictureBoxTitle4.Size = New System.Drawing.Size(18, 27)
        Me.PictureBoxTitle4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelDownload4
        '
        Me.LabelDownload4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDownload4.Location = New System.Drawing.Point(101, 27)
        Me.LabelDownload4.Name = "LabelDownload4"
        Me.LabelDownload4.Size = New System.Drawing.Size(79, 14)
        Me.LabelDownload4.Text = "123"
        '
        'PictureBoxrate4
        '
        Me.PictureBoxrate4.Image = CType(resources.GetObject("PictureBoxrate4.Image"), System.Drawing.Image)
        Me.PictureBoxrate4.Location = New System.Drawing.Point(28, 25)
        Me.PictureBoxrate4.Name = "PictureBoxrate4"
        Me.PictureBoxrate4.Size = New System.Drawing.Size(70, 14)
        '
        'LabelApp4
        '
        Me.LabelApp4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelApp4.Location = New System.Drawing.Point(28, 11)
        Me.LabelApp4.Name = "LabelApp4"
        Me.LabelApp4.Size = New System.Drawing.Size(150, 13)
        Me.LabelApp4.Text = "Label4"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(188, 11)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelMain.Controls.Add(Me.Panel5)
        Me.PanelMain.Controls.Add(Me.Panel1)
        Me.PanelMain.Controls.Add(Me.Panel2)
        Me.PanelMain.Controls.Add(Me.Panel4)
        Me.PanelMain.Controls.Add(Me.Panel3)
        Me.PanelMain.Location = New System.Drawing.Point(4, 68)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(233, 226)
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel5.Controls.Add(Me.PictureBoxTitle5)
        Me.Panel5.Controls.Add(Me.LabelDownload5)
        Me.Panel5.Controls.Add(Me.PictureBoxrate5)
        Me.Panel5.Controls.Add(Me.LabelApp5)
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Location = New System.Drawing.Point(6, 177)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(217, 42)
        '
        'PictureBoxTitle5
        '
        Me.PictureBoxTitle5.Location = New System.Drawing.Point(4, 9)
        Me.PictureBoxTitle5.Name = "PictureBoxTitle5"
        Me.PictureBoxTitle5.Size = New System.Drawing.Size(18, 27)
        Me.PictureBoxTitle5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelDownload5
        '
        Me.LabelDownload5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelDownload5.Location = New System.Drawing.Point(101, 22)
        Me.LabelDownload5.Name = "LabelDownload5"
        Me.LabelDownload5.Size = New System.Drawing.Size(81, 14)
        Me.LabelDownload5.Text = "123"
        '
        'PictureBoxrate5
        '
        Me.PictureBoxrate5.Image = CType(resources.GetObject("PictureBoxrate5.Image"), System.Drawing.Image)
        Me.PictureBoxrate5.Location = New System.Drawing.Point(28, 22)
        Me.PictureBoxrate5.Name = "PictureBoxrate5"
        Me.PictureBoxrate5.Size = New System.Drawing.Size(70, 14)
        '
        'LabelApp5
        '
        Me.LabelApp5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelApp5.Location = New System.Drawing.Point(28, 7)
        Me.LabelApp5.Name = "LabelApp5"
        Me.LabelApp5.Size = New System.Drawing.Size(150, 13)
        Me.LabelApp5.Text = "Label5"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(189, 10)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'LabelLoading
        '
        Me.LabelLoading.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LabelLoading.Location = New System.Drawing.Point(71, 271)
        Me.LabelLoading.Name = "LabelLoading"
        Me.LabelLoading.Size = New System.Drawing.Size(100, 20)
        Me.LabelLoading.Text = "Loading ..."
        Me.LabelLoading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabelLoading.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(224, 50)
        '
        'TimerAds
        '
        Me.TimerAds.Enabled = True
        Me.TimerAds.Interval = 2000
        '
        'ButtonMaxAD
        '
        Me.ButtonMaxAD.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMaxAD.Location = New System.Drawing.Point(64, 50)
        Me.ButtonMaxAD.Name = "ButtonMaxAD"
        Me.ButtonMaxAD.Size = New System.Drawing.Size(95, 20)
        Me.ButtonMaxAD.TabIndex = 4
        Me.ButtonMaxAD.Text = "Maximize AD"
        '
        'titles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonMaxAD)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.LabelLoading)
        Me.Controls.Add(Me.PanelMain)
        Me.Menu = Me.mainMenu1
        Me.Name = "titles"
        Me.Text = "Titles"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelApp1 As System.Windows.Forms.Label
    Friend WithEvents LabelApp2 As System.Windows.Forms.Label
    Friend WithEvents LabelApp3 As System.Windows.Forms.Label
    Friend WithEvents LabelApp4 As System.Windows.Forms.Label
    Friend WithEvents LabelApp5 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxrate1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxrate3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxrate5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxrate2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxrate4 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelLoading As System.Windows.Forms.Label
    Friend WithEvents LabelDownload1 As System.Windows.Forms.Label
    Friend WithEvents LabelDownload2 As System.Windows.Forms.Label
    Friend WithEvents LabelDownload3 As System.Windows.Forms.Label
    Friend WithEvents LabelDownload4 As System.Windows.Forms.Label
    Friend WithEvents LabelDownload5 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TimerAds As System.Windows.Forms.Timer
    Friend WithEvents PictureBoxTitle1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTitle2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTitle3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTitle4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTitle5 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMaxAD As System.Windows.Forms.Button

End Class
