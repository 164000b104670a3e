''' <summary>The apps of a category, the latest apps, paging, sorting and adverts.</summary>
<Collection("device")>
Public Class TitlesTests

    ''' <summary>Connects and opens the first category, Games.</summary>
    Private Sub OpenGames()
        Connect()
        ' PictureBox1 on cats is the first category, Games.
        Tap(Forms.cats.PictureBox1)
    End Sub

    ''' <summary>The texts of titles' visible app rows.</summary>
    Private Function Apps() As String()
        ' Like Categories in StartupTests, but titles has five rows.
        Dim labels As Label() = {Forms.titles.LabelApp1, Forms.titles.LabelApp2, Forms.titles.LabelApp3, Forms.titles.LabelApp4, Forms.titles.LabelApp5}
        Return labels.Where(Function(l) l.Visible).Select(Function(l) l.Text).ToArray()
    End Function

    <Fact>
    Public Sub OpenCategoryShowsItsFirstFiveVisibleAppsNewestFirst()
        Run(Sub()
                OpenGames()
                Dim screen As titles = Forms.titles
                Assert.True(screen.Visible)
                ' Games has seven visible apps, the row count checked in the sort test; the five
                ' newest fill the first page.
                Assert.Equal({"Golf 1.0", "Foxtrot 3.1", "Echo 1.0", "Delta 2.0", "Charlie 1.2"}, Apps())
                Assert.Equal("10 Downloads", screen.LabelDownload1.Text)
                ' The icon is downloaded from the web server, and the request log shows its GET.
                Assert.Equal(New Size(16, 16), screen.PictureBoxTitle1.Image.Size)
                Assert.Contains(WebRequests, Function(line) line.Contains("GET /datafocx2009/pics/icon.png"))
                ' Rating pictures are compared by size, since the resource images are separate
                ' objects from those on the form.
                Assert.Equal(My.Resources.images.fourlightblue.Size, screen.PictureBoxrate1.Image.Size)
                Assert.Equal(My.Resources.images.threecornflower.Size, screen.PictureBoxrate2.Image.Size)
                Assert.Equal(My.Resources.images.fivecornflower.Size, screen.PictureBoxrate4.Image.Size)
                Assert.Equal(My.Resources.images.nonelightblue.Size, screen.PictureBoxrate5.Image.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachCategoryPictureOpensItsOwnCategory()
        Run(Sub()
                Connect()
                Dim pictures As PictureBox() = {Forms.cats.PictureBox1, Forms.cats.PictureBox2, Forms.cats.PictureBox3, Forms.cats.PictureBox4, Forms.cats.PictureBox5, Forms.cats.PictureBox6}
                ' Expected first app per category; only Games has a second app, so LabelApp2 is
                ' visible only when i is 0.
                Dim firsts As String() = {"Golf 1.0", "Toolbox 1.0", "Browser 2.0", "Player 1.5", "Writer 1.0", "Skin 1.0"}
                For i As Integer = 0 To 5
                    Tap(pictures(i))
                    Assert.Equal(firsts(i), Forms.titles.LabelApp1.Text)
                    Assert.Equal(i = 0, Forms.titles.LabelApp2.Visible)
                    ' The category panel stays visible behind titles after each tap.
                    Assert.True(Forms.cats.PanelMain.Visible)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub LatestAppsShowsTheNewestVisibleAppsOfEveryCategory()
        Run(Sub()
                Connect()
                ' MenuItem4 on cats loads the latest apps into the "New" table, ten rows, of which
                ' the first five are shown.
                Forms.cats.MenuItem4.PerformClick()
                Assert.Equal("New", tablename)
                Assert.Equal(10, table_apps.Tables("New").Rows.Count)
                Assert.Equal({"Skin 1.0", "Writer 1.0", "Player 1.5", "Browser 2.0", "Toolbox 1.0"}, Apps())
                Assert.True(Forms.titles.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ADatabaseErrorIsShownAndTheAppsStayClosed()
        Run(Sub()
                Connect()
                ' Dropped after connecting, so connecting succeeds and only loading apps fails.
                Sql("DROP TABLE MainApps")
                Forms.cats.MenuItem4.PerformClick()
                Assert.Contains("no such table: MainApps", Messages.Single())
                Assert.False(Forms.titles.Visible)
                ' A category that fails to load leaves the categories usable.
                Dim screen As cats = Forms.cats
                ' Each of the six category pictures fails the same way, giving 1 + 6 = 7 messages
                ' in all. After each failure cats must be usable again: panel shown, loading label
                ' hidden, every menu item enabled.
                For Each picture As PictureBox In {screen.PictureBox1, screen.PictureBox2, screen.PictureBox3, screen.PictureBox4, screen.PictureBox5, screen.PictureBox6}
                    Tap(picture)
                    Assert.True(screen.PanelMain.Visible)
                    Assert.False(screen.LabelLoading.Visible)
                    Assert.True(screen.MenuItem1.Enabled AndAlso screen.MenuItem2.Enabled AndAlso screen.MenuItem3.Enabled AndAlso screen.MenuItem4.Enabled)
                Next
                Assert.Equal(7, Messages.Count)
                Assert.False(Forms.titles.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AppsPageByFiveAndSayNoMoreAtEitherEnd()
        Run(Sub()
                OpenGames()
                Dim screen As titles = Forms.titles
                ' Next page: seven apps give five, then two.
                screen.MenuItem2.PerformClick()
                Assert.Equal({"Bravo 1.1", "Alpha 1.0"}, Apps())
                Assert.False(screen.PictureBox3.Visible)
                ' Stars are Ratingamnt / Rating rounded half to even: 10 / 4 gives 2, 14 / 4 gives 4.
                Assert.Equal(My.Resources.images.twolightblue.Size, screen.PictureBoxrate1.Image.Size)
                ' Bravo's rating, from the worked numbers above, is four stars.
                Assert.Equal(My.Resources.images.fourcornflower.Size, screen.PictureBoxrate2.Image.Size)
                ' Alpha's icon is not on the web server.
                Assert.Equal(My.Resources.images.errorimage.Size, screen.PictureBoxTitle2.Image.Size)
                ' Next on the last page says "No more"; previous then returns to the first page.
                screen.MenuItem2.PerformClick()
                Assert.Equal("No more", Messages.Last())
                screen.MenuItem1.PerformClick()
                Assert.Equal({"Golf 1.0", "Foxtrot 3.1", "Echo 1.0", "Delta 2.0", "Charlie 1.2"}, Apps())
                screen.MenuItem1.PerformClick()
                ' Previous on the first page adds the second "No more", and no other message was
                ' shown.
                Assert.Equal({"No more", "No more"}, Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub SortReordersTheAppsAndShowsTheFirstPage()
        Run(Sub()
                OpenGames()
                Dim screen As titles = Forms.titles
                ' Moves to page two first, to show that sorting starts again from the first page.
                screen.MenuItem2.PerformClick()
                screen.MenuItem5.PerformClick()
                Assert.Equal({"Bravo 1.1", "Delta 2.0", "Foxtrot 3.1", "Alpha 1.0", "Charlie 1.2"}, Apps())
                screen.MenuItem6.PerformClick()
                Assert.Equal({"Delta 2.0", "Golf 1.0", "Alpha 1.0", "Foxtrot 3.1", "Bravo 1.1"}, Apps())
                screen.MenuItem7.PerformClick()
                ' MenuItem7 restores the newest-first order shown on opening, and MenuItem8 orders
                ' by title.
                Assert.Equal({"Golf 1.0", "Foxtrot 3.1", "Echo 1.0", "Delta 2.0", "Charlie 1.2"}, Apps())
                screen.MenuItem8.PerformClick()
                Assert.Equal({"Alpha 1.0", "Bravo 1.1", "Charlie 1.2", "Delta 2.0", "Echo 1.0"}, Apps())
                ' Sorting reorders the same seven rows and adds none.
                Assert.Equal(7, table_apps.Tables("Games").Rows.Count)
                Assert.Equal("Loading ...", screen.LabelLoading.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CategoriesReturnsToCats()
        Run(Sub()
                OpenGames()
                Forms.titles.MenuItem3.PerformClick()
                Assert.True(Forms.cats.Visible)
                Assert.False(Forms.titles.Visible)
                ' Leaving titles clears its Tag to "".
                Assert.Equal("", Forms.titles.Tag)
            End Sub)
    End Sub

    <Fact>
    Public Sub AdvertsCycleEveryAdtimeTicksWhileTitlesIsActive()
        Run(Sub()
                ' Taken before opening and its timer disabled, so only the ticks fired below
                ' count.
                Dim screen As titles = Forms.titles
                screen.TimerAds.Enabled = False
                OpenGames()
                ' Six ticks while titles is active; with adsno 2 from Settings they request add1,
                ' add2, add1.
                For tick As Integer = 1 To 6
                    Fire(screen, "TimerAds_Tick")
                Next
                ' Clearing Tag, as leaving titles does, stops requests: the next four ticks add
                ' none.
                screen.Tag = ""
                For tick As Integer = 1 To 4
                    Fire(screen, "TimerAds_Tick")
                Next
                Dim adverts As String()
                SyncLock WebRequests
                    ' Read under the lock, since log lines keep arriving from the server's reading
                    ' thread.
                    adverts = WebRequests.Where(Function(line) line.Contains("/options/add")).ToArray()
                End SyncLock
                Assert.Equal(3, adverts.Length)
                Assert.Contains("add1.htm", adverts(0))
                Assert.Contains("add2.htm", adverts(1))
                Assert.Contains("add1.htm", adverts(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub MaximizeAdvertEnlargesTheStripAndMinimizeRestoresIt()
        Run(Sub()
                OpenGames()
                Dim screen As titles = Forms.titles
                ' The strip's height before maximizing, compared after minimizing.
                Dim strip As Integer = screen.WebBrowser1.Height
                Tap(screen.ButtonMaxAD)
                Assert.Equal("Minimize AD", screen.ButtonMaxAD.Text)
                ' Maximized, the browser fills the client area above the button; the categories
                ' menu and the advert timer are off until the second tap restores them.
                Assert.Equal(screen.ClientSize.Height - screen.ButtonMaxAD.Height, screen.WebBrowser1.Height)
                Assert.False(screen.MenuItem3.Enabled)
                Assert.False(screen.TimerAds.Enabled)
                Tap(screen.ButtonMaxAD)
                Assert.Equal("Maximize AD", screen.ButtonMaxAD.Text)
                Assert.Equal(strip, screen.WebBrowser1.Height)
                Assert.True(screen.MenuItem3.Enabled)
                Assert.True(screen.TimerAds.Enabled)
            End Sub)
    End Sub
End Class
