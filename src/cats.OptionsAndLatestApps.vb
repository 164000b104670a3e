Partial Public Class cats
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the options form's MenuItem2 before showing it, so the "Unlock Pro" entry appears
    ''' only for a non-full user with proopt equal to 1; in every other case the item is left blank
    ''' and disabled.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Tag = ""
        ' All three branches write both Text and Enabled, so whatever the options form showed last
        ' time is always overwritten, not inherited.
        If fullv = False Then
            If proopt = 1 Then
                options.MenuItem2.Text = "Unlock Pro"
                options.MenuItem2.Enabled = True
            Else
                options.MenuItem2.Text = ""
                options.MenuItem2.Enabled = False
            End If
        Else
            options.MenuItem2.Text = ""
            options.MenuItem2.Enabled = False
        End If
        ' Configuration happens before Show so the menu item is already correct when the options
        ' form first paints; BringToFront puts it above any form already open.
        options.Show()
        options.BringToFront()
        PanelMain.Left = 0
    End Sub


    ''' <summary>
    ''' Runs once after the timer is enabled and removes the startup form.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        startup.Hide()


        ' Without this the timer would keep ticking and call startup.Hide on every interval.
        Timer1.Enabled = False
    End Sub


    ''' <summary>
    ''' Queries the ten newest visible apps into table_apps under the name "New", then fills up to
    ''' five fixed slots on the titles form from those rows in order, hides any slot with no row,
    ''' and finally shows the titles form. If the query fails it shows the exception text and
    ''' returns without touching the titles form.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Fill adds rows to an existing table, so the old "New" rows are removed first; otherwise
        ' a second run would pile new results on top of the previous ones.
        If table_apps.Tables.Contains("New") Then
            table_apps.Tables("New").Clear()
        End If

        Dim ratingcount As Integer
        Dim ratingamnt As Integer
        ' Only rows whose Visible column is '1' are taken, newest subdate first, capped at ten;
        ' only the first five are ever displayed.
        Dim sqlquery As String = "SELECT TOP 10 * FROM MainApps  WHERE Visible='1' ORDER by subdate DESC"
        Dim adapter As New SqlClient.SqlDataAdapter(sqlquery, cabxpress)
        ' Fill opens and closes the connection itself when it is not already open, so no explicit
        ' Open or Close is needed here.
        Try
            adapter.Fill(table_apps, "New")

        Catch ex As System.Net.WebException
            MessageBox.Show(ex.ToString)
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try

        ' Update forces an immediate repaint so the loading label actually appears before the
        ' slower per-row icon loads below block the UI thread.
        PanelMain.Visible = False
        LabelLoading.Visible = True
        Me.Update()
        ' tablename and p_apps are shared with other code; p_apps is the cursor into the table's
        ' rows and titlearray(n) records which row index slot n is showing.
        tablename = "New"
        p_apps = 0

        ' Each of the five blocks fills one slot only if a row remains at p_apps. Because p_apps
        ' advances only when a slot is filled, once one slot is hidden every later slot is hidden
        ' too; for example, three rows fill slots 1 to 3 and leave p_apps at 3.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(1) = p_apps
            ' Title and Version are joined with a single space, giving a label such as "Title
            ' 1.2".
            titles.LabelApp1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload1.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString & " Downloads"
            ' The icon is fetched through loadimage using the Pic column appended to urlhead.
            titles.PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
            ratingcount = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            ' The star count is Ratingamnt divided by Rating, stored back into an Integer and
            ' therefore rounded. For example, 14 / 4 = 3.5 becomes 4, and 5 / 2 = 2.5 becomes 2
            ' under VB's round-half-to-even. A Rating of 0 or less gives 0 stars instead of
            ' dividing.
            If ratingcount > 0 Then
                ratingamnt = ratingamnt / ratingcount
            Else
                ratingamnt = 0
            End If
            ' Only results from 0 to 5 choose an image; any other value matches no branch, and the
            ' slot keeps whatever rating image it already had.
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
            titles.LabelApp1.Visible = True
            titles.PictureBoxrate1.Visible = True
            titles.PictureBox1.Visible = True
            titles.LabelDownload1.Visible = True
            titles.PictureBoxTitle1.Visible = True
            ' This advance runs only after a slot has been filled.
            p_apps = p_apps + 1
        Else
            ' When there are no rows left, every control belonging to this slot is hidden, so
            ' entries left over from an earlier load do not stay on screen.
            titles.LabelApp1.Visible = False
            titles.PictureBoxrate1.Visible = False
            titles.PictureBox1.Visible = False
            titles.LabelDownload1.Visible = False
            titles.PictureBoxTitle1.Visible = False
        End If
        ' Slot 2 repeats slot 1's logic but uses the cornflower star images; odd slots use
        ' lightblue and even slots use cornflower.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(2) = p_apps
            titles.LabelApp2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload2.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString & " Downloads"
            titles.PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
            ratingcount = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = ratingamnt / ratingcount
            Else
                ratingamnt = 0
            End If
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
            p_apps = p_apps + 1
        Else
            titles.LabelApp2.Visible = False
            titles.PictureBoxrate2.Visible = False
            titles.PictureBox2.Visible = False
            titles.LabelDownload2.Visible = False
            titles.PictureBoxTitle2.Visible = False
        End If
        ' Slot 3 uses the lightblue images, like slot 1.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(3) = p_apps
            titles.LabelApp3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload3.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString & " Downloads"
            titles.PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
            ratingcount = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = ratingamnt / ratingcount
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
            p_apps = p_apps + 1
        Else
            titles.LabelApp3.Visible = False
            titles.PictureBoxrate3.Visible = False
            titles.PictureBox3.Visible = False
            titles.LabelDownload3.Visible = False
            titles.PictureBoxTitle3.Visible = False
        End If
        ' Slot 4 uses the cornflower images, like slot 2.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(4) = p_apps
            titles.LabelApp4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload4.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString & " Downloads"
            titles.PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))
            ratingcount = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = ratingamnt / ratingcount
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
            p_apps = p_apps + 1
        Else
            titles.LabelApp4.Visible = False
            titles.PictureBoxrate4.Visible = False
            titles.LabelDownload4.Visible = False
            titles.PictureBox4.Visible = False
            titles.PictureBoxTitle4.Visible = False

        End If
        ' Slot 5 is the last one; any fetched rows past the fifth stay in the table and are not
        ' shown, and p_apps ends at the smaller of the row count and 5.
        If table_apps.Tables(tablename).Rows.Count > p_apps Then
            titlearray(5) = p_apps
            titles.LabelApp5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables(tablename).Rows(p_apps).Item("Version")
            titles.LabelDownload5.Text = table_apps.Tables(tablename).Rows(p_apps).Item("Downloads").ToString & " Downloads"
            titles.PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables(tablename).Rows(p_apps).Item("Pic"))

            ratingcount = table_apps.Tables(tablename).Rows(p_apps).Item("Rating")
            ratingamnt = table_apps.Tables(tablename).Rows(p_apps).Item("Ratingamnt")
            If ratingcount > 0 Then
                ratingamnt = ratingamnt / ratingcount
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
            p_apps = p_apps + 1
        Else
            titles.LabelApp5.Visible = False
            titles.PictureBoxrate5.Visible = False
            titles.LabelDownload5.Visible = False
            titles.PictureBox5.Visible = False
            titles.PictureBoxTitle5.Visible = False

        End If

        ' The titles form's Tag is set to "TRUE" only after all five slots have been filled or
        ' hidden, and then the form is brought up over this one.
        titles.Tag = "TRUE"
        titles.Show()
        titles.BringToFront()
        ' This reverses the loading state set before the slots were filled, and Update repaints
        ' this form straight away.
        PanelMain.Visible = True
        LabelLoading.Visible = False
        Me.Update()
    End Sub


End Class
