''' <summary>
''' The options screen opened from cats: Search, Feeds, Remove CABs and Comment each show their
''' form and hide this one. MenuItem2 is set by cats before Show, and reads "Unlock Pro" only for
''' an unpaid copy whose settings offer it.
''' </summary>
Public Class options

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        cats.Show()
        cats.BringToFront()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Stores the typed key beside the install id in the file license's Accept writes;
    ''' startup_Load checks it at the next start.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim key As String = InputBox("Install id : " & installid & vbCrLf & "Enter your key", "Unlock Pro")
        If key = "" Then Exit Sub
        Dim fout As New IO.StreamWriter("\windows\ceinsdata2.dat", False)
        fout.WriteLine(installid)
        fout.WriteLine(key)
        fout.Close()
        MessageBox.Show("Your key has been stored, it is checked at the next start")
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        searchcab.Show()
        searchcab.BringToFront()
        Me.Hide()
    End Sub

    Private Sub ButtonFeeds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFeeds.Click
        pageloader.optioncalled = "Feeds"
        pageloader.WebBrowser1.DocumentText = "<html><body></body></html>"
        pageloader.WebBrowser1.Url = New Uri(urlhead + "options/feeds.htm")
        pageloader.Show()
        pageloader.BringToFront()
        Me.Hide()
    End Sub

    Private Sub ButtonRemovecabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemovecabs.Click
        Removecabs.Show()
        Removecabs.BringToFront()
        Me.Hide()
    End Sub

    Private Sub ButtonComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonComment.Click
        Comment.Show()
        Comment.BringToFront()
        Me.Hide()
    End Sub
End Class
