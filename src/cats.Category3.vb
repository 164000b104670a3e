Partial Public Class cats
    Inherits System.Windows.Forms.Form

#Region "Categories"
    ''' <summary>
    ''' The menu items are turned off first so no other command can start while the rows are
    ''' loading.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False
        MenuItem3.Enabled = False
        MenuItem4.Enabled = False
        PanelMain.Visible = False
        LabelLoading.Visible = True
        ' Forces a repaint here, so the hidden panel and the loading label appear on screen before
        ' the load below starts.
        Me.Update()
        ' The category label's text names the table used everywhere below, so the DataSet table
        ' and the label text must match exactly.
        tablename = Labelcat3.Text
        ' Any rows already in this category's table from an earlier tap are removed before
        ' fill_apps runs. A category that has never been loaded has no table yet, so Clear is only
        ' called when the table exists.
        If table_apps.Tables.Contains(tablename) Then
            table_apps.Tables(tablename).Clear()
        End If
        ' A False result skips all of the slot filling. Both branches restore the panel, hide the
        ' loading label and turn the menu back on.
        If fill_apps(tablename) = False Then
            PanelMain.Left = 0
            PanelMain.Visible = True
            LabelLoading.Visible = False
            MenuItem1.Enabled = True
            MenuItem2.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            Me.Update()
        Else
            Me.Tag = ""
            Dim ratingcount As Integer
            Dim amnt As Integer
            Dim rate As Integer
            ' p_apps is reset to the first row. Each filled slot adds one, so afterwards it equals
            ' the number of slots shown, from 0 to 5.
            p_apps = 0

            ' Slot 1 is filled only if a row exists at index p_apps. With an empty table all five
            ' checks fail and every slot is hidden.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then

                ' Stores the row index shown in slot 1. The slots are filled strictly in order, so
                ' slot n always holds row n-1.
                titlearray(1) = p_apps
                titles.LabelApp1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                titles.LabelDownload1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                ' The picture location is urlhead followed by the row's Pic value, and the
                ' returned image is shown in the slot.
                titles.PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                ' Both columns go through CInt, so a value that can't be converted to an Integer
                ' raises an error here.
                ratingcount = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Rating"))
                amnt = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt"))
                ' The "/" operator divides as Double, and assigning the result to the Integer rate
                ' rounds it to the nearest whole number, with halves going to the even one. For
                ' example, Ratingamnt 14 and Rating 4 give 3.5, which becomes 4, while 5 and 2
                ' give 2.5, which becomes 2. A Rating of 0 or below skips the division and uses 0;
                ' otherwise dividing by 0 would give Infinity, which can't be converted to an
                ' Integer.
                If ratingcount > 0 Then
                    rate = amnt / ratingcount
                Else
                    rate = 0
                End If
                ' Picks one of six star images for rates 0 to 5. Any other rate matches no branch,
                ' so the image already in the picture box stays.
                If rate = 0 Then
                    titles.PictureBoxrate1.Image = My.Resources.images.nonelightblue
                End If
                If rate = 1 Then
                    titles.PictureBoxrate1.Image = My.Resources.images.onelightblue
                End If
                If rate = 2 Then
                    titles.PictureBoxrate1.Image = My.Resources.images.twolightblue
                End If
                If rate = 3 Then
                    titles.PictureBoxrate1.Image = My.Resources.images.threelightblue
                End If
                If rate = 4 Then
                    titles.PictureBoxrate1.Image = My.Resources.images.fourlightblue
                End If
                If rate = 5 Then
                    titles.PictureBoxrate1.Image = My.Resources.images.fivelightblue
                End If
                ' Each slot is a group of five controls that are shown and hidden together.
                titles.LabelApp1.Visible = True
                titles.PictureBoxrate1.Visible = True
                titles.LabelDownload1.Visible = True
                titles.PictureBox1.Visible = True
                titles.PictureBoxTitle1.Visible = True
                ' Moves on to the next row, so the next slot's check compares against the updated
                ' index.
                p_apps = p_apps + 1
            Else
                ' Hides the whole group when no row is left. Every later check fails too, so all
                ' the remaining slots are hidden as well.
                titles.LabelApp1.Visible = False
                titles.PictureBoxrate1.Visible = False
                titles.LabelDownload1.Visible = False
                titles.PictureBox1.Visible = False
                titles.PictureBoxTitle1.Visible = False
            End If
            ' Slot 2 repeats the slot 1 steps for the next row.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then

                titlearray(2) = p_apps
                titles.LabelApp2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                titles.LabelDownload2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                ratingcount = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Rating"))
                amnt = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt"))
                If ratingcount > 0 Then
                    rate = amnt / ratingcount
                Else
                    rate = 0
                End If
                ' Even-numbered slots use the cornflower star images and odd-numbered slots the
                ' light blue ones, so the row colours alternate.
                If rate = 0 Then
                    titles.PictureBoxrate2.Image = My.Resources.images.nonecornflower
                End If
                If rate = 1 Then
                    titles.PictureBoxrate2.Image = My.Resources.images.onecornflower
                End If
                If rate = 2 Then
                    titles.PictureBoxrate2.Image = My.Resources.images.twocornflower
                End If
                If rate = 3 Then
                    titles.PictureBoxrate2.Image = My.Resources.images.threecornflower
                End If
                If rate = 4 Then
                    titles.PictureBoxrate2.Image = My.Resources.images.fourcornflower
                End If
                If rate = 5 Then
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
            ' Slot 3 repeats the same steps and uses the light blue star set again.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(3) = p_apps
                titles.LabelApp3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                titles.LabelDownload3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                ratingcount = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Rating"))
                amnt = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt"))
                If ratingcount > 0 Then
                    rate = amnt / ratingcount
                Else
                    rate = 0
                End If
                If rate = 0 Then
                    titles.PictureBoxrate3.Image = My.Resources.images.nonelightblue
                End If
                If rate = 1 Then
                    titles.PictureBoxrate3.Image = My.Resources.images.onelightblue
                End If
                If rate = 2 Then
                    titles.PictureBoxrate3.Image = My.Resources.images.twolightblue
                End If
                If rate = 3 Then
                    titles.PictureBoxrate3.Image = My.Resources.images.threelightblue
                End If
                If rate = 4 Then
                    titles.PictureBoxrate3.Image = My.Resources.images.fourlightblue
                End If
                If rate = 5 Then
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
            ' Slot 4 repeats the same steps and uses the cornflower star set.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(4) = p_apps
                titles.LabelApp4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                titles.LabelDownload4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
                ratingcount = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Rating"))
                amnt = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt"))
                If ratingcount > 0 Then
                    rate = amnt / ratingcount
                Else
                    rate = 0
                End If
                If rate = 0 Then
                    titles.PictureBoxrate4.Image = My.Resources.images.nonecornflower
                End If
                If rate = 1 Then
                    titles.PictureBoxrate4.Image = My.Resources.images.onecornflower
                End If
                If rate = 2 Then
                    titles.PictureBoxrate4.Image = My.Resources.images.twocornflower
                End If
                If rate = 3 Then
                    titles.PictureBoxrate4.Image = My.Resources.images.threecornflower
                End If
                If rate = 4 Then
                    titles.PictureBoxrate4.Image = My.Resources.images.fourcornflower
                End If
                If rate = 5 Then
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

            ' Slot 5 is the last one. Rows past index 4 are not shown by this handler, though
            ' p_apps still points at the next row after it finishes.
            If table_apps.Tables(tablename).Rows.Count > p_apps Then
                titlearray(5) = p_apps
                titles.LabelApp5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
                titles.LabelDownload5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))

                ratingcount = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Rating"))
                amnt = CInt(table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt"))
                If ratingcount > 0 Then
                    rate = amnt / ratingcount
                Else
                    rate = 0
                End If
                If rate = 0 Then
                    titles.PictureBoxrate5.Image = My.Resources.images.nonelightblue
                End If
                If rate = 1 Then
                    titles.PictureBoxrate5.Image = My.Resources.images.onelightblue
                End If
                If rate = 2 Then
                    titles.PictureBoxrate5.Image = My.Resources.images.twolightblue
                End If
                If rate = 3 Then
                    titles.PictureBoxrate5.Image = My.Resources.images.threelightblue
                End If
                If rate = 4 Then
                    titles.PictureBoxrate5.Image = My.Resources.images.fourlightblue
                End If
                If rate = 5 Then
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


            ' The titles form is brought to the front only after all five slots are set, so it
            ' never shows half-filled slots.
            titles.Show()
            titles.BringToFront()
            PanelMain.Left = 0
            titles.Tag = "TRUE"
            PanelMain.Visible = True
            LabelLoading.Visible = False
            MenuItem1.Enabled = True
            MenuItem2.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            ' A second repaint draws the restored panel and the re-enabled menu at once.
            Me.Update()
        End If

    End Sub

#End Region

End Class
