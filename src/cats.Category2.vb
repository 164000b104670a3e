Partial Public Class cats
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Runs the whole load on the UI thread, so the form cannot respond until the listing is built.
  ''' </summary>
  Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
    MenuItem1.Enabled = False
    MenuItem2.Enabled = False
    MenuItem3.Enabled = False
    MenuItem4.Enabled = False
    PanelMain.Visible = False
    LabelLoading.Visible = True
    ' Forces a repaint now, because the UI thread stays busy until the listing is built and the
    ' loading label would otherwise not appear before then.
    Me.Update()

    tablename = Labelcat2.Text
    ' A table already cached under this name is emptied first, so rows from an earlier visit are
    ' gone before fill_apps runs.
    If table_apps.Tables.Contains(tablename) = True Then
      table_apps.Tables.Item(tablename).Clear()
    End If
    ' When fill_apps returns False the method leaves here, so the titles form is not shown; the
    ' panel, loading label and menus are put back first.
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

    ' p_apps is the row cursor shared by all five slots. It starts at row 0 and moves on only when
    ' a slot is filled.
    p_apps = 0
    Dim ratingcount As Integer
    Dim ratinglevel As Integer
    ' Slot 1 is filled only if a row exists at the cursor. With zero rows, all five slots end up
    ' hidden.
    If table_apps.Tables.Item(tablename).Rows.Count > p_apps Then
      ' Records which row index slot n shows. Here slot 1 gets row 0.
      titlearray(1) = p_apps
      titles.LabelApp1.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Version")

      titles.LabelDownload1.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
      ' The picture address is urlhead followed by the row's Pic value.
      titles.PictureBoxTitle1.Image = loadimage(urlhead + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Pic"))
      ratingcount = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Rating"))
      ' The number of the star picture is Ratingamnt divided by Rating, rounded by CInt. For
      ' example, Ratingamnt 14 and Rating 4 give 3.5, which rounds to 4. Ratingamnt 10 and Rating
      ' 4 give 2.5, which rounds to 2, because CInt rounds halves to the even number.
      ratinglevel = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Ratingamnt"))
      ' Guards the division: a Rating of 0 or below shows the empty-star picture instead of
      ' dividing.
      If ratingcount > 0 Then
        ratinglevel = CInt(ratinglevel / ratingcount)
      Else
        ratinglevel = 0
      End If
      ' Only quotients 0 through 5 match a picture. Any other value leaves PictureBoxrate1 with
      ' whatever image it already had.
      If ratinglevel = 0 Then titles.PictureBoxrate1.Image = My.Resources.images.nonelightblue
      If ratinglevel = 1 Then titles.PictureBoxrate1.Image = My.Resources.images.onelightblue
      If ratinglevel = 2 Then titles.PictureBoxrate1.Image = My.Resources.images.twolightblue
      If ratinglevel = 3 Then titles.PictureBoxrate1.Image = My.Resources.images.threelightblue
      If ratinglevel = 4 Then titles.PictureBoxrate1.Image = My.Resources.images.fourlightblue
      If ratinglevel = 5 Then titles.PictureBoxrate1.Image = My.Resources.images.fivelightblue

      ' Makes the slot's controls visible again, since a load with fewer rows may have hidden
      ' them.
      titles.LabelApp1.Visible = True
      titles.PictureBoxrate1.Visible = True
      titles.LabelDownload1.Visible = True
      titles.PictureBox1.Visible = True
      titles.PictureBoxTitle1.Visible = True

      ' Advancing the cursor only here keeps the slots filled in order with no gaps.
      p_apps = p_apps + 1
    Else
      ' Once a slot finds no row the cursor stops, so every later slot takes this Else branch too.
      ' For example, with 3 rows, slots 4 and 5 are hidden.
      titles.LabelApp1.Visible = False
      titles.PictureBoxrate1.Visible = False
      titles.LabelDownload1.Visible = False
      titles.PictureBox1.Visible = False
      titles.PictureBoxTitle1.Visible = False
    End If
    ' Slot 2 repeats the slot 1 steps but uses the cornflower star pictures. The slots alternate:
    ' 1, 3 and 5 use lightblue, and 2 and 4 use cornflower.
    If table_apps.Tables.Item(tablename).Rows.Count > p_apps Then
      titlearray(2) = p_apps
      titles.LabelApp2.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Version")

      titles.LabelDownload2.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
      titles.PictureBoxTitle2.Image = loadimage(urlhead + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Pic"))
      ratingcount = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Rating"))
      ratinglevel = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Ratingamnt"))
      If ratingcount > 0 Then
        ratinglevel = CInt(ratinglevel / ratingcount)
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

      p_apps = p_apps + 1
    Else
      titles.LabelApp2.Visible = False
      titles.PictureBoxrate2.Visible = False
      titles.LabelDownload2.Visible = False
      titles.PictureBox2.Visible = False
      titles.PictureBoxTitle2.Visible = False
    End If
    ' Slot 3 repeats the same steps with the lightblue pictures, at the current cursor.
    If table_apps.Tables.Item(tablename).Rows.Count > p_apps Then
      titlearray(3) = p_apps
      titles.LabelApp3.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Version")

      titles.LabelDownload3.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
      titles.PictureBoxTitle3.Image = loadimage(urlhead + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Pic"))
      ratingcount = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Rating"))
      ratinglevel = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Ratingamnt"))
      If ratingcount > 0 Then
        ratinglevel = CInt(ratinglevel / ratingcount)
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

      p_apps = p_apps + 1
    Else
      titles.LabelApp3.Visible = False
      titles.PictureBoxrate3.Visible = False
      titles.LabelDownload3.Visible = False
      titles.PictureBox3.Visible = False
      titles.PictureBoxTitle3.Visible = False
    End If
    ' Slot 4 repeats the same steps with the cornflower pictures.
    If table_apps.Tables.Item(tablename).Rows.Count > p_apps Then
      titlearray(4) = p_apps
      titles.LabelApp4.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Version")

      titles.LabelDownload4.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
      titles.PictureBoxTitle4.Image = loadimage(urlhead + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Pic"))
      ratingcount = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Rating"))
      ratinglevel = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Ratingamnt"))
      If ratingcount > 0 Then
        ratinglevel = CInt(ratinglevel / ratingcount)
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

      p_apps = p_apps + 1
    Else
      titles.LabelApp4.Visible = False
      titles.PictureBoxrate4.Visible = False
      titles.LabelDownload4.Visible = False
      titles.PictureBox4.Visible = False
      titles.PictureBoxTitle4.Visible = False
    End If
    ' Slot 5 is the last one. Any rows past the fifth are never shown by this handler.
    If table_apps.Tables.Item(tablename).Rows.Count > p_apps Then
      titlearray(5) = p_apps
      titles.LabelApp5.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Title") + " " + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Version")

      titles.LabelDownload5.Text = table_apps.Tables.Item(tablename).Rows(p_apps).Item("Downloads").ToString + " Downloads"
      titles.PictureBoxTitle5.Image = loadimage(urlhead + table_apps.Tables.Item(tablename).Rows(p_apps).Item("Pic"))
      ratingcount = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Rating"))
      ratinglevel = CInt(table_apps.Tables.Item(tablename).Rows(p_apps).Item("Ratingamnt"))
      If ratingcount > 0 Then
        ratinglevel = CInt(ratinglevel / ratingcount)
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

      p_apps = p_apps + 1
    Else
      titles.LabelApp5.Visible = False
      titles.PictureBoxrate5.Visible = False
      titles.LabelDownload5.Visible = False
      titles.PictureBox5.Visible = False
      titles.PictureBoxTitle5.Visible = False
    End If
    ' The titles form is shown only after all five slots are set, so it never appears half filled.
    titles.Show()
    titles.BringToFront()
    PanelMain.Left = 0
    ' Marks the titles form with "TRUE" after it is shown. Nothing in this file reads this Tag or
    ' the form's own Tag.
    titles.Tag = "TRUE"

    ' Undoes the locking done at the start, as the failure path above does.
    LabelLoading.Visible = False
    PanelMain.Visible = True
    MenuItem1.Enabled = True
    MenuItem2.Enabled = True
    MenuItem3.Enabled = True
    MenuItem4.Enabled = True
    Me.Update()
  End Sub

End Class
