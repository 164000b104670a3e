''' <summary>
''' Shows one app record, the row of dataaccess.table_apps.Tables(dataaccess.tablename) chosen by
''' rowno, which every click handler reads, so rowno must index a valid row before any of them runs.
''' Load stacks the panels down the full client width and right-aligns the picture boxes. The clicks
''' open the comments, post a rating, show the description and record a download before navigating
''' to the app's link. Other forms are shown on top of this one, and only MenuItem1 hides it.
''' </summary>
Public Class titledisplay
    ''' <summary>
    ''' Set True only after a rating update succeeds, and checked first in PictureBox2_Click, so one
    ''' form allows one rating until something else resets it.
    ''' </summary>
    Public rated As Boolean = False
    Public rowno As Integer

    Private Sub titledisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox2.Focus()
        Paneltop.Parent = Me
        Paneltop.Left = 0
        Paneltop.Top = 0
        Paneltop.Width = Me.ClientSize.Width
        Panelmargin1.Parent = Me
        Panelmargin1.Left = 0
        Panelmargin1.Width = Me.ClientSize.Width
        ' Each panel's Top is the previous panel's Top plus its Height, so the order is Paneltop,
        ' Panelmargin1, Panel1 to Panel4, Panelmargin2 with no gaps. For example, a Paneltop 40
        ' high puts Panelmargin1 at 40. Heights keep their designer values.
        Panelmargin1.Top = Paneltop.Top + Paneltop.Height
        Panel1.Parent = Me
        Panel1.Left = 0
        Panel1.Top = Panelmargin1.Top + Panelmargin1.Height
        Panel1.Width = Me.ClientSize.Width
        Panel2.Parent = Me
        Panel2.Left = 0
        Panel2.Top = Panel1.Top + Panel1.Height
        Panel2.Width = Me.ClientSize.Width
        Panel3.Parent = Me
        Panel3.Left = 0
        Panel3.Top = Panel2.Top + Panel2.Height
        Panel3.Width = Me.ClientSize.Width
        Panel4.Parent = Me
        Panel4.Left = 0
        Panel4.Top = Panel3.Top + Panel3.Height
        Panel4.Width = Me.ClientSize.Width
        Panelmargin2.Parent = Me
        Panelmargin2.Left = 0
        Panelmargin2.Width = Me.ClientSize.Width
        Panelmargin2.Top = Panel4.Top + Panel4.Height
        ' Each picture box's Left leaves it 5 pixels short of its panel's width. A 240-wide panel
        ' and a 32-wide box give Left 203.
        PictureBox1.Left = Panel1.Width - PictureBox1.Width - 5
        PictureBox2.Left = Panel2.Width - PictureBox2.Width - 5
        PictureBox3.Left = Panel3.Width - PictureBox3.Width - 5
        PictureBox4.Left = Panel4.Width - PictureBox4.Width - 5
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        titles.Show()
        titles.BringToFront()
        Me.Hide()
        titles.Tag = "TRUE"
    End Sub


    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The three boxes are cleared on every open, so ReportApp never starts with earlier ticks.
        ReportApp.CheckBox1.Checked = False
        ReportApp.CheckBox2.Checked = False
        ReportApp.CheckBox3.Checked = False
        ReportApp.Show()
        ReportApp.BringToFront()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Loads the comments matching this row's Title and Author. A False result shows nothing.
        If dataaccess.fill_appcomments(CStr(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Title")), CStr(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Author"))) = False Then
            Exit Sub
        End If
        Dim html As String = "<html><body>"
        ' Each comment adds the date, the text and "Name, City", each escaped by HtmlText, then a
        ' blank line.
        For i As Integer = 0 To dataaccess.table_appcomments.Tables("AppComments").Rows.Count - 1
            html = html + HtmlText(dataaccess.table_appcomments.Tables("AppComments").Rows(i).Item("Subdate")) + "<br />"
            html = html + HtmlText(dataaccess.table_appcomments.Tables("AppComments").Rows(i).Item("Comment")) + "<br />"
            html = html + HtmlText(dataaccess.table_appcomments.Tables("AppComments").Rows(i).Item("Name")) + ", " + HtmlText(dataaccess.table_appcomments.Tables("AppComments").Rows(i).Item("City")) + "<br /><br />"
        Next
        html += "</body></html>"
        appcomments.WebBrowser1.DocumentText = html
        appcomments.Show()
        appcomments.BringToFront()
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing or DBNull. "&amp;" is replaced first so the entities added afterwards
    ''' are not escaped again; "a&lt;b &amp; c" becomes "a&amp;lt;b &amp;amp; c".
    ''' </summary>
    Private Shared Function HtmlText(ByVal value As Object) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then
            Return ""
        End If
        Dim text As String = CStr(value)
        text = text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
        Return text.Replace("""", "&quot;").Replace("'", "&#39;")
    End Function

    Private Sub LinkLabelauthor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabelauthor.Click
        pageloader.WebBrowser1.DocumentText = "<html><body></body></html>"
        ' New Uri throws on a relative or malformed Weblink, and CStr throws on a DBNull one.
        pageloader.WebBrowser1.Url = New Uri(CStr(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Weblink")))
        pageloader.Show()
        pageloader.BringToFront()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If rated = True Then
            MessageBox.Show("You have already rated this app", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' SelectedIndex is -1 when no rating has been picked.
        If ComboBox1.SelectedIndex < 0 Then
            MessageBox.Show("You must select a rating from the drop down box", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim intrating As Integer = CType(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Rating"), Integer)
        Dim intratingamnt As Integer = CType(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Ratingamnt"), Integer)
        ' Rating counts the votes, Ratingamnt sums them, and Actualrating is their average. With
        ' Rating 3, Ratingamnt 11 and a pick of 4, this gives 4, 15 and 3.75.
        intrating = intrating + 1
        intratingamnt = intratingamnt + ComboBox1.Items(ComboBox1.SelectedIndex)
        Dim command As SqlClient.SqlCommand = dataaccess.cabxpress.CreateCommand()
        Dim sqlquery As String = "UPDATE MainApps SET Rating=@Rating,Ratingamnt=@Ratingamnt,Actualrating=@Actualrating WHERE Recno=@Recno "
        command.CommandText = sqlquery
        command.Parameters.AddWithValue("@Rating", intrating.ToString)
        command.Parameters.AddWithValue("@Ratingamnt", intratingamnt.ToString)
        ' "/" is floating-point division, so the average keeps its fraction.
        command.Parameters.AddWithValue("@Actualrating", intratingamnt / intrating)
        command.Parameters.AddWithValue("@Recno", dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Recno"))
        Try
            ' The cached row is not changed here, so its counts stay at the old values until the
            ' table is reloaded.
            command.ExecuteNonQuery()
        Catch ex2 As Net.WebException
            MessageBox.Show(ex2.ToString)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try
        ComboBox1.SelectedIndex = -1
        MessageBox.Show("You have sucessfully posted your rating", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        rated = True

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Description is inserted without escaping, unlike the comments, so any markup in it is
        ' rendered.
        pageloader.WebBrowser1.DocumentText = "<html><body>" + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Description") + "</body></html>"
        pageloader.Show()
        pageloader.BringToFront()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        pageloader.WebBrowser1.DocumentText = "<html><body></body></html>"
        Dim command As SqlClient.SqlCommand = dataaccess.cabxpress.CreateCommand()
        Dim sqlquery As String = "UPDATE MainApps SET Downloads=@Downloads WHERE Recno=@Recno"
        command.CommandText = sqlquery
        ' The new count is the cached Downloads value plus 1. Any changes stored since the table
        ' was loaded are overwritten.
        command.Parameters.AddWithValue("@Downloads", dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Downloads") + 1)
        command.Parameters.AddWithValue("@Recno", dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Recno"))
        Dim cablink As String
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        cablink = CStr(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Cablink"))
        ' A link starting with "h" or "w" is treated as absolute. UriBuilder gives a scheme-less
        ' host string the http scheme. Any other link is appended to dataaccess.urlhead. An empty
        ' Cablink makes Substring throw.
        If cablink.Substring(0, 1) = "h" Or cablink.Substring(0, 1) = "w" Then
            pageloader.WebBrowser1.Url = New UriBuilder(CStr(dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Cablink"))).Uri
        Else
            pageloader.WebBrowser1.Url = New Uri(CStr(dataaccess.urlhead + dataaccess.table_apps.Tables(dataaccess.tablename).Rows(rowno).Item("Cablink")))
        End If
        pageloader.Show()
        pageloader.BringToFront()
    End Sub

End Class
