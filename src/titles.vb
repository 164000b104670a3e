''' <summary>
''' Shows a paged list of application rows from the shared table_apps table, five at a time, and
''' opens the detail form for the row the user taps. The shared cursor p_apps always holds the index
''' just past the last row on screen. The forward and back menu handlers move that cursor and refill
''' the five slots, recording in titlearray which row each slot shows so the icon click handlers can
''' find it. The sort handlers reorder the table in place, reset the cursor and reuse the forward
''' handler to draw the first page. A timer rotates HTML adverts into the browser strip only while
''' Me.Tag is "TRUE".
''' </summary>
Public Class titles
    ''' <summary>
    ''' Ticks left before the next advert is loaded. It starts at 1, so the first advert appears on
    ''' the second timer tick. After each advert it is reset to adtime.
    ''' </summary>
    Public countdown As Integer = 1
    ''' <summary>
    ''' Number of the advert page to load next, cycling from 1 to adsno. It is advanced by showad
    ''' after each load.
    ''' </summary>
    Public adno As Integer = 1
    ''' <summary>
    ''' Lays out every control from the form's own size so the screen fits whatever device it runs
    ''' on. The advert strip and its button go at the top, and PanelMain fills the rest. PanelMain
    ''' is split into five equal rows, and each row's icon, title, stars and download count are
    ''' placed from the row height.
    ''' </summary>
    Private Sub titles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'initial settings
        WebBrowser1.Parent = Me
        WebBrowser1.Left = 0
        WebBrowser1.Top = 0
        WebBrowser1.Width = Me.ClientSize.Width
        ' The Double result is rounded on assignment to the Integer property. For example, a form
        ' height of 268 gives 38.28, so the strip is 38 high.
        WebBrowser1.Height = Me.ClientSize.Height / 7

        ' The maximise button sits directly under the advert strip. ButtonMaxAD_Click keeps this
        ' relation when it resizes the strip.
        ButtonMaxAD.Parent = Me
        ButtonMaxAD.Left = 0
        ButtonMaxAD.Top = WebBrowser1.Height
        ButtonMaxAD.Width = Me.ClientSize.Width

        PanelMain.Width = Me.ClientSize.Width
        ' PanelMain takes all height left under the strip and button. With a 38-high strip and a
        ' 20-high button on a 268 form, that is 268 - 58 = 210.
        PanelMain.Height = Me.ClientSize.Height - (WebBrowser1.Height + ButtonMaxAD.Height)
        PanelMain.Top = WebBrowser1.Height + ButtonMaxAD.Height
        PanelMain.Left = 0
        Panel1.Width = PanelMain.Width
        Panel1.Parent = PanelMain

        Panel2.Width = PanelMain.Width
        Panel2.Parent = PanelMain

        Panel3.Width = PanelMain.Width
        Panel3.Parent = PanelMain

        Panel4.Width = PanelMain.Width
        Panel4.Parent = PanelMain


        Panel5.Width = PanelMain.Width
        Panel5.Parent = PanelMain

        ' Height of each of the five rows. For example, 210 / 5 = 42, so rows start
        ' at 0, 42, 84, 126 and 168. Any leftover pixels stay at the bottom of PanelMain.
        Dim rowheight As Integer = PanelMain.Height / 5
        Panel1.Left = 0
        Panel1.Top = 0
        Panel1.Height = rowheight

        Panel2.Left = 0
        Panel2.Top = Panel1.Top + rowheight
        Panel2.Height = rowheight

        Panel3.Left = 0
        Panel3.Top = Panel2.Top + rowheight
        Panel3.Height = rowheight

        Panel4.Left = 0
        Panel4.Top = Panel3.Top + rowheight
        Panel4.Height = rowheight

        Panel5.Left = 0
        Panel5.Top = Panel4.Top + rowheight
        Panel5.Height = rowheight

        ' The tappable icon is a square half the row height, placed 5 pixels from the right edge
        ' and centred vertically. For a 43 row, 21.5 rounds half to even to 22, and its top is (43
        ' - 22) / 2 = 10.5, which rounds to 10.
        PictureBox1.Height = Panel1.Height / 2
        PictureBox1.Width = PictureBox1.Height
        PictureBox1.Left = Panel1.Width - 5 - PictureBox1.Width
        PictureBox1.Top = (Panel1.Height - PictureBox1.Height) / 2
        PictureBox1.Parent = Panel1

        PictureBox2.Height = Panel2.Height / 2
        PictureBox2.Width = PictureBox2.Height
        PictureBox2.Left = Panel2.Width - 5 - PictureBox2.Width
        PictureBox2.Top = (Panel2.Height - PictureBox2.Height) / 2
        PictureBox2.Parent = Panel2

        PictureBox3.Height = Panel3.Height / 2
        PictureBox3.Width = PictureBox3.Height
        PictureBox3.Left = Panel3.Width - 5 - PictureBox3.Width
        PictureBox3.Top = (Panel3.Height - PictureBox3.Height) / 2
        PictureBox3.Parent = Panel3

        PictureBox4.Height = Panel4.Height / 2
        PictureBox4.Width = PictureBox4.Height
        PictureBox4.Left = Panel4.Width - 5 - PictureBox4.Width
        PictureBox4.Top = (Panel4.Height - PictureBox4.Height) / 2
        PictureBox4.Parent = Panel4

        PictureBox5.Height = Panel5.Height / 2
        PictureBox5.Width = PictureBox5.Height
        PictureBox5.Left = Panel5.Width - 5 - PictureBox5.Width
        PictureBox5.Top = (Panel5.Height - PictureBox5.Height) / 2
        PictureBox5.Parent = Panel5

        ' The application picture keeps its designer height and left position and is only centred
        ' vertically in its row.
        PictureBoxTitle1.Top = (Panel1.Height - PictureBoxTitle1.Height) / 2
        ' The title label starts 2 pixels right of the picture and stretches to 5 pixels short of
        ' the icon. Its width therefore depends on the icon placement above.
        LabelApp1.Left = PictureBoxTitle1.Left + PictureBoxTitle1.Width + 2
        LabelApp1.Width = PictureBox1.Left - LabelApp1.Left - 5
        ' Centres the title label and the star picture as one block. For example, a 43 row, a 12
        ' label and a 14 star picture give (43 - 26) / 2 = 8.5, which rounds to 8.
        LabelApp1.Top = (Panel1.Height - (LabelApp1.Height + PictureBoxrate1.Height)) / 2
        LabelApp1.Parent = Panel1


        PictureBoxTitle2.Top = (Panel2.Height - PictureBoxTitle2.Height) / 2
        LabelApp2.Left = PictureBoxTitle2.Left + PictureBoxTitle2.Width + 2
        LabelApp2.Width = PictureBox2.Left - LabelApp2.Left - 5
        LabelApp2.Top = (Panel2.Height - (LabelApp2.Height + PictureBoxrate2.Height)) / 2
        LabelApp2.Parent = Panel2

        PictureBoxTitle3.Top = (Panel3.Height - PictureBoxTitle3.Height) / 2
        ' The left edge is computed from PictureBoxTitle2 rather than PictureBoxTitle3, as
        ' written. Rows 4 and 5 do the same.
        LabelApp3.Left = PictureBoxTitle2.Left + PictureBoxTitle3.Width + 2
        LabelApp3.Width = PictureBox3.Left - LabelApp3.Left - 5
        LabelApp3.Top = (Panel3.Height - (LabelApp3.Height + PictureBoxrate3.Height)) / 2
        LabelApp3.Parent = Panel3

        PictureBoxTitle4.Top = (Panel4.Height - PictureBoxTitle4.Height) / 2
        LabelApp4.Left = PictureBoxTitle2.Left + PictureBoxTitle4.Width + 2
        LabelApp4.Width = PictureBox4.Left - LabelApp4.Left - 5
        LabelApp4.Top = (Panel4.Height - (LabelApp4.Height + PictureBoxrate4.Height)) / 2
        LabelApp4.Parent = Panel4

        PictureBoxTitle5.Top = (Panel5.Height - PictureBoxTitle5.Height) / 2
        LabelApp5.Left = PictureBoxTitle2.Left + PictureBoxTitle5.Width + 2
        LabelApp5.Width = PictureBox5.Left - LabelApp5.Left - 5
        LabelApp5.Top = (Panel5.Height - (LabelApp5.Height + PictureBoxrate5.Height)) / 2
        LabelApp5.Parent = Panel5

        ' The star picture sits 2 pixels under the title label at the same left edge. It must come
        ' after the label is positioned, because it reads LabelApp1.Top. In the 8-top example it
        ' lands at 8 + 12 + 2 = 22.
        PictureBoxrate1.Left = LabelApp1.Left
        PictureBoxrate1.Top = LabelApp1.Top + LabelApp1.Height + 2
        PictureBoxrate1.Parent = Panel1

        PictureBoxrate2.Left = LabelApp2.Left
        PictureBoxrate2.Top = LabelApp2.Top + LabelApp2.Height + 2
        PictureBoxrate2.Parent = Panel2

        PictureBoxrate3.Left = LabelApp3.Left
        PictureBoxrate3.Top = LabelApp3.Top + LabelApp3.Height + 2
        PictureBoxrate3.Parent = Panel3

        PictureBoxrate4.Left = LabelApp4.Left
        PictureBoxrate4.Top = LabelApp4.Top + LabelApp4.Height + 2
        PictureBoxrate4.Parent = Panel4

        PictureBoxrate5.Left = LabelApp5.Left
        PictureBoxrate5.Top = LabelApp5.Top + LabelApp5.Height + 2
        PictureBoxrate5.Parent = Panel5

        ' The download count follows the stars on the same line, 5 pixels to their right.
        LabelDownload1.Left = PictureBoxrate1.Left + PictureBoxrate1.Width + 5
        LabelDownload1.Top = PictureBoxrate1.Top

        LabelDownload2.Left = PictureBoxrate2.Left + PictureBoxrate2.Width + 5
        LabelDownload2.Top = PictureBoxrate2.Top

        LabelDownload3.Left = PictureBoxrate3.Left + PictureBoxrate3.Width + 5
        LabelDownload3.Top = PictureBoxrate3.Top

        LabelDownload4.Left = PictureBoxrate4.Left + PictureBoxrate4.Width + 5
        LabelDownload4.Top = PictureBoxrate4.Top

        LabelDownload5.Left = PictureBoxrate5.Left + PictureBoxrate5.Width + 5
        LabelDownload5.Top = PictureBoxrate5.Top

        ' Centres the loading message on the whole form. The handlers show it in place of
        ' PanelMain during slow work.
        LabelLoading.Left = (Me.ClientSize.Width - LabelLoading.Width) / 2
        LabelLoading.Top = (Me.ClientSize.Height - LabelLoading.Height) / 2

    End Sub

    ''' <summary>
    ''' Opens the detail form for the row shown in slot 1. It copies that row's columns into
    ''' titledisplay's controls and records the row index in titledisplay.rowno. It then brings the
    ''' detail form to the front. The handlers for slots 2 to 5 are identical except for the slot
    ''' number.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Clearing the tag stops TimerAds from loading adverts while the detail form covers this
        ' one.
        Me.Tag = ""
        ' The list is hidden and the loading label shown, and Update forces a repaint now.
        ' Otherwise the message would not appear before the image download blocks the handler.
        PanelMain.Visible = False
        LabelLoading.Visible = True
        Me.Update()
        ' titlearray maps the slot number (1 to 5) to a table row index. The paging handlers set
        ' it when they fill the slot.
        Dim index As Integer = titlearray(1)
        titledisplay.rowno = index
        titledisplay.LabelTitle1.Text = table_apps.Tables(tablename).Rows(index).Item("Title") + " " + table_apps.Tables(tablename).Rows(index).Item("Version")
        titledisplay.LabelRating.Text = table_apps.Tables(tablename).Rows(index).Item("Actualrating")
        ' Keeps only the first three characters of the average rating before "/5" is added. For
        ' example, "3.6667" becomes "3.6/5", while a one-character value such as "4" is shown as
        ' "4/5".
        If Len(titledisplay.LabelRating.Text) > 1 Then
            titledisplay.LabelRating.Text = titledisplay.LabelRating.Text.Substring(0, 3)
        End If
        titledisplay.LabelRating.Text = titledisplay.LabelRating.Text + "/5"
        ' The "Rating" column is shown as the number of ratings cast. The list handlers divide by
        ' the same column to get the star average.
        titledisplay.Labelratingamnt.Text = table_apps.Tables(tablename).Rows(index).Item("Rating").ToString
        titledisplay.Labelratingamnt.Text = titledisplay.Labelratingamnt.Text + " ratings cast"
        titledisplay.LinkLabelauthor.Text = table_apps.Tables(tablename).Rows(index).Item("Author")
        ' The screenshot is fetched with loadimage from urlhead plus the row's "Pic" path. This is
        ' the slow step the loading label covers.
        titledisplay.PictureBoxScr.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(index).Item("Pic"))
        titledisplay.LabelLicense.Text = table_apps.Tables(tablename).Rows(index).Item("License")
        titledisplay.LabelSize.Text = table_apps.Tables(tablename).Rows(index).Item("Cabsize")
        titledisplay.LabelPlatform.Text = table_apps.Tables(tablename).Rows(index).Item("Platform")

        ' Reset so the detail form treats this as a fresh, not-yet-rated view each time it is
        ' opened.
        titledisplay.rated = False
        titledisplay.Show()
        titledisplay.BringToFront()

        ' Restores the list behind the detail form. Me.Tag stays empty, so adverts remain paused
        ' until something sets it back to "TRUE".
        LabelLoading.Visible = False
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same as the slot 1 handler, for the row recorded in titlearray(2).
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Tag = ""
        PanelMain.Visible = False
        LabelLoading.Visible = True
        Me.Update()
        Dim index As Integer = titlearray(2)
        titledisplay.rowno = index
        titledisplay.LabelTitle1.Text = table_apps.Tables(tablename).Rows(index).Item("Title") + " " + table_apps.Tables(tablename).Rows(index).Item("Version")
        titledisplay.LabelRating.Text = table_apps.Tables(tablename).Rows(index).Item("Actualrating")
        If Len(titledisplay.LabelRating.Text) > 1 Then
            titledisplay.LabelRating.Text = titledisplay.LabelRating.Text.Substring(0, 3)
        End If
        titledisplay.LabelRating.Text = titledisplay.LabelRating.Text + "/5"
        titledisplay.Labelratingamnt.Text = table_apps.Tables(tablename).Rows(index).Item("Rating").ToString
        titledisplay.Labelratingamnt.Text = titledisplay.Labelratingamnt.Text + " ratings cast"
        titledisplay.LinkLabelauthor.Text = table_apps.Tables(tablename).Rows(index).Item("Author")
        titledisplay.PictureBoxScr.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(index).Item("Pic"))
        titledisplay.LabelLicense.Text = table_apps.Tables(tablename).Rows(index).Item("License")
        titledisplay.LabelSize.Text = table_apps.Tables(tablename).Rows(index).Item("Cabsize")
        titledisplay.LabelPlatform.Text = table_apps.Tables(tablename).Rows(index).Item("Platform")

        titledisplay.rated = False
        titledisplay.Show()
        titledisplay.BringToFront()

        LabelLoading.Visible = False
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same as the slot 1 handler, for the row recorded in titlearray(3).
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Tag = ""
        PanelMain.Visible = False
        LabelLoading.Visible = True
        Me.Update()
        Dim index As Integer = titlearray(3)
        titledisplay.rowno = index
        titledisplay.LabelTitle1.Text = table_apps.Tables(tablename).Rows(index).Item("Title") + " " + table_apps.Tables(tablename).Rows(index).Item("Version")
        titledisplay.LabelRating.Text = table_apps.Tables(tablename).Rows(index).Item("Actualrating")
        If Len(titledisplay.LabelRating.Text) > 1 Then
            titledisplay.LabelRating.Text = titledisplay.LabelRating.Text.Substring(0, 3)
        End If
        titledisplay.LabelRating.Text = titledisplay.LabelRating.Text + "/5"
        titledisplay.Labelratingamnt.Text = table_apps.Tables(tablename).Rows(index).Item("Rating").ToString
        titledisplay.Labelratingamnt.Text = titledisplay.Labelratingamnt.Text + " ratings cast"
        titledisplay.LinkLabelauthor.Text = table_apps.Tables(tablename).Rows(index).Item("Author")
        titledisplay.PictureBoxScr.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(index).Item("Pic"))
        titledisplay.LabelLicense.Text = table_apps.Tables(tablename).Rows(index).Item("License")
        titledisplay.LabelSize.Text = table_apps.Tables(tablename).Rows(index).Item("Cabsize")
        titledisplay.LabelPlatform.Text = table_apps.Tables(tablename).Rows(index).Item("Platform")

        titledisplay.rated = False
        titledisplay.Show()
        titledisplay.BringToFront()

        LabelLoading.Visible = False
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same as the slot 1 handler, for the row recorded in titlearray(4).
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Tag = ""
        PanelMain.Visible = False
        LabelLoading.Visible = True
        Me.Update()
        Dim index As Integer = titlearray(4)
        titledisplay.rowno = index
        titledisplay.LabelTitle1.Text = table_apps.Tables(tablename).Rows(index).Item("Title") + " " + table_apps.Tables(tablename).Rows(index).Item("Version")
        titledisplay.LabelRating.Text = table_apps.Tables(tablename).Rows(index).Item("Actualrating")
        If Len(titledisplay.LabelRating.Text) > 1 Then
            titledisplay.LabelRating.Text = titledisplay.LabelRating.Text.Substring(0, 3)
        End If
        titledisplay.LabelRating.Text = titledisplay.LabelRating.Text + "/5"
        titledisplay.Labelratingamnt.Text = table_apps.Tables(tablename).Rows(index).Item("Rating").ToString
        titledisplay.Labelratingamnt.Text = titledisplay.Labelratingamnt.Text + " ratings cast"
        titledisplay.LinkLabelauthor.Text = table_apps.Tables(tablename).Rows(index).Item("Author")
        titledisplay.PictureBoxScr.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(index).Item("Pic"))
        titledisplay.LabelLicense.Text = table_apps.Tables(tablename).Rows(index).Item("License")
        titledisplay.LabelSize.Text = table_apps.Tables(tablename).Rows(index).Item("Cabsize")
        titledisplay.LabelPlatform.Text = table_apps.Tables(tablename).Rows(index).Item("Platform")

        titledisplay.rated = False
        titledisplay.Show()
        titledisplay.BringToFront()

        LabelLoading.Visible = False
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same as the slot 1 handler, for the row recorded in titlearray(5).
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.Tag = ""
        PanelMain.Visible = False
        LabelLoading.Visible = True
        Me.Update()
        Dim index As Integer = titlearray(5)
        titledisplay.rowno = index
        titledisplay.LabelTitle1.Text = table_apps.Tables(tablename).Rows(index).Item("Title") + " " + table_apps.Tables(tablename).Rows(index).Item("Version")
        titledisplay.LabelRating.Text = table_apps.Tables(tablename).Rows(index).Item("Actualrating")
        If Len(titledisplay.LabelRating.Text) > 1 Then
            titledisplay.LabelRating.Text = titledisplay.LabelRating.Text.Substring(0, 3)
        End If
        titledisplay.LabelRating.Text = titledisplay.LabelRating.Text + "/5"
        titledisplay.Labelratingamnt.Text = table_apps.Tables(tablename).Rows(index).Item("Rating").ToString
        titledisplay.Labelratingamnt.Text = titledisplay.Labelratingamnt.Text + " ratings cast"
        titledisplay.LinkLabelauthor.Text = table_apps.Tables(tablename).Rows(index).Item("Author")
        titledisplay.PictureBoxScr.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(index).Item("Pic"))
        titledisplay.LabelLicense.Text = table_apps.Tables(tablename).Rows(index).Item("License")
        titledisplay.LabelSize.Text = table_apps.Tables(tablename).Rows(index).Item("Cabsize")
        titledisplay.LabelPlatform.Text = table_apps.Tables(tablename).Rows(index).Item("Platform")

        titledisplay.rated = False
        titledisplay.Show()
        titledisplay.BringToFront()

        LabelLoading.Visible = False
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Goes back one page. It moves p_apps to the first row of the previous page and then fills the
    ''' five slots exactly as the forward handler does, so p_apps again ends just past the last row
    ''' shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' While the first page is on screen, p_apps is at most 5, so there is nothing before it.
        If p_apps <= 5 Then
            MessageBox.Show("No more")
        Else
            PanelMain.Visible = False
            LabelLoading.Visible = True
            Me.Update()
            ' A full page leaves p_apps on a multiple of 5, so stepping back two pages' worth
            ' reaches the previous page; for example, showing rows 5 to 9 leaves p_apps at 10,
            ' which becomes 0. A short last page is first rounded down to its own start and then
            ' stepped back once; for example, with 12 rows, showing rows 10 and 11 leaves p_apps
            ' at 12, which becomes 10 and then 5.
            If p_apps Mod 5 = 0 Then
                p_apps = p_apps - 10
            Else
                p_apps = p_apps - p_apps Mod 5
                p_apps = p_apps - 5
            End If
            ' Each slot is filled only if a row remains at p_apps. Otherwise all five controls of
            ' the slot are hidden, so a short page shows empty rows instead of stale data.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(1) = p_apps
                LabelApp1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                ' Stars are the total in "Ratingamnt" divided by the count in "Rating". A row with
                ' no ratings gets zero stars instead of dividing by zero.
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ' The Double quotient is rounded half to even when stored in the Integer. For
                    ' example, 17 / 4 = 4.25 gives 4, and 9 / 2 = 4.5 also gives 4.
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                ' Only values 0 to 5 pick an image. Any other result leaves the picture the slot
                ' showed before.
                If ratinglevel = 0 Then
                    PictureBoxrate1.Image = My.Resources.images.nonelightblue
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate1.Image = My.Resources.images.onelightblue
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate1.Image = My.Resources.images.twolightblue
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate1.Image = My.Resources.images.threelightblue
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate1.Image = My.Resources.images.fourlightblue
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate1.Image = My.Resources.images.fivelightblue
                End If

                LabelApp1.Visible = True
                PictureBoxrate1.Visible = True
                LabelDownload1.Visible = True
                PictureBox1.Visible = True
                PictureBoxTitle1.Visible = True
                ' p_apps moves only when a slot is filled. After the five slots it points just
                ' past the last row displayed, which both paging handlers rely on.
                p_apps = p_apps + 1
            Else
                LabelApp1.Visible = False
                PictureBoxrate1.Visible = False
                LabelDownload1.Visible = False
                PictureBox1.Visible = False
                PictureBoxTitle1.Visible = False
            End If
            ' Slot 2 uses the cornflower star images, matching its CornflowerBlue panel. Slots 1,
            ' 3 and 5 use the light blue set on LightSteelBlue panels.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(2) = p_apps
                LabelApp2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate2.Image = My.Resources.images.nonecornflower
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate2.Image = My.Resources.images.onecornflower
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate2.Image = My.Resources.images.twocornflower
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate2.Image = My.Resources.images.threecornflower
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate2.Image = My.Resources.images.fourcornflower
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate2.Image = My.Resources.images.fivecornflower
                End If
                LabelApp2.Visible = True
                PictureBoxrate2.Visible = True
                LabelDownload2.Visible = True
                PictureBox2.Visible = True
                PictureBoxTitle2.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp2.Visible = False
                PictureBoxrate2.Visible = False
                LabelDownload2.Visible = False
                PictureBox2.Visible = False
                PictureBoxTitle2.Visible = False
            End If

            ' Slot 3 follows the same fill-or-hide rule with the light blue star set.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(3) = p_apps
                LabelApp3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate3.Image = My.Resources.images.nonelightblue
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate3.Image = My.Resources.images.onelightblue
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate3.Image = My.Resources.images.twolightblue
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate3.Image = My.Resources.images.threelightblue
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate3.Image = My.Resources.images.fourlightblue
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate3.Image = My.Resources.images.fivelightblue
                End If
                LabelApp3.Visible = True
                PictureBoxrate3.Visible = True
                LabelDownload3.Visible = True
                PictureBox3.Visible = True
                PictureBoxTitle3.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp3.Visible = False
                PictureBoxrate3.Visible = False
                LabelDownload3.Visible = False
                PictureBox3.Visible = False
                PictureBoxTitle3.Visible = False
            End If

            ' Slot 4 follows the same fill-or-hide rule with the cornflower star set.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(4) = p_apps
                LabelApp4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate4.Image = My.Resources.images.nonecornflower
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate4.Image = My.Resources.images.onecornflower
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate4.Image = My.Resources.images.twocornflower
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate4.Image = My.Resources.images.threecornflower
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate4.Image = My.Resources.images.fourcornflower
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate4.Image = My.Resources.images.fivecornflower
                End If
                LabelApp4.Visible = True
                PictureBoxrate4.Visible = True
                LabelDownload4.Visible = True
                PictureBox4.Visible = True
                PictureBoxTitle4.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp4.Visible = False
                PictureBoxrate4.Visible = False
                LabelDownload4.Visible = False
                PictureBox4.Visible = False
                PictureBoxTitle4.Visible = False
            End If

            ' Slot 5 follows the same fill-or-hide rule with the light blue star set.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(5) = p_apps
                LabelApp5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate5.Image = My.Resources.images.nonelightblue
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate5.Image = My.Resources.images.onelightblue
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate5.Image = My.Resources.images.twolightblue
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate5.Image = My.Resources.images.threelightblue
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate5.Image = My.Resources.images.fourlightblue
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate5.Image = My.Resources.images.fivelightblue
                End If
                LabelApp5.Visible = True
                PictureBoxrate5.Visible = True
                LabelDownload5.Visible = True
                PictureBox5.Visible = True
                PictureBoxTitle5.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp5.Visible = False
                PictureBoxrate5.Visible = False
                LabelDownload5.Visible = False
                PictureBox5.Visible = False
                PictureBoxTitle5.Visible = False
            End If

            ' Puts the refilled list back in place of the loading message.
            PanelMain.Visible = True
            LabelLoading.Visible = False
            Me.Update()
        End If
    End Sub

    ''' <summary>
    ''' Shows the next five rows starting at p_apps, leaving p_apps just past the last one shown.
    ''' The sort handlers also call it directly after setting p_apps to 0 to draw the first page.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' When p_apps has reached the row count, the last page is already on screen and nothing is
        ' redrawn.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            PanelMain.Visible = False
            LabelLoading.Visible = True
            Me.Update()
            ' Slot 1 is always filled here, because the outer test already holds. Slots 2 to 5 may
            ' be hidden when fewer than five rows remain.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(1) = p_apps
                LabelApp1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                ' Each filled slot downloads its application picture through loadimage, so a page
                ' costs up to five fetches.
                PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate1.Image = My.Resources.images.nonelightblue
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate1.Image = My.Resources.images.onelightblue
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate1.Image = My.Resources.images.twolightblue
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate1.Image = My.Resources.images.threelightblue
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate1.Image = My.Resources.images.fourlightblue
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate1.Image = My.Resources.images.fivelightblue
                End If

                LabelApp1.Visible = True
                PictureBoxrate1.Visible = True
                LabelDownload1.Visible = True
                PictureBox1.Visible = True
                PictureBoxTitle1.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp1.Visible = False
                PictureBoxrate1.Visible = False
                LabelDownload1.Visible = False
                PictureBox1.Visible = False
                PictureBoxTitle1.Visible = False
            End If
            ' Slot 2 uses the cornflower star set. It is hidden if the table ran out after slot 1.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(2) = p_apps
                LabelApp2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate2.Image = My.Resources.images.nonecornflower
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate2.Image = My.Resources.images.onecornflower
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate2.Image = My.Resources.images.twocornflower
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate2.Image = My.Resources.images.threecornflower
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate2.Image = My.Resources.images.fourcornflower
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate2.Image = My.Resources.images.fivecornflower
                End If
                LabelApp2.Visible = True
                PictureBoxrate2.Visible = True
                LabelDownload2.Visible = True
                PictureBox2.Visible = True
                PictureBoxTitle2.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp2.Visible = False
                PictureBoxrate2.Visible = False
                LabelDownload2.Visible = False
                PictureBox2.Visible = False
                PictureBoxTitle2.Visible = False
            End If

            ' Slot 3 uses the light blue star set.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(3) = p_apps
                LabelApp3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate3.Image = My.Resources.images.nonelightblue
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate3.Image = My.Resources.images.onelightblue
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate3.Image = My.Resources.images.twolightblue
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate3.Image = My.Resources.images.threelightblue
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate3.Image = My.Resources.images.fourlightblue
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate3.Image = My.Resources.images.fivelightblue
                End If
                LabelApp3.Visible = True
                PictureBoxrate3.Visible = True
                LabelDownload3.Visible = True
                PictureBox3.Visible = True
                PictureBoxTitle3.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp3.Visible = False
                PictureBoxrate3.Visible = False
                LabelDownload3.Visible = False
                PictureBox3.Visible = False
                PictureBoxTitle3.Visible = False
            End If

            ' Slot 4 uses the cornflower star set.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(4) = p_apps
                LabelApp4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate4.Image = My.Resources.images.nonecornflower
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate4.Image = My.Resources.images.onecornflower
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate4.Image = My.Resources.images.twocornflower
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate4.Image = My.Resources.images.threecornflower
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate4.Image = My.Resources.images.fourcornflower
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate4.Image = My.Resources.images.fivecornflower
                End If
                LabelApp4.Visible = True
                PictureBoxrate4.Visible = True
                LabelDownload4.Visible = True
                PictureBox4.Visible = True
                PictureBoxTitle4.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp4.Visible = False
                PictureBoxrate4.Visible = False
                LabelDownload4.Visible = False
                PictureBox4.Visible = False
                PictureBoxTitle4.Visible = False
            End If

            ' Slot 5 uses the light blue star set. After it, p_apps is at most the row count.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(5) = p_apps
                LabelApp5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                LabelDownload5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                Dim ratingcount As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
                Dim ratinglevel As Integer = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
                If ratingcount > 0 Then
                    ratinglevel = ratinglevel / ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then
                    PictureBoxrate5.Image = My.Resources.images.nonelightblue
                End If
                If ratinglevel = 1 Then
                    PictureBoxrate5.Image = My.Resources.images.onelightblue
                End If
                If ratinglevel = 2 Then
                    PictureBoxrate5.Image = My.Resources.images.twolightblue
                End If
                If ratinglevel = 3 Then
                    PictureBoxrate5.Image = My.Resources.images.threelightblue
                End If
                If ratinglevel = 4 Then
                    PictureBoxrate5.Image = My.Resources.images.fourlightblue
                End If
                If ratinglevel = 5 Then
                    PictureBoxrate5.Image = My.Resources.images.fivelightblue
                End If
                LabelApp5.Visible = True
                PictureBoxrate5.Visible = True
                LabelDownload5.Visible = True
                PictureBox5.Visible = True
                PictureBoxTitle5.Visible = True
                p_apps = p_apps + 1
            Else
                LabelApp5.Visible = False
                PictureBoxrate5.Visible = False
                LabelDownload5.Visible = False
                PictureBox5.Visible = False
                PictureBoxTitle5.Visible = False
            End If

            PanelMain.Visible = True
            LabelLoading.Visible = False
            Me.Update()
        Else
            MessageBox.Show("No more")
        End If
    End Sub

    ''' <summary>
    ''' Switches to the categories form and hides this one. The tags pass the advert flag along, so
    ''' only the visible form rotates adverts.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Tag = ""
        cats.Show()
        cats.BringToFront()
        Me.Hide()
        ' Setting the flag on cats lets that form's own advert timer run while this one's stays
        ' idle.
        cats.Tag = "TRUE"
    End Sub

    ''' <summary>
    ''' Sorts the table by "Downloads", highest first, with a bubble sort done directly on the
    ''' table's rows. It then shows the first page. Because the table itself is reordered, later
    ''' paging and the row indexes in titlearray follow the new order.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        LabelLoading.Text = "Sorting ..."
        LabelLoading.Visible = True
        PanelMain.Visible = False
        Me.Update()
        ' A scratch row is appended to hold one row's values during each swap. It sits at the end
        ' so it stays outside the sorted range.
        table_apps.Tables(tablename).Rows.Add()
        Dim temprow As Integer = table_apps.Tables(tablename).Rows.Count - 1
        Dim swapped As Boolean
        Do
            swapped = False
            ' With n real rows the count is n + 1, so x runs from 0 to n - 2 and compares every
            ' adjacent pair of real rows, never touching the scratch row.
            For x As Integer = 0 To table_apps.Tables(tablename).Rows.Count - 3
                ' Swaps when the left row has fewer downloads, which sorts in descending order.
                ' For example, 3, 7, 5 becomes 7, 3, 5 and then 7, 5, 3 in the first pass, and the
                ' second pass makes no swap, which ends the loop.
                If table_apps.Tables(tablename).Rows(x).Item("Downloads") < table_apps.Tables(tablename).Rows(x + 1).Item("Downloads") Then
                    ' Row values are swapped by copying ItemArray through the scratch row, because
                    ' DataRow objects cannot simply be exchanged in the collection.
                    table_apps.Tables(tablename).Rows(temprow).ItemArray = table_apps.Tables(tablename).Rows(x).ItemArray
                    table_apps.Tables(tablename).Rows(x).ItemArray = table_apps.Tables(tablename).Rows(x + 1).ItemArray
                    table_apps.Tables(tablename).Rows(x + 1).ItemArray = table_apps.Tables(tablename).Rows(temprow).ItemArray
                    swapped = True
                End If
            Next
        Loop Until swapped = False
        ' The scratch row was added and never accepted, so Delete removes it from the table
        ' instead of leaving a deleted marker. The row count is restored.
        table_apps.Tables(tablename).Rows(temprow).Delete()
        LabelLoading.Visible = False
        LabelLoading.Text = "Loading ..."

        Me.Update()
        ' Starts paging again from the first row of the new order.
        p_apps = 0
        ' Reuses the forward handler to fill the five slots. It passes Nothing because that
        ' handler ignores its arguments.
        MenuItem2_Click(Nothing, Nothing)
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same bubble sort as the popularity sort, but descending by "Actualrating", the average shown
    ''' on the detail form.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        LabelLoading.Text = "Sorting ..."
        LabelLoading.Visible = True
        PanelMain.Visible = False
        Me.Update()
        table_apps.Tables(tablename).Rows.Add()
        Dim temprow As Integer = table_apps.Tables(tablename).Rows.Count - 1
        Dim swapped As Boolean
        Do
            swapped = False
            For x As Integer = 0 To table_apps.Tables(tablename).Rows.Count - 3
                ' The comparison is made on the column values as returned by the table, so the
                ' result follows that column's data type.
                If table_apps.Tables(tablename).Rows(x).Item("Actualrating") < table_apps.Tables(tablename).Rows(x + 1).Item("Actualrating") Then
                    table_apps.Tables(tablename).Rows(temprow).ItemArray = table_apps.Tables(tablename).Rows(x).ItemArray
                    table_apps.Tables(tablename).Rows(x).ItemArray = table_apps.Tables(tablename).Rows(x + 1).ItemArray
                    table_apps.Tables(tablename).Rows(x + 1).ItemArray = table_apps.Tables(tablename).Rows(temprow).ItemArray
                    swapped = True
                End If
            Next
        Loop Until swapped = False
        table_apps.Tables(tablename).Rows(temprow).Delete()
        LabelLoading.Visible = False
        LabelLoading.Text = "Loading ..."
        Me.Update()
        p_apps = 0
        MenuItem2_Click(Nothing, Nothing)
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same bubble sort, descending by "Subdate", so the newest rows come first.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        LabelLoading.Text = "Sorting ..."
        LabelLoading.Visible = True
        PanelMain.Visible = False
        Me.Update()
        table_apps.Tables(tablename).Rows.Add()
        Dim temprow As Integer = table_apps.Tables(tablename).Rows.Count - 1
        Dim swapped As Boolean
        Do
            swapped = False
            For x As Integer = 0 To table_apps.Tables(tablename).Rows.Count - 3
                If table_apps.Tables(tablename).Rows(x).Item("Subdate") < table_apps.Tables(tablename).Rows(x + 1).Item("Subdate") Then
                    table_apps.Tables(tablename).Rows(temprow).ItemArray = table_apps.Tables(tablename).Rows(x).ItemArray
                    table_apps.Tables(tablename).Rows(x).ItemArray = table_apps.Tables(tablename).Rows(x + 1).ItemArray
                    table_apps.Tables(tablename).Rows(x + 1).ItemArray = table_apps.Tables(tablename).Rows(temprow).ItemArray
                    swapped = True
                End If
            Next
        Loop Until swapped = False
        table_apps.Tables(tablename).Rows(temprow).Delete()
        LabelLoading.Visible = False
        LabelLoading.Text = "Loading ..."
        Me.Update()
        p_apps = 0
        MenuItem2_Click(Nothing, Nothing)
        PanelMain.Visible = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same bubble sort, but ascending by "Subdate", so the oldest rows come first.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        LabelLoading.Text = "Sorting ..."
        LabelLoading.Visible = True
        PanelMain.Visible = False
        Me.Update()
        table_apps.Tables(tablename).Rows.Add()
        Dim temprow As Integer = table_apps.Tables(tablename).Rows.Count - 1
        Dim swapped As Boolean
        Do
            swapped = False
            For x As Integer = 0 To table_apps.Tables(tablename).Rows.Count - 3
                ' Greater-than here is the only difference from the "Latest" sort.
                If table_apps.Tables(tablename).Rows(x).Item("Subdate") > table_apps.Tables(tablename).Rows(x + 1).Item("Subdate") Then
                    table_apps.Tables(tablename).Rows(temprow).ItemArray = table_apps.Tables(tablename).Rows(x).ItemArray
                    table_apps.Tables(tablename).Rows(x).ItemArray = table_apps.Tables(tablename).Rows(x + 1).ItemArray
                    table_apps.Tables(tablename).Rows(x + 1).ItemArray = table_apps.Tables(tablename).Rows(temprow).ItemArray
                    swapped = True
                End If
            Next
        Loop Until swapped = False
        table_apps.Tables(tablename).Rows(temprow).Delete()
        LabelLoading.Visible = False
        LabelLoading.Text = "Loading ..."
        Me.Update()
        p_apps = 0
        MenuItem2_Click(Nothing, Nothing)
        PanelMain.Visible = True
        Me.Update()
    End Sub


    ''' <summary>
    ''' Loads the current advert page and shows it in the browser strip, then advances adno. The
    ''' page is read as text and assigned to DocumentText rather than navigated to.
    ''' </summary>
    Sub showad()
        Dim page As String = ""
        ' The advert address is built from urlhead, the "options/add" path, the advert number and
        ' ".htm".
        page = readpage(urlhead + "options/add" + adno.ToString + ".htm")
        WebBrowser1.DocumentText = page
        WebBrowser1.Update()
        ' Cycles through the adverts. For example, with adsno = 3 the pages shown are 1, 2, 3, 1,
        ' 2, and so on.
        adno = adno + 1
        If adno > adsno Then
            adno = 1
        End If
    End Sub

    ''' <summary>
    ''' Runs on each TimerAds tick, every 2000 ms in the designer settings. It counts down and loads
    ''' a new advert when the count reaches zero.
    ''' </summary>
    Private Sub TimerAds_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAds.Tick
        If countdown = 0 Then
            ' Adverts load only while this form is flagged active. While it is not, countdown
            ' stays at 0, so an advert loads on the first tick after the flag returns.
            If Me.Tag = "TRUE" Then
                showad()
                countdown = adtime
            End If
        Else
            countdown = countdown - 1
        End If
    End Sub
    ''' <summary>
    ''' Slides PanelMain left by its full width in eight steps, repainting after each step to
    ''' animate it. For a width of 240 the step is 30, and x takes 1, 31, and so on up to 211, which
    ''' is eight moves totalling 240.
    ''' </summary>
    Sub scrollpanel()
        For x As Double = 1 To PanelMain.Width Step PanelMain.Width / 8
            PanelMain.Left = PanelMain.Left - PanelMain.Width / 8
            Me.Update()
        Next
    End Sub
    ''' <summary>
    ''' Mirror of scrollpanel. It slides PanelMain right by its full width in the same eight steps.
    ''' </summary>
    Sub scrollpanelright()
        For x As Double = 1 To PanelMain.Width Step PanelMain.Width / 8
            PanelMain.Left = PanelMain.Left + PanelMain.Width / 8
            Me.Update()
        Next
    End Sub

    ''' <summary>
    ''' Toggles the advert strip between almost full screen and its normal seventh of the form. The
    ''' button's own text records which state is current.
    ''' </summary>
    Private Sub ButtonMaxAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaxAD.Click
        If ButtonMaxAD.Text = "Maximize AD" Then
            ' While the advert is enlarged, the menu and the advert rotation are disabled, so the
            ' enlarged advert cannot be replaced or covered.
            MenuItem1.Enabled = False
            MenuItem2.Enabled = False
            MenuItem3.Enabled = False
            MenuItem4.Enabled = False
            TimerAds.Enabled = False
            ' The strip takes everything but the button's height, and the button moves to the
            ' bottom edge. PanelMain is left in place underneath.
            WebBrowser1.Height = Me.ClientSize.Height - ButtonMaxAD.Height
            ButtonMaxAD.Top = WebBrowser1.Height
            ButtonMaxAD.Text = "Minimize AD"
            Me.Update()
            ' Returning here is required. The text has just changed to "Minimize AD", so the next
            ' test would otherwise undo the enlargement in the same click.
            Return
        End If
        If ButtonMaxAD.Text = "Minimize AD" Then
            MenuItem1.Enabled = True
            MenuItem2.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            TimerAds.Enabled = True
            ' Restores the same height the load handler gives the strip and moves the button back
            ' under it, so the layout again matches PanelMain's top.
            WebBrowser1.Height = Me.ClientSize.Height / 7
            ButtonMaxAD.Top = WebBrowser1.Height
            ButtonMaxAD.Text = "Maximize AD"
            Me.Update()
            Return
        End If
    End Sub


End Class
