''' <summary>
''' Runs the startup screen: on load it checks for a saved license file and sets the full-version
''' flag, or arms a timer that opens the license form. Clicking the connect image first checks that
''' the internet is reachable. It then opens the database and reads the first Settings row into
''' shared fields. It rejects the session unless Status is "CAB2.0", bumps the logon counter and
''' loads category names into the six slots of the cats form before showing it. Shared state such as
''' p_cats, table_cats and the database connection lives outside this class.
''' </summary>
Public Class startup

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Application.Exit()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim loggedon As Integer
        Dim response As System.Net.HttpWebResponse
        Dim cmd As SqlClient.SqlCommand
        Dim dataR As SqlClient.SqlDataReader
        Dim logon_statement As String
        ' Disabling the image stops a second click while this blocking handler runs; every early
        ' exit below re-enables it, except the Status rejection, which quits the application.
        PictureBox2.Enabled = False
        LabelConnectStatus.Visible = True
        LabelConnectStatus.Text = "Testing for Internet"
        ' The UI thread is busy until the handler returns, so Update forces the status label to
        ' repaint now.
        Me.Update()
        Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create("http://www.vendor.example")
        ' Timeout is in milliseconds, so the reachability probe gives up after 20 seconds.
        request.Timeout = 20000
        Try
            response = request.GetResponse()
            response.Close()
        Catch ex As System.Net.WebException
            ' Only a refused or failed connection gets the "not connected" message; any other
            ' WebException status falls through to the generic error below.
            If ex.Status = Net.WebExceptionStatus.ConnectFailure Then
                MessageBox.Show("It appears you are not connected to the internet, check your settings and try again")
                LabelConnectStatus.Visible = False
                PictureBox2.Enabled = True
                Exit Sub
            End If

            MessageBox.Show("error : " & ex.Message & ", try again later")
            LabelConnectStatus.Visible = False
            PictureBox2.Enabled = True
            Exit Sub
        End Try
        LabelConnectStatus.Text = "Connecting ....."
        Me.Update()
        ' A False result leaves the form as it was before the click, so the user can retry.
        If Not open_cabxpress() Then
            LabelConnectStatus.Visible = False
            PictureBox2.Enabled = True
            Exit Sub
        End If
        logon_statement = "SELECT * FROM Settings"
        cmd = New SqlClient.SqlCommand
        cmd.CommandText = logon_statement
        cmd.Connection = cabxpress
        dataR = cmd.ExecuteReader
        ' Only the first row of Settings is used.
        dataR.Read()
        loggedon = dataR.Item("Loggedon")
        loggedon = loggedon + 1
        adsno = dataR.Item("Adamnt")
        adsrnd = dataR.Item("Adrnd")
        proopt = dataR.Item("Proopt")
        adtime = dataR.Item("Adtime")
        ' Any Status other than "CAB2.0" is shown to the user as the message text, and the
        ' application then closes.
        If dataR.Item("Status") <> "CAB2.0" Then
            MessageBox.Show(dataR.Item("Status"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Application.Exit()
            Exit Sub
        End If
        ' The reader must be closed before ExecuteNonQuery, because the connection cannot run
        ' another command while a reader is open on it.
        dataR.Close()
        ' The UPDATE has no WHERE clause, so it writes the incremented count into every Settings
        ' row.
        logon_statement = "UPDATE Settings SET Loggedon='" & loggedon.ToString & "'"
        cmd.CommandText = logon_statement
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        fill_cats()
        ' Each of the six slots takes the row at p_cats and advances it, or hides itself once rows
        ' run out. With p_cats at 0 and 4 rows, slots 1–4 show rows 0–3, slots 5–6 are hidden, and
        ' p_cats ends at 4. It is not reset here, so the next click continues from 4.
        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            cats.Labelcat1.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            cats.PictureBox1.Visible = True
            cats.Labelcat1.Visible = True
            p_cats = p_cats + 1
        Else
            cats.PictureBox1.Visible = False
            cats.Labelcat1.Visible = False
        End If
        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            cats.Labelcat2.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            cats.PictureBox2.Visible = True
            cats.Labelcat2.Visible = True
            p_cats = p_cats + 1
        Else
            cats.PictureBox2.Visible = False
            cats.Labelcat2.Visible = False
        End If
        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            cats.Labelcat3.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            cats.PictureBox3.Visible = True
            cats.Labelcat3.Visible = True
            p_cats = p_cats + 1
        Else
            cats.PictureBox3.Visible = False
            cats.Labelcat3.Visible = False
        End If
        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            cats.Labelcat4.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            cats.PictureBox4.Visible = True
            cats.Labelcat4.Visible = True
            p_cats = p_cats + 1
        Else
            cats.PictureBox4.Visible = False
            cats.Labelcat4.Visible = False
        End If
        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            cats.Labelcat5.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            cats.PictureBox5.Visible = True
            cats.Labelcat5.Visible = True
            p_cats = p_cats + 1
        Else
            cats.PictureBox5.Visible = False
            cats.Labelcat5.Visible = False
        End If
        If table_cats.Tables("Cats").Rows.Count > p_cats Then
            cats.Labelcat6.Text = table_cats.Tables("Cats").Rows(p_cats).Item("Cat")
            cats.PictureBox6.Visible = True
            cats.Labelcat6.Visible = True
            p_cats = p_cats + 1
        Else
            cats.PictureBox6.Visible = False
            cats.Labelcat6.Visible = False
        End If
        LabelConnectStatus.Visible = False
        PictureBox2.Enabled = True
        Me.Update()
        cats.Show()
        cats.BringToFront()
        cats.Tag = "TRUE"
    End Sub

    Private Sub startup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stream As System.IO.StreamReader
        Dim entry As Integer
        Dim key As Integer
        ' Any failure to delete this file is swallowed, so startup continues regardless.
        If System.IO.File.Exists("\windows\ddplic.dat") Then
            Try
                System.IO.File.Delete("\windows\ddplic.dat")
            Catch ex As Exception
            End Try
        End If
        If System.IO.File.Exists("\windows\ceinsdata2.dat") Then
            stream = New System.IO.StreamReader("\windows\ceinsdata2.dat")
            installid = stream.ReadLine
            keycode = stream.ReadLine
            ' Assigning the read strings to Integer converts them implicitly, so a non-numeric
            ' line throws here.
            entry = installid
            key = keycode
            entry = entry * 5
            ' "/" yields a Double, and assigning it back to an Integer rounds it to the nearest
            ' whole number, so each step's rounding affects the final value compared with the key.
            entry = entry / 48
            entry = entry * 6
            entry = entry + 500
            entry = entry * 8
            If entry = key Then
                fullv = True
            End If
            stream.Close()
        Else
            ' Without the license data, the license form is opened from the timer tick rather than
            ' during Load.
            Timer1.Enabled = True
        End If


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the license form is opened only once.
        Timer1.Enabled = False
        license.Show()
        license.BringToFront()
    End Sub
End Class
