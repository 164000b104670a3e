Partial Public Class cats
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs entirely on the UI thread, so the loading, the icon fetches and the slot filling all
    ''' block the form until they finish.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' Disables the menus first so that no other command can start while the load runs; they
        ' are enabled again at the end of either branch.
        Me.MenuItem1.Enabled = False
        Me.MenuItem2.Enabled = False
        Me.MenuItem3.Enabled = False
        Me.MenuItem4.Enabled = False
        Me.PanelMain.Visible = False
        LabelLoading.Visible = True
        ' Forces a repaint now, because the work that follows blocks the thread; without it the
        ' hidden panel and the loading label would not appear until the load ended.
        Me.Update()

        ' The label's text serves both as the category to load and as the key into table_apps.
        tablename = Labelcat5.Text
        ' Empties any table of this name from an earlier load so the listing starts from a clean
        ' table; the Contains check avoids indexing a table that does not exist yet on the first
        ' load.
        If table_apps.Tables.Contains(tablename) = True Then
            table_apps.Tables(tablename).Clear()
        End If
        ' The slots are filled only when fill_apps returns True.
        If fill_apps(tablename) = False Then
            Me.PanelMain.Left = 0
            Me.PanelMain.Visible = True
            LabelLoading.Visible = False
            Me.MenuItem1.Enabled = True
            Me.MenuItem2.Enabled = True
            Me.MenuItem3.Enabled = True
            Me.MenuItem4.Enabled = True
            Me.Update()
        Else
            ' Clears this form's Tag on each successful load, before titles.Tag is set further
            ' down.
            Me.Tag = ""
            ' Resets the row cursor to the first row. Each filled slot advances it by one, so
            ' after the five blocks it equals the number of slots shown, at most five.
            p_apps = 0

            ' A slot is filled only while a row remains. Because slots are taken in order, once
            ' one slot is hidden every later slot is hidden too. With 3 rows, slots 1 to 3 are
            ' filled, p_apps ends at 3, and slots 4 and 5 are hidden.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                ' Stores the table row index for slot 1; this method never writes index 0 of
                ' titlearray.
                titlearray(1) = p_apps
                ' Shows the title and the version joined by a space, with the download count on
                ' its own label beneath.
                titles.LabelApp1.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
                titles.LabelDownload1.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"
                ' Builds the icon address by joining urlhead with the row's Pic value, then
                ' fetches the image through loadimage.
                titles.PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

                ' The Rating column is used as the number of ratings and Ratingamnt as the sum of
                ' the stars, so their quotient is the average star level.
                Dim ratingcount As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Rating"), Integer)
                Dim ratinglevel As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt"), Integer)
                If ratingcount > 0 Then
                    ' VB's / divides as Double, and assigning the result back to an Integer rounds
                    ' to the nearest value, with ties going to the even one. So 14/4 = 3.5 becomes
                    ' 4, 9/2 = 4.5 becomes 4, and 7/3 becomes 2.
                    ratinglevel /= ratingcount
                Else
                    ' An app with no ratings gets level 0, the empty-star image, instead of
                    ' dividing by zero.
                    ratinglevel = 0
                End If
                ' Only levels 0 to 5 choose an image; any other result leaves the slot's earlier
                ' image in place.
                If ratinglevel = 0 Then titles.PictureBoxrate1.Image = My.Resources.images.nonelightblue
                If ratinglevel = 1 Then titles.PictureBoxrate1.Image = My.Resources.images.onelightblue
                If ratinglevel = 2 Then titles.PictureBoxrate1.Image = My.Resources.images.twolightblue
                If ratinglevel = 3 Then titles.PictureBoxrate1.Image = My.Resources.images.threelightblue
                If ratinglevel = 4 Then titles.PictureBoxrate1.Image = My.Resources.images.fourlightblue
                If ratinglevel = 5 Then titles.PictureBoxrate1.Image = My.Resources.images.fivelightblue

                ' Shows all five controls that make up slot 1 together, so a slot is always either
                ' fully shown or fully hidden.
                titles.LabelApp1.Visible = True
                titles.PictureBoxrate1.Visible = True
                titles.LabelDownload1.Visible = True
                titles.PictureBox1.Visible = True
                titles.PictureBoxTitle1.Visible = True
                ' The cursor moves on only when a row was used, so the next slot takes the
                ' following row.
                p_apps += 1
            Else
                ' With no row left, the whole slot is hidden rather than left showing data from an
                ' earlier category.
                titles.LabelApp1.Visible = False
                titles.PictureBoxrate1.Visible = False
                titles.LabelDownload1.Visible = False
                titles.PictureBox1.Visible = False
                titles.PictureBoxTitle1.Visible = False
            End If

            ' Slot 2 repeats the slot 1 steps but uses the cornflower rating images; odd slots use
            ' light blue and even slots use cornflower.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(2) = p_apps
                titles.LabelApp2.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
                titles.LabelDownload2.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

                Dim ratingcount As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Rating"), Integer)
                Dim ratinglevel As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt"), Integer)
                If ratingcount > 0 Then
                    ratinglevel /= ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then titles.PictureBoxrate2.Image = My.Resources.images.nonecornflower
                If ratinglevel = 1 Then titles.PictureBoxrate2.Image = My.Resources.images.onecornflower
                If ratinglevel = 2 Then titles.PictureBoxrate2.Image = My.Resources.images.twocornflower
                If ratinglevel = 3 Then titles.PictureBoxrate2.Image = My.Resources.images.threecornflower
                If ratinglevel = 4 Then titles.PictureBoxrate2.Image = My.Resources.images.fourcornflower
                If ratinglevel = 5 Then titles.PictureBoxrate2.Image = My.Resources.images.fivecornflower


                titles.LabelApp2.Visible = True
                titles.PictureBoxrate2.Visible = True
                titles.LabelDownload2.Visible = True
                titles.PictureBox2.Visible = True
                titles.PictureBoxTitle2.Visible = True
                p_apps += 1
            Else
                titles.LabelApp2.Visible = False
                titles.PictureBoxrate2.Visible = False
                titles.LabelDownload2.Visible = False
                titles.PictureBox2.Visible = False
                titles.PictureBoxTitle2.Visible = False
            End If

            ' Slot 3 goes back to the light blue images, following the odd/even pattern.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(3) = p_apps
                titles.LabelApp3.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
                titles.LabelDownload3.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

                Dim ratingcount As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Rating"), Integer)
                Dim ratinglevel As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt"), Integer)
                If ratingcount > 0 Then
                    ratinglevel /= ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then titles.PictureBoxrate3.Image = My.Resources.images.nonelightblue
                If ratinglevel = 1 Then titles.PictureBoxrate3.Image = My.Resources.images.onelightblue
                If ratinglevel = 2 Then titles.PictureBoxrate3.Image = My.Resources.images.twolightblue
                If ratinglevel = 3 Then titles.PictureBoxrate3.Image = My.Resources.images.threelightblue
                If ratinglevel = 4 Then titles.PictureBoxrate3.Image = My.Resources.images.fourlightblue
                If ratinglevel = 5 Then titles.PictureBoxrate3.Image = My.Resources.images.fivelightblue


                titles.LabelApp3.Visible = True
                titles.PictureBoxrate3.Visible = True
                titles.LabelDownload3.Visible = True
                titles.PictureBox3.Visible = True
                titles.PictureBoxTitle3.Visible = True
                p_apps += 1
            Else
                titles.LabelApp3.Visible = False
                titles.PictureBoxrate3.Visible = False
                titles.LabelDownload3.Visible = False
                titles.PictureBox3.Visible = False
                titles.PictureBoxTitle3.Visible = False
            End If

            ' Slot 4 uses the cornflower images, like slot 2.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(4) = p_apps
                titles.LabelApp4.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
                titles.LabelDownload4.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

                Dim ratingcount As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Rating"), Integer)
                Dim ratinglevel As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt"), Integer)
                If ratingcount > 0 Then
                    ratinglevel /= ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then titles.PictureBoxrate4.Image = My.Resources.images.nonecornflower
                If ratinglevel = 1 Then titles.PictureBoxrate4.Image = My.Resources.images.onecornflower
                If ratinglevel = 2 Then titles.PictureBoxrate4.Image = My.Resources.images.twocornflower
                If ratinglevel = 3 Then titles.PictureBoxrate4.Image = My.Resources.images.threecornflower
                If ratinglevel = 4 Then titles.PictureBoxrate4.Image = My.Resources.images.fourcornflower
                If ratinglevel = 5 Then titles.PictureBoxrate4.Image = My.Resources.images.fivecornflower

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

            ' Slot 5 is the last slot, so at most the first five rows of the table are ever shown
            ' here.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(5) = p_apps
                titles.LabelApp5.Text = table_apps.Tables(tablename).Rows(p_apps)("Title") + " " + table_apps.Tables(tablename).Rows(p_apps)("Version")
                titles.LabelDownload5.Text = table_apps.Tables(tablename).Rows(p_apps)("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps)("Pic"))

                Dim ratingcount As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Rating"), Integer)
                Dim ratinglevel As Integer = CType(table_apps.Tables(tablename).Rows(p_apps)("Ratingamnt"), Integer)
                If ratingcount > 0 Then
                    ratinglevel /= ratingcount
                Else
                    ratinglevel = 0
                End If
                If ratinglevel = 0 Then titles.PictureBoxrate5.Image = My.Resources.images.nonelightblue
                If ratinglevel = 1 Then titles.PictureBoxrate5.Image = My.Resources.images.onelightblue
                If ratinglevel = 2 Then titles.PictureBoxrate5.Image = My.Resources.images.twolightblue
                If ratinglevel = 3 Then titles.PictureBoxrate5.Image = My.Resources.images.threelightblue
                If ratinglevel = 4 Then titles.PictureBoxrate5.Image = My.Resources.images.fourlightblue
                If ratinglevel = 5 Then titles.PictureBoxrate5.Image = My.Resources.images.fivelightblue

                titles.LabelApp5.Visible = True
                titles.PictureBoxrate5.Visible = True
                titles.LabelDownload5.Visible = True
                titles.PictureBox5.Visible = True
                titles.PictureBoxTitle5.Visible = True
                ' After this increment, p_apps equals the number of rows shown, which is 5 when
                ' the table had five or more rows.
                p_apps += 1
            Else
                titles.LabelApp5.Visible = False
                titles.PictureBoxrate5.Visible = False
                titles.LabelDownload5.Visible = False
                titles.PictureBox5.Visible = False
                titles.PictureBoxTitle5.Visible = False
            End If

            ' The titles form is shown only after every slot is filled or hidden, so it never
            ' appears half built.
            titles.Show()
            titles.BringToFront()
            Me.PanelMain.Left = 0
            ' titles.Tag is set to "TRUE" only here, at the end of a successful fill.
            titles.Tag = "TRUE"

            ' Undoes the locking done at the start: the panel returns, the loading label hides,
            ' the menus are re-enabled, and Update repaints before the handler returns.
            Me.PanelMain.Visible = True
            LabelLoading.Visible = False
            Me.MenuItem1.Enabled = True
            Me.MenuItem2.Enabled = True
            Me.MenuItem3.Enabled = True
            Me.MenuItem4.Enabled = True
            Me.Update()
        End If
    End Sub
End Class
