''' <summary>
''' Runs first-run licence acceptance: Decline exits, while Accept makes an install id with
''' make_key, overwrites a file with it and a "0" line, then shows startup.
''' </summary>
Public Class license

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Application.Exit()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        make_key()
        installid = kyg
        Dim fout As New IO.StreamWriter("\windows\ceinsdata2.dat", False)
        fout.WriteLine(installid)
        fout.WriteLine("0")
        fout.Close()
        startup.Show()
        startup.BringToFront()
        Me.Hide()
    End Sub

End Class
