Partial Public Class cats
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only PictureBox4 is wired to this handler, and the category it loads comes from Labelcat4.
    ''' The five slot blocks below are identical except for the slot number and the rating image
    ''' colour.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        ' These are reused by every slot. ratingnum holds the row's Rating value and is used as
        ' the divisor. ratingamnt first holds Ratingamnt and is then overwritten with the quotient
        ' that picks the star image.
        Dim ratingnum As Integer
        Dim ratingamnt As Integer

        ' Menus are disabled and the panel is swapped for the loading label before the fetch, so
        ' nothing can be tapped while fill_apps blocks the UI thread.
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False
        MenuItem3.Enabled = False
        MenuItem4.Enabled = False
        PanelMain.Visible = False
        LabelLoading.Visible = True
        ' Forces an immediate repaint so the loading label is drawn before the blocking load
        ' starts. Without it the screen would not change until the handler returns.
        Me.Update()

        ' The category label's text doubles as the DataTable name inside table_apps. Every later
        ' lookup in this handler, and the fill itself, is keyed on it.
        dataaccess.tablename = Labelcat4.Text

        ' Clears the rows of any earlier load of this category before fill_apps runs again. When
        ' the category has never been loaded, the table does not exist yet and nothing is cleared.
        If dataaccess.table_apps.Tables.Contains(dataaccess.tablename) Then
            dataaccess.table_apps.Tables(dataaccess.tablename).Clear()
        End If
        ' fill_apps reports success as a Boolean. On False, the slots are not filled and titles is
        ' not opened, and the panel, loading label and menus are put back as they were.
        If dataaccess.fill_apps(dataaccess.tablename) = False Then
            PanelMain.Left = 0
            PanelMain.Visible = True
            LabelLoading.Visible = False
            MenuItem1.Enabled = True
            MenuItem2.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            Me.Update()
        Else 'make the titles show

            ' p_apps is a row cursor that starts at 0. Each filled slot consumes the row at the
            ' cursor and then advances it, so slot n shows row n-1.
            dataaccess.p_apps = 0
            ' This form's Tag is reset to an empty string here, and titles.Tag is set to "TRUE"
            ' once the page is shown.
            Me.Tag = ""

            ' The slot is filled only while rows remain beyond the cursor. Because the cursor
            ' advances only on filled slots, once one slot is empty every later slot is empty too.
            ' For example, with 3 rows, slots 1 to 3 are filled, p_apps ends at 3, and slots 4 and
            ' 5 are hidden. Rows after the fifth are not shown by this handler.
            If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
                ' Stores the row index behind slot 1 so other code can map a tapped slot back to
                ' its DataRow through dataaccess.
                dataaccess.titlearray(1) = dataaccess.p_apps
                titles.LabelApp1.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
                titles.LabelDownload1.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"
                ' The icon is fetched from urlhead followed by the row's Pic value, one request
                ' per visible slot, all while the loading label is up.
                titles.PictureBoxTitle1.Image = dataaccess.loadimage(dataaccess.urlhead + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Pic"))
                ratingnum = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating")
                ratingamnt = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt")
                ' A Rating of zero is treated as no rating and gives the empty-star image,
                ' avoiding a division by zero.
                If ratingnum > 0 Then
                    ' The quotient is converted to Integer with round-half-to-even. For example,
                    ' 17/5 = 3.4 gives 3 stars, 7/2 = 3.5 gives 4, and 5/2 = 2.5 gives 2.
                    ratingamnt = ratingamnt / ratingnum
                Else
                    ratingamnt = 0
                End If
                ' Exactly one of these lines matches when the value is 0 to 5. Any other value
                ' matches none, and the slot keeps whatever rating image it had before.
                ' Odd-numbered slots use the lightblue image set and even-numbered slots use the
                ' cornflower set.
                If ratingamnt = 0 Then titles.PictureBoxrate1.Image = My.Resources.images.nonelightblue
                If ratingamnt = 1 Then titles.PictureBoxrate1.Image = My.Resources.images.onelightblue
                If ratingamnt = 2 Then titles.PictureBoxrate1.Image = My.Resources.images.twolightblue
                If ratingamnt = 3 Then titles.PictureBoxrate1.Image = My.Resources.images.threelightblue
                If ratingamnt = 4 Then titles.PictureBoxrate1.Image = My.Resources.images.fourlightblue
                If ratingamnt = 5 Then titles.PictureBoxrate1.Image = My.Resources.images.fivelightblue

                ' All five controls of a slot are shown together, because the Else branch may have
                ' hidden them during an earlier load with fewer rows.
                titles.LabelApp1.Visible = True
                titles.PictureBoxrate1.Visible = True
                titles.LabelDownload1.Visible = True
                titles.PictureBox1.Visible = True
                titles.PictureBoxTitle1.Visible = True

                ' Advancing the cursor only after a slot is filled keeps titlearray and the
                ' displayed rows in step.
                dataaccess.p_apps = dataaccess.p_apps + 1

            Else

                ' With no row left, the whole slot is hidden, including its frame picture and any
                ' stale text or images from a previous category.
                titles.LabelApp1.Visible = False
                titles.PictureBoxrate1.Visible = False
                titles.LabelDownload1.Visible = False
                titles.PictureBox1.Visible = False
                titles.PictureBoxTitle1.Visible = False

            End If

            ' Slot 2 repeats slot 1 at the advanced cursor, so it shows row 1 when one exists.
            If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
                dataaccess.titlearray(2) = dataaccess.p_apps
                titles.LabelApp2.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
                titles.LabelDownload2.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle2.Image = dataaccess.loadimage(dataaccess.urlhead + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Pic"))
                ratingnum = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating")
                ratingamnt = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt")
                If ratingnum > 0 Then
                    ratingamnt = ratingamnt / ratingnum
                Else
                    ratingamnt = 0
                End If
                ' Even-numbered slots take their star images from the cornflower set.
                If ratingamnt = 0 Then titles.PictureBoxrate2.Image = My.Resources.images.nonecornflower
                If ratingamnt = 1 Then titles.PictureBoxrate2.Image = My.Resources.images.onecornflower
                If ratingamnt = 2 Then titles.PictureBoxrate2.Image = My.Resources.images.twocornflower
                If ratingamnt = 3 Then titles.PictureBoxrate2.Image = My.Resources.images.threecornflower
                If ratingamnt = 4 Then titles.PictureBoxrate2.Image = My.Resources.images.fourcornflower
                If ratingamnt = 5 Then titles.PictureBoxrate2.Image = My.Resources.images.fivecornflower


                titles.LabelApp2.Visible = True
                titles.PictureBoxrate2.Visible = True
                titles.LabelDownload2.Visible = True
                titles.PictureBox2.Visible = True
                titles.PictureBoxTitle2.Visible = True

                dataaccess.p_apps = dataaccess.p_apps + 1

            Else
                titles.LabelApp2.Visible = False
                titles.PictureBoxrate2.Visible = False
                titles.LabelDownload2.Visible = False
                titles.PictureBox2.Visible = False
                titles.PictureBoxTitle2.Visible = False

            End If

            ' Slot 3 shows row 2 when there is one, using the lightblue images.
            If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
                dataaccess.titlearray(3) = dataaccess.p_apps

                titles.LabelApp3.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
                titles.LabelDownload3.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle3.Image = dataaccess.loadimage(dataaccess.urlhead + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Pic"))
                ratingnum = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating")
                ratingamnt = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt")
                If ratingnum > 0 Then
                    ratingamnt = ratingamnt / ratingnum
                Else
                    ratingamnt = 0
                End If
                If ratingamnt = 0 Then titles.PictureBoxrate3.Image = My.Resources.images.nonelightblue
                If ratingamnt = 1 Then titles.PictureBoxrate3.Image = My.Resources.images.onelightblue
                If ratingamnt = 2 Then titles.PictureBoxrate3.Image = My.Resources.images.twolightblue
                If ratingamnt = 3 Then titles.PictureBoxrate3.Image = My.Resources.images.threelightblue
                If ratingamnt = 4 Then titles.PictureBoxrate3.Image = My.Resources.images.fourlightblue
                If ratingamnt = 5 Then titles.PictureBoxrate3.Image = My.Resources.images.fivelightblue

                titles.LabelApp3.Visible = True
                titles.PictureBoxrate3.Visible = True
                titles.LabelDownload3.Visible = True
                titles.PictureBox3.Visible = True
                titles.PictureBoxTitle3.Visible = True

                dataaccess.p_apps = dataaccess.p_apps + 1

            Else
                titles.LabelApp3.Visible = False
                titles.PictureBoxrate3.Visible = False
                titles.LabelDownload3.Visible = False
                titles.PictureBox3.Visible = False
                titles.PictureBoxTitle3.Visible = False

            End If

            ' Slot 4 shows row 3 when there is one, using the cornflower images.
            If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
                dataaccess.titlearray(4) = dataaccess.p_apps

                titles.LabelApp4.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
                titles.LabelDownload4.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle4.Image = dataaccess.loadimage(dataaccess.urlhead + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Pic"))
                ratingnum = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating")
                ratingamnt = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt")
                If ratingnum > 0 Then
                    ratingamnt = ratingamnt / ratingnum
                Else
                    ratingamnt = 0
                End If
                If ratingamnt = 0 Then titles.PictureBoxrate4.Image = My.Resources.images.nonecornflower
                If ratingamnt = 1 Then titles.PictureBoxrate4.Image = My.Resources.images.onecornflower
                If ratingamnt = 2 Then titles.PictureBoxrate4.Image = My.Resources.images.twocornflower
                If ratingamnt = 3 Then titles.PictureBoxrate4.Image = My.Resources.images.threecornflower
                If ratingamnt = 4 Then titles.PictureBoxrate4.Image = My.Resources.images.fourcornflower
                If ratingamnt = 5 Then titles.PictureBoxrate4.Image = My.Resources.images.fivecornflower

                titles.LabelApp4.Visible = True
                titles.PictureBoxrate4.Visible = True
                titles.LabelDownload4.Visible = True
                titles.PictureBox4.Visible = True
                titles.PictureBoxTitle4.Visible = True

                dataaccess.p_apps = dataaccess.p_apps + 1

            Else
                titles.LabelApp4.Visible = False
                titles.PictureBoxrate4.Visible = False
                titles.LabelDownload4.Visible = False
                titles.PictureBox4.Visible = False
                titles.PictureBoxTitle4.Visible = False

            End If

            ' Slot 5 shows row 4 when there is one. This is the last slot, so the cursor ends at
            ' the number of rows shown, at most 5.
            If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
                dataaccess.titlearray(5) = dataaccess.p_apps

                titles.LabelApp5.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
                titles.LabelDownload5.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"
                titles.PictureBoxTitle5.Image = dataaccess.loadimage(dataaccess.urlhead + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Pic"))
                ratingnum = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating")
                ratingamnt = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt")
                If ratingnum > 0 Then
                    ratingamnt = ratingamnt / ratingnum
                Else
                    ratingamnt = 0
                End If
                If ratingamnt = 0 Then titles.PictureBoxrate5.Image = My.Resources.images.nonelightblue
                If ratingamnt = 1 Then titles.PictureBoxrate5.Image = My.Resources.images.onelightblue
                If ratingamnt = 2 Then titles.PictureBoxrate5.Image = My.Resources.images.twolightblue
                If ratingamnt = 3 Then titles.PictureBoxrate5.Image = My.Resources.images.threelightblue
                If ratingamnt = 4 Then titles.PictureBoxrate5.Image = My.Resources.images.fourlightblue
                If ratingamnt = 5 Then titles.PictureBoxrate5.Image = My.Resources.images.fivelightblue

                titles.LabelApp5.Visible = True
                titles.PictureBoxrate5.Visible = True
                titles.LabelDownload5.Visible = True
                titles.PictureBox5.Visible = True
                titles.PictureBoxTitle5.Visible = True

                dataaccess.p_apps = dataaccess.p_apps + 1

            Else
                titles.LabelApp5.Visible = False
                titles.PictureBoxrate5.Visible = False
                titles.LabelDownload5.Visible = False
                titles.PictureBox5.Visible = False
                titles.PictureBoxTitle5.Visible = False

            End If

            ' titles is shown only after every slot has been filled or hidden, so it never appears
            ' half populated. BringToFront puts it over this form.
            titles.Show()
            titles.BringToFront()

            PanelMain.Left = 0
            ' titles.Tag is set to "TRUE" only on this successful path.
            titles.Tag = "TRUE"
            ' The main panel, loading label and menus are restored in the reverse of the order
            ' they were changed at the start.
            PanelMain.Visible = True
            LabelLoading.Visible = False
            MenuItem1.Enabled = True
            MenuItem2.Enabled = True
            MenuItem3.Enabled = True
            MenuItem4.Enabled = True
            ' Repaints this form at once so the restored panel and menus are drawn without waiting
            ' for the next paint message.
            Me.Update()

        End If

    End Sub

End Class
