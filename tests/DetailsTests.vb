''' <summary>An app's details and what the detail screen leads to.</summary>
<Collection("device")>
Public Class DetailsTests

    ''' <summary>Connects, opens Games and taps the first app, Golf.</summary>
    Private Sub OpenGolf()
        Connect()
        Tap(Forms.cats.PictureBox1)
        Tap(Forms.titles.PictureBox1)
    End Sub

    Private Function Golf(ByVal column As String) As String
        ' The column argument may be a SQLite expression such as Rating || '|' || Ratingamnt, so
        ' one assertion can compare several fields of Golf's row (Recno 7) at once.
        Return CStr(Sql("SELECT " & column & " FROM MainApps WHERE Recno=7"))
    End Function

    <Fact>
    Public Sub AppDetailsShowTheTappedApp()
        Run(Sub()
                OpenGolf()
                Dim screen As titledisplay = Forms.titledisplay
                Assert.True(screen.Visible)
                Assert.Equal("Golf 1.0", screen.LabelTitle1.Text)
                Assert.Equal("3.6/5", screen.LabelRating.Text)
                Assert.Equal("5 ratings cast", screen.Labelratingamnt.Text)
                Assert.Equal("Golf Ltd", screen.LinkLabelauthor.Text)
                ' The screenshot is checked only by its size, 16 by 16 pixels, not by its content.
                Assert.Equal(New Size(16, 16), screen.PictureBoxScr.Image.Size)
                Assert.Equal("Freeware", screen.LabelLicense.Text)
                Assert.Equal("120 KB", screen.LabelSize.Text)
                Assert.Equal("WM 6.1", screen.LabelPlatform.Text)
                ' A one-character rating is shown whole.
                Tap(Forms.titles.PictureBox4)
                ' Tapping the fourth title while the details are open switches the details to that
                ' app, Delta, without going back first.
                Assert.Equal("Delta 2.0", screen.LabelTitle1.Text)
                Assert.Equal("5/5", screen.LabelRating.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RatingAddsTheChoiceOnce()
        Run(Sub()
                OpenGolf()
                Dim screen As titledisplay = Forms.titledisplay
                ' Index 2 adds 3 points: Golf goes from 5 ratings totalling 20 (see the next test)
                ' to 6 ratings totalling 23.
                screen.ComboBox1.SelectedIndex = 2
                Tap(screen.PictureBox2)
                Assert.Equal("You have sucessfully posted your rating", Messages.Last())
                Assert.Equal("6|23", Golf("Rating || '|' || Ratingamnt"))
                ' Actualrating holds the new average, 23 / 6 = 3.8333…, compared to six decimal
                ' places.
                Assert.Equal(23 / 6, CDbl(Sql("SELECT Actualrating FROM MainApps WHERE Recno=7")), 6)
                screen.ComboBox1.SelectedIndex = 4
                Tap(screen.PictureBox2)
                ' A second rating of the same app in the same session is refused, so both counters
                ' stay at 6|23.
                Assert.Equal("You have already rated this app", Messages.Last())
                Assert.Equal("6|23", Golf("Rating || '|' || Ratingamnt"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RatingWithoutAChoiceChangesNothing()
        Run(Sub()
                OpenGolf()
                ' ComboBox1 is left with no selection, so the rate button only warns and the
                ' totals stay at 5|20.
                Tap(Forms.titledisplay.PictureBox2)
                Assert.Equal("You must select a rating from the drop down box", Messages.Last())
                Assert.Equal("5|20", Golf("Rating || '|' || Ratingamnt"))
            End Sub)
    End Sub

    <Fact>
    Public Sub CommentsReadsThisAppsCommentsNewestFirst()
        Run(Sub()
                OpenGolf()
                Tap(Forms.titledisplay.PictureBox1)
                Assert.True(Forms.appcomments.Visible)
                ' These are the rows appcomments loaded into its dataset. Two of the four
                ' AppComments rows come back, so this checks both that only Golf's comments were
                ' fetched and that the newer one is first.
                Dim comments = table_appcomments.Tables("AppComments").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Comment")))
                Assert.Equal({"Newer comment", "Older comment"}, comments)
                ' MenuItem1 is Back on the comments screen and returns to the details.
                Forms.appcomments.MenuItem1.PerformClick()
                Assert.True(Forms.titledisplay.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddCommentStoresItForThisAppWithTodaysDate()
        Run(Sub()
                OpenGolf()
                Tap(Forms.titledisplay.PictureBox1)
                Dim screen As appcomments = Forms.appcomments
                screen.MenuItem2.PerformClick()
                Assert.True(screen.PanelComment.Visible)
                screen.TextBoxName.Text = "Eve"
                screen.TextBoxCity.Text = "Hull"
                screen.TextBoxComment.Text = "Fun"
                Tap(screen.ButtonSubmit)
                Assert.Equal("Your comment has been submitted", Messages.Last())
                ' The stored row takes Appname and Author from the open app and today's date at
                ' midnight, read back as SQLite text.
                Assert.Equal("Golf|Fun|" & Today.ToString("yyyy-MM-dd") & " 00:00:00|Eve|Hull|Golf Ltd", Sql("SELECT Appname || '|' || Comment || '|' || Subdate || '|' || Name || '|' || City || '|' || Author FROM AppComments WHERE Name='Eve'"))
                Assert.True(Forms.titledisplay.Visible)
                Assert.False(screen.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddCommentNamesTheFirstEmptyFieldAndCancelClears()
        Run(Sub()
                OpenGolf()
                Tap(Forms.titledisplay.PictureBox1)
                Dim screen As appcomments = Forms.appcomments
                screen.MenuItem2.PerformClick()
                Tap(screen.ButtonSubmit)
                screen.TextBoxName.Text = "Eve"
                Tap(screen.ButtonSubmit)
                screen.TextBoxCity.Text = "Hull"
                Tap(screen.ButtonSubmit)
                ' Each refused submit names only the first empty field, in the order name,
                ' town/city, comment, so filling one field at a time yields the three messages in
                ' turn.
                Assert.Equal({"You did not enter a name", "You did not enter a town/city", "You did not enter a comment"}, Messages)
                ' Still four rows: none of the three refused submits stored anything.
                Assert.Equal(4, CInt(Sql("SELECT COUNT(*) FROM AppComments")))
                Tap(screen.Buttonkeypad)
                Assert.True(screen.InputPanel1.Enabled)
                Tap(screen.ButtonCancel)
                ' Name and city are joined so that one assertion checks Cancel emptied both.
                Assert.Equal("", screen.TextBoxName.Text & screen.TextBoxCity.Text)
                Assert.False(screen.PanelComment.Visible)
                Assert.False(screen.InputPanel1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReportSendsTheCheckedReasonsOrSaysNothingWasSelected()
        Run(Sub()
                OpenGolf()
                Forms.titledisplay.MenuItem3.PerformClick()
                Dim screen As ReportApp = Forms.ReportApp
                Assert.True(screen.Visible)
                screen.MenuItem2.PerformClick()
                Assert.Equal("You have not selected anything", Messages.Last())
                ' With nothing checked, no Brokenlink row is written.
                Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM Brokenlink")))
                screen.CheckBox1.Checked = True
                screen.CheckBox3.Checked = True
                screen.MenuItem2.PerformClick()
                ' The checked reasons are joined with ", " in checkbox order and stored beside the
                ' app's title and author.
                Assert.Equal("Golf|Golf Ltd|Download not working, App malicious", Sql("SELECT Title || '|' || Author || '|' || Comment FROM Brokenlink"))
                Assert.True(Forms.titledisplay.Visible)
                Forms.titledisplay.MenuItem3.PerformClick()
                ' Reopening the report screen after a send shows the boxes cleared.
                Assert.False(screen.CheckBox1.Checked)
                screen.MenuItem1.PerformClick()
                Assert.False(screen.Visible)
            End Sub)
    End Sub

    ''' <summary>Taps a link of titledisplay: pageloader comes to the front, and Back returns.</summary>
    Private Sub FollowAndComeBack(ByVal link As Control)
        Tap(link)
        Assert.True(Forms.pageloader.Visible)
        Forms.pageloader.MenuItem1.PerformClick()
        Assert.True(Forms.titledisplay.Visible)
        Assert.False(Forms.pageloader.Visible)
    End Sub

    <Fact>
    Public Sub AppInfoOpensThePageLoaderAndBackReturns()
        Run(Sub()
                OpenGolf()
                FollowAndComeBack(Forms.titledisplay.PictureBox3)
            End Sub)
    End Sub

    <Fact>
    Public Sub DownloadCountsTheDownload()
        Run(Sub()
                OpenGolf()
                FollowAndComeBack(Forms.titledisplay.PictureBox4)
                Assert.Equal(11, CInt(Golf("Downloads")))
                ' Echo's link is a web address without its scheme.
                Tap(Forms.titles.PictureBox3)
                FollowAndComeBack(Forms.titledisplay.PictureBox4)
                Assert.Equal(21, CInt(Sql("SELECT Downloads FROM MainApps WHERE Recno=5")))
            End Sub)
    End Sub

    <Fact>
    Public Sub AuthorOpensTheAuthorsPage()
        Run(Sub()
                OpenGolf()
                FollowAndComeBack(Forms.titledisplay.LinkLabelauthor)
            End Sub)
    End Sub

    <Fact>
    Public Sub AppInfoBackReturnsToTheDetailsAfterAWebSearch()
        Run(Sub()
                Connect()
                ' MenuItem3 on cats opens the options screen.
                Forms.cats.MenuItem3.PerformClick()
                Tap(Forms.options.ButtonSearch)
                ' PictureBox2 on the search screen opens the page loader for a web search, and
                ' Back returns to searchcab before the local search.
                Tap(Forms.searchcab.PictureBox2)
                Forms.pageloader.MenuItem1.PerformClick()
                Forms.searchcab.TextBox1.Text = "golf"
                Tap(Forms.searchcab.PictureBox1)
                Tap(Forms.titles.PictureBox1)
                Tap(Forms.titledisplay.PictureBox3)
                ' After the earlier web search, Back in pageloader must still return to the
                ' details screen it came from, not to searchcab.
                Forms.pageloader.MenuItem1.PerformClick()
                Assert.True(Forms.titledisplay.Visible)
                Assert.False(Forms.searchcab.Visible)
            End Sub)
    End Sub
End Class
