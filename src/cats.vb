Partial Public Class cats
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the form at run time from its current size, so the rows fit the screen rather than
    ''' depending on design-time positions. The order matters. PanelMain must be sized first,
    ''' because every row's width and the shared row height come from it. Each row's height must be
    ''' set before its picture and label are centred inside it.
    ''' </summary>
    Private Sub cats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PanelMain.Width = Me.ClientSize.Width
        PanelMain.Height = Me.ClientSize.Height

        PanelMain.Top = 0
        PanelMain.Left = 0

        ' The width is copied before the panel is reparented. Once Parent is PanelMain, the Left
        ' and Top values set below are measured from PanelMain, not from the form.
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

        Panel6.Width = PanelMain.Width
        Panel6.Parent = PanelMain

        Dim height_cats As Integer

        ' The / operator gives a Double, which is rounded to the nearest whole number (ties to
        ' even) when stored. For a 268-pixel panel, 268 / 6 = 44.67 becomes 45, so the six rows
        ' total 270 and the last row runs 2 pixels past the bottom. For a 266-pixel panel, 44.33
        ' becomes 44, leaving 2 pixels empty below Panel6.
        height_cats = PanelMain.Height / 6

        Panel1.Left = 0
        Panel1.Top = 0
        Panel1.Height = height_cats

        Panel2.Left = 0
        ' Each row starts where the one above it ends, so the rows touch with no gap and no
        ' overlap.
        Panel2.Top = Panel1.Top + height_cats
        Panel2.Height = height_cats

        Panel3.Left = 0
        Panel3.Top = Panel2.Top + height_cats
        Panel3.Height = height_cats

        Panel4.Left = 0
        Panel4.Top = Panel3.Top + height_cats
        Panel4.Height = height_cats

        Panel5.Left = 0
        Panel5.Top = Panel4.Top + height_cats
        Panel5.Height = height_cats

        Panel6.Left = 0
        Panel6.Top = Panel5.Top + height_cats
        Panel6.Height = height_cats

        ' Each picture is a square half the height of its row, placed 5 pixels in from the right
        ' edge and centred vertically. For a 240 by 45 row, 45 / 2 = 22.5 rounds to 22, Left is
        ' 240 - 5 - 22 = 213, and Top is (45 - 22) / 2 = 11.5, which rounds to 12.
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

        PictureBox6.Height = Panel6.Height / 2
        PictureBox6.Width = PictureBox6.Height
        PictureBox6.Left = Panel6.Width - 5 - PictureBox6.Width
        PictureBox6.Top = (Panel6.Height - PictureBox6.Height) / 2
        PictureBox6.Parent = Panel6

        ' Each category label sits 5 pixels in from the row's left edge (Panel.Left is 0 here) and
        ' is 40 pixels narrower than the row. It is centred vertically using its own current height.
        Labelcat1.Left = Panel1.Left + 5
        Labelcat1.Width = Panel1.Width - 40
        Labelcat1.Top = (Panel1.Height - Labelcat1.Height) / 2
        Labelcat1.Parent = Panel1

        Labelcat2.Left = Panel2.Left + 5
        Labelcat2.Width = Panel2.Width - 40
        Labelcat2.Top = (Panel2.Height - Labelcat2.Height) / 2
        Labelcat2.Parent = Panel2

        Labelcat3.Left = Panel3.Left + 5
        Labelcat3.Width = Panel3.Width - 40
        Labelcat3.Top = (Panel3.Height - Labelcat3.Height) / 2
        Labelcat3.Parent = Panel3

        Labelcat4.Left = Panel4.Left + 5
        Labelcat4.Width = Panel4.Width - 40
        Labelcat4.Top = (Panel4.Height - Labelcat4.Height) / 2
        Labelcat4.Parent = Panel4

        Labelcat5.Left = Panel5.Left + 5
        Labelcat5.Width = Panel5.Width - 40
        Labelcat5.Top = (Panel5.Height - Labelcat5.Height) / 2
        Labelcat5.Parent = Panel5


        Labelcat6.Left = Panel6.Left + 5
        Labelcat6.Width = Panel6.Width - 40
        Labelcat6.Top = (Panel6.Height - Labelcat6.Height) / 2
        Labelcat6.Parent = Panel6

        ' LabelLoading is centred on the whole form. Its parent is the form itself rather than
        ' PanelMain, so it stays visible while PanelMain is hidden during a load.
        LabelLoading.Left = (Me.ClientSize.Width - LabelLoading.Width) / 2
        LabelLoading.Top = (Me.ClientSize.Height - LabelLoading.Height) / 2
        LabelLoading.Parent = Me
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        close_cabxpress()

        Application.Exit()

    End Sub

    ''' <summary>
    ''' Loads the first category and fills the five slots of the titles form. First the list is
    ''' hidden and the menus are disabled. Me.Update then forces a repaint, so the loading label is
    ''' drawn before fill_apps and the image loads run inside this handler. Rows are used in order
    ''' through the shared index p_apps.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False
        MenuItem3.Enabled = False
        MenuItem4.Enabled = False
        PanelMain.Visible = False
        LabelLoading.Visible = True
        Me.Update()

        ' tablename is shared state. It is set here before fill_apps runs, and the same name is
        ' used below to read table_apps.Tables.
        tablename = Labelcat1.Text

        ' Only a table that already exists is cleared. This removes rows left from an earlier tap
        ' of this category, so they are not mixed with the newly fetched rows. On the first tap
        ' the table may not exist yet.
        If table_apps.Tables.Contains(tablename) = True Then
            table_apps.Tables(tablename).Clear()
        End If
        ' If fill_apps returns False, the handler puts the panel, loading label and menus back and
        ' exits, before titles is filled or shown.
        If fill_apps(tablename) = False Then
            PanelMain.Left = 0
            PanelMain.Visible = True
            LabelLoading.Visible = False
            MenuItem1.Enabled = True
            MenuItem2.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            Me.Update()
            Exit Sub
        End If


        Me.Tag = ""

        ' p_apps is the index of the next unused row. It only moves forward when a slot is filled,
        ' so the five blocks below take rows 0, 1, 2 and so on, in order.
        p_apps = 0

        ' Slot 1 is filled only if at least one row exists. With three rows, slots 1 to 3 take
        ' rows 0 to 2, p_apps ends at 3, and slots 4 and 5 are hidden. With zero rows, every slot
        ' is hidden.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            Dim ratingcount As Integer
            Dim ratingamnt As Integer
            ' titlearray(n) records which row index slot n is showing.
            titlearray(1) = p_apps
            ' The row's column values are joined with +, so the label reads as the title, a space,
            ' then the version.
            titles.LabelApp1.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
            titles.LabelDownload1.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"

            ' The picture comes from loadimage, called with urlhead followed by the row's Pic
            ' value. This call is made once for each filled slot.
            titles.PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

            ratingcount = table_apps.Tables(tablename).Rows(p_apps)("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt")
            ' Ratingamnt is divided by Rating to give a whole-star average, which is rounded to
            ' nearest (ties to even) when stored back into the Integer. For Ratingamnt 14 and
            ' Rating 4, 14 / 4 = 3.5 becomes 4. For 9 and 2, 4.5 also becomes 4. If Rating is zero
            ' or less, the division is skipped and the result is zero stars.
            If ratingcount > 0 Then
                ratingamnt = (ratingamnt / ratingcount)
            Else
                ratingamnt = 0
            End If

            ' One of the six images is picked for averages 0 to 5. Any other value matches no
            ' branch and leaves whatever image the box already had. Odd-numbered slots use the
            ' lightblue set and even-numbered slots use the cornflower set.
            If ratingamnt = 0 Then
                titles.PictureBoxrate1.Image = My.Resources.images.nonelightblue
            End If

            If ratingamnt = 1 Then
                titles.PictureBoxrate1.Image = My.Resources.images.onelightblue
            End If

            If ratingamnt = 2 Then
                titles.PictureBoxrate1.Image = My.Resources.images.twolightblue
            End If

            If ratingamnt = 3 Then
                titles.PictureBoxrate1.Image = My.Resources.images.threelightblue
            End If


            If ratingamnt = 4 Then
                titles.PictureBoxrate1.Image = My.Resources.images.fourlightblue
            End If

            If ratingamnt = 5 Then
                titles.PictureBoxrate1.Image = My.Resources.images.fivelightblue
            End If
            ' All five controls of the slot are shown together, so a slot hidden by an earlier
            ' load is never left half visible.
            titles.LabelApp1.Visible = True
            titles.PictureBoxrate1.Visible = True
            titles.PictureBox1.Visible = True
            titles.LabelDownload1.Visible = True
            titles.PictureBoxTitle1.Visible = True
            p_apps += 1

        Else
            ' Hidden because there is no row for this slot. Text and images from an earlier load
            ' stay in these controls but are not shown.
            titles.LabelApp1.Visible = False
            titles.PictureBoxrate1.Visible = False
            titles.PictureBox1.Visible = False
            titles.LabelDownload1.Visible = False
            titles.PictureBoxTitle1.Visible = False
        End If
        ' Slot 2 follows the same steps as slot 1, using the row at p_apps. It is filled only if
        ' slot 1 used a row and another row remains.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            Dim ratingcount As Integer
            Dim ratingamnt As Integer
            titlearray(2) = p_apps
            titles.LabelApp2.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
            titles.LabelDownload2.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"

            titles.PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

            ratingcount = table_apps.Tables(tablename).Rows(p_apps)("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = (ratingamnt / ratingcount)
            Else
                ratingamnt = 0
            End If

            ' Even-numbered slot, so the cornflower images are used.
            If ratingamnt = 0 Then
                titles.PictureBoxrate2.Image = My.Resources.images.nonecornflower
            End If

            If ratingamnt = 1 Then
                titles.PictureBoxrate2.Image = My.Resources.images.onecornflower
            End If

            If ratingamnt = 2 Then
                titles.PictureBoxrate2.Image = My.Resources.images.twocornflower
            End If

            If ratingamnt = 3 Then
                titles.PictureBoxrate2.Image = My.Resources.images.threecornflower
            End If


            If ratingamnt = 4 Then
                titles.PictureBoxrate2.Image = My.Resources.images.fourcornflower
            End If

            If ratingamnt = 5 Then
                titles.PictureBoxrate2.Image = My.Resources.images.fivecornflower
            End If
            titles.LabelApp2.Visible = True
            titles.PictureBoxrate2.Visible = True
            titles.PictureBox2.Visible = True
            titles.LabelDownload2.Visible = True
            titles.PictureBoxTitle2.Visible = True
            p_apps += 1

        Else
            titles.LabelApp2.Visible = False
            titles.PictureBoxrate2.Visible = False
            titles.PictureBox2.Visible = False
            titles.LabelDownload2.Visible = False
            titles.PictureBoxTitle2.Visible = False
        End If
        ' Slot 3 uses the lightblue images, like slot 1.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            Dim ratingcount As Integer
            Dim ratingamnt As Integer
            titlearray(3) = p_apps
            titles.LabelApp3.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
            titles.LabelDownload3.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"

            titles.PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

            ratingcount = table_apps.Tables(tablename).Rows(p_apps)("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = (ratingamnt / ratingcount)
            Else
                ratingamnt = 0
            End If

            If ratingamnt = 0 Then
                titles.PictureBoxrate3.Image = My.Resources.images.nonelightblue
            End If

            If ratingamnt = 1 Then
                titles.PictureBoxrate3.Image = My.Resources.images.onelightblue
            End If

            If ratingamnt = 2 Then
                titles.PictureBoxrate3.Image = My.Resources.images.twolightblue
            End If

            If ratingamnt = 3 Then
                titles.PictureBoxrate3.Image = My.Resources.images.threelightblue
            End If

            If ratingamnt = 4 Then
                titles.PictureBoxrate3.Image = My.Resources.images.fourlightblue
            End If

            If ratingamnt = 5 Then
                titles.PictureBoxrate3.Image = My.Resources.images.fivelightblue
            End If
            titles.LabelApp3.Visible = True
            titles.PictureBoxrate3.Visible = True
            titles.PictureBox3.Visible = True
            titles.LabelDownload3.Visible = True
            titles.PictureBoxTitle3.Visible = True
            p_apps += 1

        Else
            titles.LabelApp3.Visible = False
            titles.PictureBoxrate3.Visible = False
            titles.PictureBox3.Visible = False
            titles.LabelDownload3.Visible = False
            titles.PictureBoxTitle3.Visible = False
        End If

        ' Slot 4 uses the cornflower images, like slot 2.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            Dim ratingcount As Integer
            Dim ratingamnt As Integer
            titlearray(4) = p_apps
            titles.LabelApp4.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
            titles.LabelDownload4.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"

            titles.PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))


            ratingcount = table_apps.Tables(tablename).Rows(p_apps)("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = (ratingamnt / ratingcount)
            Else
                ratingamnt = 0
            End If

            If ratingamnt = 0 Then
                titles.PictureBoxrate4.Image = My.Resources.images.nonecornflower
            End If

            If ratingamnt = 1 Then
                titles.PictureBoxrate4.Image = My.Resources.images.onecornflower
            End If

            If ratingamnt = 2 Then
                titles.PictureBoxrate4.Image = My.Resources.images.twocornflower
            End If

            If ratingamnt = 3 Then
                titles.PictureBoxrate4.Image = My.Resources.images.threecornflower
            End If


            If ratingamnt = 4 Then
                titles.PictureBoxrate4.Image = My.Resources.images.fourcornflower
            End If

            If ratingamnt = 5 Then
                titles.PictureBoxrate4.Image = My.Resources.images.fivecornflower
            End If

            titles.LabelApp4.Visible = True
            titles.PictureBoxrate4.Visible = True
            titles.LabelDownload4.Visible = True
            titles.PictureBox4.Visible = True
            titles.PictureBoxTitle4.Visible = True
            p_apps += 1

        Else
            titles.LabelApp4.Visible = False
            titles.PictureBoxrate4.Visible = False
            titles.LabelDownload4.Visible = False
            titles.PictureBox4.Visible = False
            titles.PictureBoxTitle4.Visible = False
        End If

        ' Slot 5 is the last one. Rows after the fifth are not shown by this handler, and p_apps
        ' is left pointing at the sixth row.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            Dim ratingcount As Integer
            Dim ratingamnt As Integer
            titlearray(5) = p_apps
            titles.LabelApp5.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
            titles.LabelDownload5.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"

            titles.PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

            ratingcount = table_apps.Tables(tablename).Rows(p_apps)("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = (ratingamnt / ratingcount)
            Else
                ratingamnt = 0
            End If
            If ratingamnt = 0 Then
                titles.PictureBoxrate5.Image = My.Resources.images.nonelightblue
            End If

            If ratingamnt = 1 Then
                titles.PictureBoxrate5.Image = My.Resources.images.onelightblue
            End If

            If ratingamnt = 2 Then
                titles.PictureBoxrate5.Image = My.Resources.images.twolightblue
            End If


            If ratingamnt = 3 Then
                titles.PictureBoxrate5.Image = My.Resources.images.threelightblue
            End If


            If ratingamnt = 4 Then
                titles.PictureBoxrate5.Image = My.Resources.images.fourlightblue
            End If


            If ratingamnt = 5 Then
                titles.PictureBoxrate5.Image = My.Resources.images.fivelightblue
            End If

            titles.LabelApp5.Visible = True
            titles.PictureBoxrate5.Visible = True
            titles.LabelDownload5.Visible = True
            titles.PictureBox5.Visible = True
            titles.PictureBoxTitle5.Visible = True
            p_apps += 1

        Else
            titles.LabelApp5.Visible = False
            titles.PictureBoxrate5.Visible = False
            titles.LabelDownload5.Visible = False
            titles.PictureBox5.Visible = False
            titles.PictureBoxTitle5.Visible = False
        End If
        ' titles is shown and brought to the front only after every slot has been filled, so it
        ' appears complete.
        titles.Show()
        titles.BringToFront()
        PanelMain.Left = 0
        titles.Tag = "TRUE"
        ' Restores the category list and the menus so they are ready when the user comes back to
        ' this form, then repaints.
        PanelMain.Visible = True
        LabelLoading.Visible = False
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True
        MenuItem3.Enabled = True
        MenuItem4.Enabled = True
        Me.Update()
    End Sub

End Class
