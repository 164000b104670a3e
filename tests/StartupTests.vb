Imports System.Text.RegularExpressions

''' <summary>The licence, connecting, paging categories and exiting.</summary>
<Collection("device")>
Public Class StartupTests

    <Fact>
    Public Sub FirstRunLicenceAcceptWritesTheInstallFileAndNextStartIsUnpaid()
        Run(Sub()
                ' A fresh device folder has no install file, so startup brings up the licence; it
                ' may appear only after startup's timers run, hence Pump.
                Forms.startup.Show()
                Assert.True(Pump(Function() Forms.license.Visible))
                Forms.license.MenuItem1.PerformClick()
                Dim lines As String() = ReadFile("\windows\ceinsdata2.dat")
                ' A new install id is six digits, each from 1 to 9.
                Assert.Matches("^[1-9]{6}$", lines(0))
                ' Line two "0" marks the copy as unpaid.
                Assert.Equal("0", lines(1))
                Assert.True(Forms.startup.Visible)
                Assert.False(Forms.license.Visible)
            End Sub)
        Run(Sub()
                ' With an install file present, startup loads it instead of showing the licence.
                IO.File.WriteAllLines("\windows\ceinsdata2.dat", {"123456", "1"})
                Forms.startup.Show()
                ' Pumps for the full 10 seconds so startup's timers have had their chance to open
                ' the licence.
                Pump(Function() False)
                Assert.Equal("123456", installid)
                Assert.False(fullv)
                Assert.False(Forms.license.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeclineAndExitEndTheProgram()
        Run(Sub()
                Forms.startup.Show()
                Pump(Function() Forms.license.Visible)
                Dim licence As license = Forms.license
                ' MenuItem2 on the licence declines and disposes it.
                licence.MenuItem2.PerformClick()
                Assert.True(licence.IsDisposed)
            End Sub)
        Run(Sub()
                Dim start As startup = Forms.startup
                start.Show()
                ' MenuItem1 on startup is Exit and disposes startup.
                start.MenuItem1.PerformClick()
                Assert.True(start.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectReadsSettingsCountsTheLogonAndListsTheFirstSixCategories()
        Run(Sub()
                Connect()
                ' The first six categories in their listed order fill all six rows.
                Assert.Equal({"Games", "Tools", "Web", "Music", "Office", "Themes"}, Categories())
                Assert.True(Forms.cats.Visible)
                ' The seeded Loggedon of 5 becomes 6 after one successful connect; the failed
                ' connect below leaves it at 5.
                Assert.Equal(6, CInt(Sql("SELECT Loggedon FROM Settings")))
                ' adsno, proopt and adtime are read from Settings while connecting.
                Assert.Equal(2, adsno)
                Assert.Equal(1, CInt(proopt))
                Assert.Equal(1, adtime)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectWithoutTheWebServerSaysNotConnectedAndCanBeTriedAgain()
        ' The server goes down outside Run, and Finally brings it back even when an assertion
        ' fails, so later tests still have it.
        WebDown()
        Try
            Run(Sub()
                    Connect()
                    ' Single also proves no other message box was shown.
                    Assert.Equal("It appears you are not connected to the internet, check your settings and try again", Messages.Single())
                    ' After the failure the connect picture is enabled again and the status label
                    ' hidden, so the user can retry.
                    Assert.True(Forms.startup.PictureBox2.Enabled)
                    Assert.False(Forms.startup.LabelConnectStatus.Visible)
                    Assert.Equal(5, CInt(Sql("SELECT Loggedon FROM Settings")))
                End Sub)
        Finally
            WebUp()
        End Try
    End Sub

    <Fact>
    Public Sub ConnectWithoutTheDatabaseCanBeTriedAgain()
        Run(Sub()
                ' Killed inside Run, after Run has rebuilt the data.
                database.Kill()
                database.WaitForExit()
                Try
                    Connect()
                Finally
                    ' Restarted with the killed process's own arguments, so it serves the same
                    ' database file; Start returns only once it listens again.
                    database = Start("dotnet", database.StartInfo.Arguments, 1433)
                End Try
                Assert.True(Forms.startup.PictureBox2.Enabled)
                Assert.False(Forms.startup.LabelConnectStatus.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectWithAnotherStatusShowsItAndExits()
        Run(Sub()
                ' Any status text other than the normal one is shown to the user and ends the
                ' program.
                Sql("UPDATE Settings SET Status='Closed for repairs'")
                Dim start As startup = Forms.startup
                start.Show()
                Tap(start.PictureBox2)
                Assert.Equal("Closed for repairs", Messages.First())
                Assert.True(start.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub CategoriesPageBySixAndSayNoMoreAtEitherEnd()
        Run(Sub()
                Connect()
                ' MenuItem2 is next page: eight categories give a first page of six and a second
                ' of two, leaving rows three to six hidden.
                Forms.cats.MenuItem2.PerformClick()
                Assert.Equal({"Maps", "School"}, Categories())
                Assert.False(Forms.cats.PictureBox3.Visible)
                ' Next on the last page says "No more" and leaves the page as it was.
                Forms.cats.MenuItem2.PerformClick()
                Assert.Equal("No more", Messages.Last())
                Assert.Equal({"Maps", "School"}, Categories())
                ' MenuItem1 is previous page; on the first page it says "No more", the second
                ' message of the test.
                Forms.cats.MenuItem1.PerformClick()
                Assert.Equal({"Games", "Tools", "Web", "Music", "Office", "Themes"}, Categories())
                Forms.cats.MenuItem1.PerformClick()
                Assert.Equal(2, Messages.Count)
                Assert.Equal("No more", Messages.Last())
            End Sub)
    End Sub

    ''' <summary>The names of the categories on cats' visible rows.</summary>
    Private Function Categories() As String()
        ' Only rows with a visible label count, so a part-filled page yields fewer than six names.
        Dim labels As Label() = {Forms.cats.Labelcat1, Forms.cats.Labelcat2, Forms.cats.Labelcat3, Forms.cats.Labelcat4, Forms.cats.Labelcat5, Forms.cats.Labelcat6}
        Return labels.Where(Function(l) l.Visible).Select(Function(l) l.Text).ToArray()
    End Function
End Class
