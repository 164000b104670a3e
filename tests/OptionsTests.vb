Imports System.IO

''' <summary>The options screen and what it opens.</summary>
<Collection("device")>
Public Class OptionsTests

    ''' <summary>Opens options the way the user does: connect, then cats' Options.</summary>
    Private Sub OpenOptions()
        Connect()
        ' MenuItem3 on cats is Options; Connect must come first, since cats is reached only after
        ' connecting.
        Forms.cats.MenuItem3.PerformClick()
    End Sub

    <Fact>
    Public Sub OptionsOpensEachEntryAndBackReturnsToIt()
        Run(Sub()
                OpenOptions()
                ' Kept in a variable so the same form can be checked after each round trip.
                Dim screen As options = Forms.options
                Assert.True(screen.Visible)
                ' With the seeded settings, whose Proopt of 1 StartupTests checks after
                ' connecting, the menu item offers unlocking.
                Assert.Equal("Unlock Pro", screen.MenuItem2.Text)
                Assert.True(screen.MenuItem2.Enabled)
                ' Each tuple holds an options button, the form it opens and that form's menu item
                ' that leads back, visited in this order.
                Dim entries As New List(Of Tuple(Of Control, Form, MenuItem)) From {
                    Tuple.Create(Of Control, Form, MenuItem)(screen.ButtonSearch, Forms.searchcab, Forms.searchcab.MenuItem1),
                    Tuple.Create(Of Control, Form, MenuItem)(screen.ButtonFeeds, Forms.pageloader, Forms.pageloader.MenuItem1),
                    Tuple.Create(Of Control, Form, MenuItem)(screen.ButtonRemovecabs, Forms.Removecabs, Forms.Removecabs.MenuItem2),
                    Tuple.Create(Of Control, Form, MenuItem)(screen.ButtonComment, Forms.Comment, Forms.Comment.MenuItem1)}
                For Each entry In entries
                    Tap(entry.Item1)
                    ' The form's Name is the assertion message, so a failure says which entry
                    ' broke.
                    Assert.True(entry.Item2.Visible, entry.Item2.Name)
                    Assert.False(screen.Visible, entry.Item2.Name)
                    ' Going back must hide the entry's form and show options again; both are
                    ' checked before the next entry.
                    entry.Item3.PerformClick()
                    Assert.True(screen.Visible, entry.Item2.Name)
                    Assert.False(entry.Item2.Visible, entry.Item2.Name)
                Next
                ' MenuItem1 on options leads back to cats.
                screen.MenuItem1.PerformClick()
                Assert.True(Forms.cats.Visible)
                Assert.False(screen.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnlockProIsOfferedOnlyToAnUnpaidCopyWithProopt1()
        Run(Sub()
                ' Set before connecting, because connecting reads Settings; with Proopt 0 the item
                ' is blank and disabled.
                Sql("UPDATE Settings SET Proopt=0")
                OpenOptions()
                Assert.Equal("", Forms.options.MenuItem2.Text)
                Assert.False(Forms.options.MenuItem2.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnlockProStoresTheKeyWithTheInstallIdAndTheNextStartChecksIt()
        Run(Sub()
                ' The install file holds the install id on line one and a key on line two; "0"
                ' here marks the copy as unpaid.
                File.WriteAllLines("\windows\ceinsdata2.dat", {"123456", "0"})
                OpenOptions()
                ' Set before the click, so Answer types "1" into the input box that Unlock Pro
                ' opens.
                InputAnswer = "1"
                Forms.options.MenuItem2.PerformClick()
                ' The typed key replaces line two and the install id is kept.
                Assert.Equal({"123456", "1"}, ReadFile("\windows\ceinsdata2.dat"))
            End Sub)
        ' A new Run means a new device folder and new forms, so the file is written again as the
        ' first Run left it.
        Run(Sub()
                File.WriteAllLines("\windows\ceinsdata2.dat", {"123456", "1"})
                Forms.startup.Show()
                Assert.Equal("1", keycode)
                ' The key "1" is read into keycode, but fullv stays False, so this key does not
                ' make the copy full for id 123456.
                Assert.False(fullv)
            End Sub)
    End Sub

    <Fact>
    Public Sub FeedsOpensTheFeedsPageAndSendFeedbackAddsAComment()
        Run(Sub()
                OpenOptions()
                Tap(Forms.options.ButtonFeeds)
                ' optioncalled is how pageloader knows which page was asked for; ButtonFeeds sets
                ' "Feeds".
                Assert.Equal("Feeds", Forms.pageloader.optioncalled)
                Assert.True(Forms.pageloader.Visible)
                ' Back to options first, since ButtonComment lives there.
                Forms.pageloader.MenuItem1.PerformClick()
                Tap(Forms.options.ButtonComment)
                Forms.Comment.TextBox1.Text = "ann@example.com"
                Forms.Comment.TextBox2.Text = "Nice catalogue"
                Forms.Comment.MenuItem2.PerformClick()
                ' One row is expected in Comments, read back with its email and comment joined by
                ' "|".
                Assert.Equal("ann@example.com|Nice catalogue", Sql("SELECT Email || '|' || Comment FROM Comments"))
                ' The confirmation was closed by Answer, and options is showing again afterwards.
                Assert.Equal("Your comment has been submitted", Messages.Last())
                Assert.True(Forms.options.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub RemoveCabsListsTheCabFilesByNameAndDeletesTheCheckedOnes()
        Run(Sub()
                ' One cab at the top, one in Storage, and a text file that must not be listed.
                Directory.CreateDirectory("\/Storage")
                File.WriteAllText("\/first.cab", "")
                File.WriteAllText("\/Storage/second.cab", "")
                File.WriteAllText("\/readme.txt", "")
                OpenOptions()
                Tap(Forms.options.ButtonRemovecabs)
                Dim screen As Removecabs = Forms.Removecabs
                ' The first click searches; the list shows bare file names, with no folder and
                ' without readme.txt.
                screen.MenuItem1.PerformClick()
                Assert.Equal({"first.cab", "second.cab"}, screen.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                ' Checks second.cab only, so first.cab must survive the deletion.
                screen.ListView1.Items(1).Checked = True
                screen.MenuItem1.PerformClick()
                Assert.True(File.Exists("\/first.cab"))
                Assert.False(File.Exists("\/Storage/second.cab"))
                Assert.Equal("1 Cab files successfully removed from device", Messages.Last())
                ' After deleting, the menu item's caption goes back to Search, so the next click
                ' searches again.
                Assert.Equal("Search", screen.MenuItem1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RemoveCabsSaysSoWhenNoneAreFoundOrNoneAreChecked()
        Run(Sub()
                OpenOptions()
                Tap(Forms.options.ButtonRemovecabs)
                ' With no cab files the search reports so, and the caption stays Search.
                Forms.Removecabs.MenuItem1.PerformClick()
                Assert.Equal("No Cab files found", Messages.Last())
                Assert.Equal("Search", Forms.Removecabs.MenuItem1.Text)
                File.WriteAllText("\/first.cab", "")
                ' Searches again, now finding first.cab, then clicks a second time without
                ' checking any item.
                Forms.Removecabs.MenuItem1.PerformClick()
                Forms.Removecabs.MenuItem1.PerformClick()
                Assert.Equal("You did not select any files to delete", Messages.Last())
                Assert.True(File.Exists("\/first.cab"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SearchFindsVisibleAppsByTitleOrDescription()
        Run(Sub()
                OpenOptions()
                Tap(Forms.options.ButtonSearch)
                ' Four characters, one more than the length refused below.
                Forms.searchcab.TextBox1.Text = "golf"
                ' PictureBox1 on searchcab runs the search and opens titles on the "searchresults"
                ' table.
                Tap(Forms.searchcab.PictureBox1)
                Assert.True(Forms.titles.Visible)
                Assert.Equal("searchresults", tablename)
                Assert.Equal("Golf 1.0", Forms.titles.LabelApp1.Text)
                ' Only one app matches, so rows after the first stay hidden.
                Assert.False(Forms.titles.LabelApp2.Visible)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub SearchRefusesShortTextAndSaysWhenNothingMatches()
        Run(Sub()
                OpenOptions()
                Tap(Forms.options.ButtonSearch)
                ' Three characters are refused before any query runs.
                Forms.searchcab.TextBox1.Text = "gol"
                Tap(Forms.searchcab.PictureBox1)
                Assert.Equal("Search text must be greather than 3 characters", Messages.Last())
                ' Expected to match no visible app, so titles never opens.
                Forms.searchcab.TextBox1.Text = "withdrawn"
                Tap(Forms.searchcab.PictureBox1)
                Assert.Equal("No results for : withdrawn", Messages.Last())
                Assert.False(Forms.titles.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub WebCabSearchOpensThePageAndBackReturnsToSearch()
        Run(Sub()
                OpenOptions()
                Tap(Forms.options.ButtonSearch)
                ' PictureBox2 on searchcab opens the web search page through pageloader with
                ' optioncalled "Search".
                Tap(Forms.searchcab.PictureBox2)
                Assert.Equal("Search", Forms.pageloader.optioncalled)
                Assert.True(Forms.pageloader.Visible)
                ' Back from this page returns to searchcab, not to options.
                Forms.pageloader.MenuItem1.PerformClick()
                Assert.True(Forms.searchcab.Visible)
                Assert.False(Forms.pageloader.Visible)
            End Sub)
    End Sub
End Class
