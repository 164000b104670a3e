Public Class searchcab

    Private Sub searchcab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The Back item shows and raises the options form before hiding this one, so a form is always
    ''' on screen during the switch.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        options.Show()
        options.BringToFront()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Opens the web search page in the pageloader form, while this form stays open behind it. The
    ''' page address is urlhead joined directly to a relative path, so urlhead must end with a path
    ''' separator for the address to come out right.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' optioncalled is set before the page is shown, so pageloader already holds the value
        ' "Search" when it comes to the front.
        pageloader.optioncalled = "Search"
        ' Blanks the browser first, so a page left over from an earlier use is not displayed while
        ' the new address loads.
        pageloader.WebBrowser1.DocumentText = "<html><body></body></html>"
        pageloader.WebBrowser1.Url = New Uri(dataaccess.urlhead + "options/cabsearch.htm")
        pageloader.Show()
        pageloader.BringToFront()
    End Sub

    ''' <summary>
    ''' Runs the catalogue search. It fills a shared dataset table, then writes up to five rows into
    ''' the numbered result slots of the titles form and switches to it. It leaves this form
    ''' unchanged when the input is short, the query fails or there are no matches.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The length check counts every character, spaces included. "abc" is rejected and "abcd"
        ' goes on to the query.
        If TextBox1.Text.Length < 4 Then
            MessageBox.Show("Search text must be greather than 3 characters", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' The Searching label is shown and the form repainted before Fill runs. Fill blocks this
        ' thread, so without the Update call the label would not appear until the search had
        ' finished.
        Label3.Visible = True
        Me.Update()
        ' Every later lookup goes through this shared table name. It must match the name passed to
        ' Fill below.
        dataaccess.tablename = "searchresults"
        ' Fill adds rows to an existing table, so rows from the previous search are cleared first.
        ' Without this, old and new results would be mixed and counted together.
        If dataaccess.table_apps.Tables.Contains(dataaccess.tablename) Then
            dataaccess.table_apps.Tables(dataaccess.tablename).Clear()
        End If

        'Retrieves apps
        Dim sqlparts(4) As String
        ' The query is built from fixed pieces with no user text in them. The OR is in parentheses
        ' so that the Visible filter applies to both the title match and the description match.
        sqlparts(0) = "SELECT * FROM MainApps WHERE (Title LIKE "
        sqlparts(1) = "@search"
        sqlparts(2) = " OR Description LIKE "
        sqlparts(3) = "@search"
        sqlparts(4) = ") AND Visible='1'"

        ' Gives: SELECT * FROM MainApps WHERE (Title LIKE @search OR Description LIKE @search) AND
        ' Visible='1'.
        Dim sqlquery As String = String.Concat(sqlparts(0), sqlparts(1), sqlparts(2), sqlparts(3), sqlparts(4))

        Dim adapter As New SqlClient.SqlDataAdapter(sqlquery, dataaccess.cabxpress)
        ' Both placeholders bind to this single parameter. The term is wrapped in % so it matches
        ' anywhere in the field, for example "chess" becomes "%chess%". Any % or _ the user types
        ' also acts as a LIKE wildcard.
        adapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@search", "%" & TextBox1.Text & "%"))
        Try
            ' Fill opens and closes the connection itself if it is closed, and creates the
            ' searchresults table on the first search.
            adapter.Fill(dataaccess.table_apps, "searchresults")
        Catch weberror As System.Net.WebException
            MessageBox.Show(weberror.ToString)
            Label3.Visible = False
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Label3.Visible = False
            Exit Sub
        End Try

        ' No matches: the term stays in the text box and the box gets focus, so the user can edit
        ' it and try again.
        If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count < 1 Then
            Label3.Visible = False
            MessageBox.Show(String.Concat("No results for : ", TextBox1.Text), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            TextBox1.Focus()
            Exit Sub
        End If

        Dim ratingcount As Integer
        Dim ratinglevel As Integer

        ' p_apps is the row cursor. Each slot that gets filled moves it on by one, so slots 1 to 5
        ' take rows 0 to 4 in order. Rows past the fifth are not written here.
        dataaccess.p_apps = 0

        ' Slot 1. The five slot blocks differ only in control numbers and image set: odd slots use
        ' the lightblue images and even slots use cornflower. titlearray keeps the row index shown
        ' in each slot, using positions 1 to 5.
        If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
            dataaccess.titlearray(1) = dataaccess.p_apps
            ' Title and Version are joined with a space, for example "Chess" and "1.2" give "Chess
            ' 1.2".
            titles.LabelApp1.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
            titles.LabelDownload1.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"

            ' The shown rating is Ratingamnt divided by Rating. The / operator gives a Double, and
            ' assigning it to the Integer rounds to the nearest whole number, with halves going to
            ' the even number. For example, 17/5 = 3.4 gives 3, 18/4 = 4.5 gives 4, and 22/4 = 5.5
            ' gives 6. A Rating of 0 gives 0 instead of dividing.
            ratingcount = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating"))
            ratinglevel = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt"))
            If ratingcount > 0 Then
                ratinglevel = ratinglevel / ratingcount
            Else
                ratinglevel = 0
            End If

            ' Only the values 0 to 5 pick an image. Any other result matches none of these tests,
            ' so the picture box keeps the image it had before.
            If ratinglevel = 0 Then
                titles.PictureBoxrate1.Image = My.Resources.images.nonelightblue
            End If
            If ratinglevel = 1 Then
                titles.PictureBoxrate1.Image = My.Resources.images.onelightblue
            End If
            If ratinglevel = 2 Then
                titles.PictureBoxrate1.Image = My.Resources.images.twolightblue
            End If
            If ratinglevel = 3 Then
                titles.PictureBoxrate1.Image = My.Resources.images.threelightblue
            End If
            If ratinglevel = 4 Then
                titles.PictureBoxrate1.Image = My.Resources.images.fourlightblue
            End If
            If ratinglevel = 5 Then
                titles.PictureBoxrate1.Image = My.Resources.images.fivelightblue
            End If
            ' The slot's controls are made visible here because a shorter earlier search may have
            ' hidden them.
            titles.LabelApp1.Visible = True
            titles.PictureBoxrate1.Visible = True
            titles.PictureBox1.Visible = True
            titles.LabelDownload1.Visible = True
            titles.PictureBoxTitle1.Visible = True
            dataaccess.p_apps = dataaccess.p_apps + 1
        Else
            ' Fewer rows than slots: this slot is hidden so an entry from an earlier, longer
            ' search does not stay on screen.
            titles.LabelApp1.Visible = False
            titles.PictureBoxrate1.Visible = False
            titles.PictureBox1.Visible = False
            titles.LabelDownload1.Visible = False
            titles.PictureBoxTitle1.Visible = False
        End If

        ' Slot 2 takes the next row only if slot 1 was filled and another row exists. For example,
        ' with 2 rows, slots 1 and 2 are filled and slots 3 to 5 are hidden.
        If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
            dataaccess.titlearray(2) = dataaccess.p_apps
            titles.LabelApp2.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
            titles.LabelDownload2.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"

            ratingcount = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating"))
            ratinglevel = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt"))
            If ratingcount > 0 Then
                ratinglevel = ratinglevel / ratingcount
            Else
                ratinglevel = 0
            End If

            ' Even slots use the cornflower images for the same 0 to 5 scale.
            If ratinglevel = 0 Then
                titles.PictureBoxrate2.Image = My.Resources.images.nonecornflower
            End If
            If ratinglevel = 1 Then
                titles.PictureBoxrate2.Image = My.Resources.images.onecornflower
            End If
            If ratinglevel = 2 Then
                titles.PictureBoxrate2.Image = My.Resources.images.twocornflower
            End If
            If ratinglevel = 3 Then
                titles.PictureBoxrate2.Image = My.Resources.images.threecornflower
            End If
            If ratinglevel = 4 Then
                titles.PictureBoxrate2.Image = My.Resources.images.fourcornflower
            End If
            If ratinglevel = 5 Then
                titles.PictureBoxrate2.Image = My.Resources.images.fivecornflower
            End If
            titles.LabelApp2.Visible = True
            titles.PictureBoxrate2.Visible = True
            titles.PictureBox2.Visible = True
            titles.LabelDownload2.Visible = True
            titles.PictureBoxTitle2.Visible = True
            dataaccess.p_apps = dataaccess.p_apps + 1
        Else
            titles.LabelApp2.Visible = False
            titles.PictureBoxrate2.Visible = False
            titles.PictureBox2.Visible = False
            titles.LabelDownload2.Visible = False
            titles.PictureBoxTitle2.Visible = False
        End If

        ' Slot 3 follows the same pattern, back on the lightblue images.
        If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
            dataaccess.titlearray(3) = dataaccess.p_apps
            titles.LabelApp3.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
            titles.LabelDownload3.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"

            ratingcount = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating"))
            ratinglevel = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt"))
            If ratingcount > 0 Then
                ratinglevel = ratinglevel / ratingcount
            Else
                ratinglevel = 0
            End If

            If ratinglevel = 0 Then
                titles.PictureBoxrate3.Image = My.Resources.images.nonelightblue
            End If
            If ratinglevel = 1 Then
                titles.PictureBoxrate3.Image = My.Resources.images.onelightblue
            End If
            If ratinglevel = 2 Then
                titles.PictureBoxrate3.Image = My.Resources.images.twolightblue
            End If
            If ratinglevel = 3 Then
                titles.PictureBoxrate3.Image = My.Resources.images.threelightblue
            End If
            If ratinglevel = 4 Then
                titles.PictureBoxrate3.Image = My.Resources.images.fourlightblue
            End If
            If ratinglevel = 5 Then
                titles.PictureBoxrate3.Image = My.Resources.images.fivelightblue
            End If
            titles.LabelApp3.Visible = True
            titles.PictureBoxrate3.Visible = True
            titles.PictureBox3.Visible = True
            titles.LabelDownload3.Visible = True
            titles.PictureBoxTitle3.Visible = True
            dataaccess.p_apps = dataaccess.p_apps + 1
        Else
            titles.LabelApp3.Visible = False
            titles.PictureBoxrate3.Visible = False
            titles.PictureBox3.Visible = False
            titles.LabelDownload3.Visible = False
            titles.PictureBoxTitle3.Visible = False
        End If


        ' Slot 4 uses the cornflower images.
        If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
            dataaccess.titlearray(4) = dataaccess.p_apps
            titles.LabelApp4.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
            titles.LabelDownload4.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"

            ratingcount = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating"))
            ratinglevel = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt"))
            If ratingcount > 0 Then
                ratinglevel = ratinglevel / ratingcount
            Else
                ratinglevel = 0
            End If

            If ratinglevel = 0 Then
                titles.PictureBoxrate4.Image = My.Resources.images.nonecornflower
            End If
            If ratinglevel = 1 Then
                titles.PictureBoxrate4.Image = My.Resources.images.onecornflower
            End If
            If ratinglevel = 2 Then
                titles.PictureBoxrate4.Image = My.Resources.images.twocornflower
            End If
            If ratinglevel = 3 Then
                titles.PictureBoxrate4.Image = My.Resources.images.threecornflower
            End If
            If ratinglevel = 4 Then
                titles.PictureBoxrate4.Image = My.Resources.images.fourcornflower
            End If
            If ratinglevel = 5 Then
                titles.PictureBoxrate4.Image = My.Resources.images.fivecornflower
            End If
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


        ' Slot 5 is the last slot. With more than five matches, p_apps ends at 5 and the remaining
        ' rows stay only in the table.
        If dataaccess.table_apps.Tables(dataaccess.tablename).Rows.Count > dataaccess.p_apps Then
            dataaccess.titlearray(5) = dataaccess.p_apps
            titles.LabelApp5.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Title") + " " + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Version")
            titles.LabelDownload5.Text = dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Downloads").ToString + " Downloads"

            ratingcount = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Rating"))
            ratinglevel = CInt(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(dataaccess.p_apps).Item("Ratingamnt"))
            If ratingcount > 0 Then
                ratinglevel = ratinglevel / ratingcount
            Else
                ratinglevel = 0
            End If

            If ratinglevel = 0 Then
                titles.PictureBoxrate5.Image = My.Resources.images.nonelightblue
            End If
            If ratinglevel = 1 Then
                titles.PictureBoxrate5.Image = My.Resources.images.onelightblue
            End If
            If ratinglevel = 2 Then
                titles.PictureBoxrate5.Image = My.Resources.images.twolightblue
            End If
            If ratinglevel = 3 Then
                titles.PictureBoxrate5.Image = My.Resources.images.threelightblue
            End If
            If ratinglevel = 4 Then
                titles.PictureBoxrate5.Image = My.Resources.images.fourlightblue
            End If
            If ratinglevel = 5 Then
                titles.PictureBoxrate5.Image = My.Resources.images.fivelightblue
            End If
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
        ' The label is hidden and the form repainted before switching, so this form does not show
        ' a stale "Searching ..." label the next time it is opened.
        Label3.Visible = False
        Me.Update()
        titles.Show()
        titles.BringToFront()
        ' The text box is cleared only on this success path. Short input, errors and empty results
        ' all keep the typed term.
        TextBox1.Text = ""
        Me.Hide()
        titles.Tag = "TRUE"
    End Sub
End Class
