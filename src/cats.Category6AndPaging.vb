Partial Public Class cats
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the applications of the category in slot six and fills up to five slots of the titles
    ''' form, starting at row 0. Everything runs on the UI thread, so the screen is first switched
    ''' to the loading notice and repainted. It is switched back on both the failure path and the
    ''' success path.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False
        MenuItem3.Enabled = False
        MenuItem4.Enabled = False
        PanelMain.Visible = False
        LabelLoading.Visible = True
        ' Update paints the hidden panel and the visible notice now; without it nothing would
        ' repaint until the fetch below had returned.
        Me.Update()
        ' tablename is shared state: the category text names the DataTable inside table_apps, and
        ' every lookup below uses that same name.
        tablename = Labelcat6.Text
        ' A category opened before already has its table, and emptying it here means the rows read
        ' below come only from this fill, not from an earlier visit.
        If table_apps.Tables.Contains(tablename) = True Then
            table_apps.Tables(tablename).Clear()
        End If

        ' On failure the screen is put back as it was before the click and titles is not shown, so
        ' the category page stays usable.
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

        ' p_apps is the index of the next application row to show. Starting at 0 gives the first
        ' rows, and each filled slot advances it by one.
        p_apps = 0

        Me.Tag = ""
        Dim stars, rating As Integer
        ' Each of the five blocks below repeats one pattern for slot n. If a row is left, it
        ' records the row index in titlearray(n), shows the title, version, download count and
        ' picture, picks a rating image and shows the slot's controls; otherwise it hides them.
        ' With three rows, slots 1–3 show rows 0–2 and slots 4–5 are hidden.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            ' Records which table row slot 1 is showing.
            titlearray(1) = p_apps
            titles.LabelApp1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
            ' The Pic column is appended to urlhead before loadimage is called, adding one more
            ' call per visible slot before titles is shown.
            titles.PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))

            ' Rating and Ratingamnt are read into Integers, and Ratingamnt divided by Rating gives
            ' the star count. The / result is a Double, rounded to the nearest whole number
            ' (halves to even) when stored back: 14 / 4 = 3.5 gives 4, and 10 / 4 = 2.5 gives 2.
            rating = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            stars = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            ' A Rating of zero or less skips the division, so an unrated row never divides by zero
            ' and gets the empty-star image.
            If rating > 0 Then
                rating = stars / rating
            Else
                rating = 0
            End If

            ' Only results 0 to 5 pick an image; any other number leaves the picture box with
            ' whatever image it already held. Odd slots use the lightblue images and even slots
            ' the cornflower images.
            If rating = 0 Then
                titles.PictureBoxrate1.Image = My.Resources.images.nonelightblue
            End If
            If rating = 1 Then
                titles.PictureBoxrate1.Image = My.Resources.images.onelightblue
            End If
            If rating = 2 Then
                titles.PictureBoxrate1.Image = My.Resources.images.twolightblue
            End If
            If rating = 3 Then
                titles.PictureBoxrate1.Image = My.Resources.images.threelightblue
            End If
            If rating = 4 Then
                titles.PictureBoxrate1.Image = My.Resources.images.fourlightblue
            End If
            If rating = 5 Then
                titles.PictureBoxrate1.Image = My.Resources.images.fivelightblue
            End If

            titles.LabelApp1.Visible = True
            titles.PictureBoxrate1.Visible = True
            titles.LabelDownload1.Visible = True
            titles.PictureBox1.Visible = True
            titles.PictureBoxTitle1.Visible = True
            ' The index advances only after a row is used, so the next block tests the following
            ' row.
            p_apps = p_apps + 1
        Else
            titles.LabelApp1.Visible = False
            titles.PictureBoxrate1.Visible = False
            titles.LabelDownload1.Visible = False
            titles.PictureBox1.Visible = False
            titles.PictureBoxTitle1.Visible = False
        End If

        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(2) = p_apps
            titles.LabelApp2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
            titles.PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))

            rating = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            stars = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If rating > 0 Then
                rating = stars / rating
            Else
                rating = 0
            End If

            If rating = 0 Then
                titles.PictureBoxrate2.Image = My.Resources.images.nonecornflower
            End If
            If rating = 1 Then
                titles.PictureBoxrate2.Image = My.Resources.images.onecornflower
            End If
            If rating = 2 Then
                titles.PictureBoxrate2.Image = My.Resources.images.twocornflower
            End If
            If rating = 3 Then
                titles.PictureBoxrate2.Image = My.Resources.images.threecornflower
            End If
            If rating = 4 Then
                titles.PictureBoxrate2.Image = My.Resources.images.fourcornflower
            End If
            If rating = 5 Then
                titles.PictureBoxrate2.Image = My.Resources.images.fivecornflower
            End If

            titles.LabelApp2.Visible = True
            titles.PictureBoxrate2.Visible = True
            titles.LabelDownload2.Visible = True
            titles.PictureBox2.Visible = True
            titles.PictureBoxTitle2.Visible = True
            p_apps = p_apps + 1
        Else
            titles.LabelApp2.Visible = False
            titles.PictureBoxrate2.Visible = False
            titles.LabelDownload2.Visible = False
            titles.PictureBox2.Visible = False
            titles.PictureBoxTitle2.Visible = False
        End If

        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(3) = p_apps
            titles.LabelApp3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
            titles.PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))

            rating = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            stars = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If rating > 0 Then
                rating = stars / rating
            Else
                rating = 0
            End If

            If rating = 0 Then
                titles.PictureBoxrate3.Image = My.Resources.images.nonelightblue
            End If
            If rating = 1 Then
                titles.PictureBoxrate3.Image = My.Resources.images.onelightblue
            End If
            If rating = 2 Then
                titles.PictureBoxrate3.Image = My.Resources.images.twolightblue
            End If
            If rating = 3 Then
                titles.PictureBoxrate3.Image = My.Resources.images.threelightblue
            End If
            If rating = 4 Then
                titles.PictureBoxrate3.Image = My.Resources.images.fourlightblue
            End If
            If rating = 5 Then
                titles.PictureBoxrate3.Image = My.Resources.images.fivelightblue
            End If

            titles.LabelApp3.Visible = True
            titles.PictureBoxrate3.Visible = True
            titles.LabelDownload3.Visible = True
            titles.PictureBox3.Visible = True
            titles.PictureBoxTitle3.Visible = True
            p_apps = p_apps + 1
        Else
            titles.LabelApp3.Visible = False
            titles.PictureBoxrate3.Visible = False
            titles.LabelDownload3.Visible = False
            titles.PictureBox3.Visible = False
            titles.PictureBoxTitle3.Visible = False
        End If

        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(4) = p_apps
            titles.LabelApp4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
            titles.PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))

            rating = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            stars = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If rating > 0 Then
                rating = stars / rating
            Else
                rating = 0
            End If

            If rating = 0 Then
                titles.PictureBoxrate4.Image = My.Resources.images.nonecornflower
            End If
            If rating = 1 Then
                titles.PictureBoxrate4.Image = My.Resources.images.onecornflower
            End If
            If rating = 2 Then
                titles.PictureBoxrate4.Image = My.Resources.images.twocornflower
            End If
            If rating = 3 Then
                titles.PictureBoxrate4.Image = My.Resources.images.threecornflower
            End If
            If rating = 4 Then
                titles.PictureBoxrate4.Image = My.Resources.images.fourcornflower
            End If
            If rating = 5 Then
                titles.PictureBoxrate4.Image = My.Resources.images.fivecornflower
            End If

            titles.LabelApp4.Visible = True
            titles.PictureBoxrate4.Visible = True
            titles.LabelDownload4.Visible = True
            titles.PictureBox4.Visible = True
            titles.PictureBoxTitle4.Visible = True
            p_apps = p_apps + 1
        Else
            titles.LabelApp4.Visible = False
            titles.PictureBoxrate4.Visible = False
            titles.LabelDownload4.Visible = False
            titles.PictureBox4.Visible = False
            titles.PictureBoxTitle4.Visible = False
        End If

        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(5) = p_apps
            titles.LabelApp5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
            titles.PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))

            rating = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            stars = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If rating > 0 Then
                rating = stars / rating
            Else
                rating = 0
            End If

            If rating = 0 Then
                titles.PictureBoxrate5.Image = My.Resources.images.nonelightblue
            End If
            If rating = 1 Then
                titles.PictureBoxrate5.Image = My.Resources.images.onelightblue
            End If
            If rating = 2 Then
                titles.PictureBoxrate5.Image = My.Resources.images.twolightblue
            End If
            If rating = 3 Then
                titles.PictureBoxrate5.Image = My.Resources.images.threelightblue
            End If
            If rating = 4 Then
                titles.PictureBoxrate5.Image = My.Resources.images.fourlightblue
            End If
            If rating = 5 Then
                titles.PictureBoxrate5.Image = My.Resources.images.fivelightblue
            End If

            titles.LabelApp5.Visible = True
            titles.PictureBoxrate5.Visible = True
            titles.LabelDownload5.Visible = True
            titles.PictureBox5.Visible = True
            titles.PictureBoxTitle5.Visible = True
            p_apps = p_apps + 1
        Else
            titles.LabelApp5.Visible = False
            titles.PictureBoxrate5.Visible = False
            titles.LabelDownload5.Visible = False
            titles.PictureBox5.Visible = False
            titles.PictureBoxTitle5.Visible = False
        End If

        ' titles is shown above this form and its Tag is set to "TRUE", while this form's own Tag
        ' was cleared to an empty string at the start.
        titles.Show()
        titles.BringToFront()
        ' Resetting Left puts the panel back at its home position before it is made visible again.
        PanelMain.Left = 0
        titles.Tag = "TRUE"
        PanelMain.Visible = True
        LabelLoading.Visible = False
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True
        MenuItem3.Enabled = True
        MenuItem4.Enabled = True
        Me.Update()
    End Sub

    ''' <summary>
    ''' Slides PanelMain left by its full width in eight equal steps, repainting after each step so
    ''' the move shows as an animation. With a width of 240 the step is 30, and the loop runs for i
    ''' = 1, 31, ... 211. That is eight passes, so Left ends 240 lower. The panel returns only where
    ''' Left is set back to 0.
    ''' </summary>
    Sub scrollpanel()
        Dim i As Double
        For i = 1 To PanelMain.Width Step PanelMain.Width / 8
            PanelMain.Left = PanelMain.Left - (PanelMain.Width / 8)
            Me.Update()
        Next i
    End Sub

    ''' <summary>
    ''' Pages back one page. After any page p_cats points one past the last row shown, so the start
    ''' of the previous page is worked out from it first. The six slots are then refilled forward
    ''' from that start.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'Really bad way to do it, but at least it works :)
        If p_cats <= 6 Then
            MessageBox.Show("No more")
            Exit Sub
        End If

        ' A full page leaves p_cats at a multiple of six, so going back twelve reaches the
        ' previous start: 12 gives 0. A short last page is first cut back to its own start and
        ' then moved back six. With 14 rows, p_cats 14 becomes 12 and then 6, so rows 6–11 are
        ' shown.
        If p_cats Mod 6 = 0 Then
            p_cats = p_cats - 12
        Else
            p_cats = p_cats - (p_cats Mod 6)
            p_cats = p_cats - 6
        End If

        ' This follows the same slot pattern as the forward pager. Each filled slot takes row
        ' p_cats and advances it, and each slot past the end is hidden, which leaves p_cats one
        ' past the last row shown.
        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            Labelcat1.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            PictureBox1.Visible = True
            Labelcat1.Visible = True
            p_cats = p_cats + 1
        Else
            PictureBox1.Visible = False
            Labelcat1.Visible = False
        End If

        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            Labelcat2.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            PictureBox2.Visible = True
            Labelcat2.Visible = True
            p_cats = p_cats + 1
        Else
            PictureBox2.Visible = False
            Labelcat2.Visible = False
        End If

        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            Labelcat3.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            PictureBox3.Visible = True
            Labelcat3.Visible = True
            p_cats = p_cats + 1
        Else
            PictureBox3.Visible = False
            Labelcat3.Visible = False
        End If

        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            Labelcat4.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            PictureBox4.Visible = True
            Labelcat4.Visible = True
            p_cats = p_cats + 1
        Else
            PictureBox4.Visible = False
            Labelcat4.Visible = False
        End If

        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            Labelcat5.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            PictureBox5.Visible = True
            Labelcat5.Visible = True
            p_cats = p_cats + 1
        Else
            PictureBox5.Visible = False
            Labelcat5.Visible = False
        End If

        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            Labelcat6.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            PictureBox6.Visible = True
            Labelcat6.Visible = True
            p_cats = p_cats + 1
        Else
            PictureBox6.Visible = False
            Labelcat6.Visible = False
        End If
        ' Repaints so the new page appears at once, before the handler returns.
        Me.Update()
    End Sub

    ''' <summary>
    ''' Pages forward from p_cats, which already points at the first row not yet shown. If no rows
    ''' are left, a message is shown and the slots keep their current page. Otherwise a short final
    ''' page hides the slots it cannot fill: with 14 rows and p_cats at 12, slots 1–2 show rows 12
    ''' and 13, slots 3–6 are hidden, and p_cats ends at 14.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click


        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            If table_cats.Tables("Cats").Rows.Count > p_cats Then
                Labelcat1.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
                PictureBox1.Visible = True
                Labelcat1.Visible = True
                p_cats = p_cats + 1
            Else
                PictureBox1.Visible = False
                Labelcat1.Visible = False
            End If

            If table_cats.Tables("Cats").Rows.Count > p_cats Then
                Labelcat2.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
                PictureBox2.Visible = True
                Labelcat2.Visible = True
                p_cats = p_cats + 1
            Else
                PictureBox2.Visible = False
                Labelcat2.Visible = False
            End If

            If table_cats.Tables("Cats").Rows.Count > p_cats Then
                Labelcat3.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
                PictureBox3.Visible = True
                Labelcat3.Visible = True
                p_cats = p_cats + 1
            Else
                PictureBox3.Visible = False
                Labelcat3.Visible = False
            End If

            If table_cats.Tables("Cats").Rows.Count > p_cats Then
                Labelcat4.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
                PictureBox4.Visible = True
                Labelcat4.Visible = True
                p_cats = p_cats + 1
            Else
                PictureBox4.Visible = False
                Labelcat4.Visible = False
            End If

            If table_cats.Tables("Cats").Rows.Count > p_cats Then
                Labelcat5.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
                PictureBox5.Visible = True
                Labelcat5.Visible = True
                p_cats = p_cats + 1
            Else
                PictureBox5.Visible = False
                Labelcat5.Visible = False
            End If

            If table_cats.Tables("Cats").Rows.Count > p_cats Then
                Labelcat6.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
                PictureBox6.Visible = True
                Labelcat6.Visible = True
                p_cats = p_cats + 1
            Else
                PictureBox6.Visible = False
                Labelcat6.Visible = False
            End If
            Me.Update()
        Else
            MessageBox.Show("No more")
        End If
    End Sub
End Class
