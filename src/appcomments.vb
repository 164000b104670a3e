Imports System.Data.SqlClient

''' <summary>
''' Shows an app's details in a browser and, on demand, a comment panel in its place. Submit checks
''' the fields, inserts one row, clears the fields and returns to titledisplay. Cancel only brings
''' the details view back.
''' </summary>
Public Class appcomments

    ''' <summary>
    ''' Stretches the browser to the form's height and centres the panel across the form. At the
    ''' designed widths, 257 for the form and 223 for the panel, Left becomes 17. Top is set to 10
    ''' because the designer placed the panel at 159.
    ''' </summary>
    Private Sub appcomments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Height = Me.ClientSize.Height
        PanelComment.Left = CInt((Me.ClientSize.Width - PanelComment.Width) / 2)
        PanelComment.Top = 10
        TextBoxComment.Left = CInt((PanelComment.Width - TextBoxComment.Width) / 2)
        ButtonSubmit.Left = CInt((PanelComment.Width - ButtonSubmit.Width) / 2)

    End Sub

    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
        titledisplay.Show()
        titledisplay.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides the browser and turns off both menu items while the panel is open.
    ''' </summary>
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WebBrowser1.Hide()
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False
        InputPanel1.Enabled = True
        PanelComment.Visible = True
        PanelComment.BringToFront()
        TextBoxName.Focus()
    End Sub

    ''' <summary>
    ''' Checks the name, then the town, then the comment. Only the first empty field is reported and
    ''' focused, so a user who leaves all three empty sees only the name message. A value of spaces
    ''' passes, because only "" is refused.
    ''' </summary>
    Private Sub ButtonSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSubmit.Click

        If TextBoxName.Text = "" Then
            MessageBox.Show("You did not enter a name")
            TextBoxName.Focus()
        Else
            If TextBoxCity.Text = "" Then
                MessageBox.Show("You did not enter a town/city")
                TextBoxCity.Focus()
            Else
                If TextBoxComment.Text = "" Then
                    MessageBox.Show("You did not enter a comment")
                    TextBoxComment.Focus()
                Else
                    ' The panel is hidden before the insert. If the insert fails, the panel stays
                    ' hidden with the typed text still in its boxes.
                    InputPanel1.Enabled = False
                    PanelComment.Visible = False

                    Dim command As SqlCommand = cabxpress.CreateCommand

                    Dim sqlquery As String

                    ' The values are sent as parameters, so quotes typed by the user are stored as
                    ' text and are not read as SQL.
                    sqlquery = "INSERT INTO AppComments " _
                        + "(Appname, Comment, Subdate, Name, City, Author) " _
                        + "VALUES (@Appname, @Comment, @Subdate, @Name, @City, @Author)"

                    command.CommandText = sqlquery


                    ' Title and Author are taken from row titledisplay.rowno of the table named
                    ' tablename, so both must refer to the app being viewed.
                    command.Parameters.AddWithValue("@Appname", table_apps.Tables(tablename).Rows(titledisplay.rowno).Item("Title"))
                    command.Parameters.AddWithValue("@Comment", TextBoxComment.Text)
                    ' Now.Date drops the time of day: a comment sent at 14:35 is stored with
                    ' midnight of that day.
                    command.Parameters.AddWithValue("@Subdate", Now.Date)
                    command.Parameters.AddWithValue("@Name", TextBoxName.Text)
                    command.Parameters.AddWithValue("@City", TextBoxCity.Text)
                    command.Parameters.AddWithValue("@Author", table_apps.Tables(tablename).Rows(titledisplay.rowno).Item("Author"))

                    ' Any failure shows the full exception text and leaves the method, so the
                    ' fields are not cleared.
                    Try
                        command.ExecuteNonQuery()
                    Catch webex As System.Net.WebException
                        MessageBox.Show(webex.ToString)
                        Exit Sub
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString)
                        Exit Sub
                    End Try


                    ' Browser and menus are restored before hiding, so the form reopens in its
                    ' details view.
                    MessageBox.Show("Your comment has been submitted")
                    TextBoxComment.Text = ""
                    TextBoxName.Text = ""
                    TextBoxCity.Text = ""

                    WebBrowser1.Show()
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True
                    Me.Hide()
                    titledisplay.Show()
                    titledisplay.BringToFront()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Puts the cursor in the name box and shows the on-screen keyboard, whichever field was
    ''' active.
    ''' </summary>
    Private Sub Buttonkeypad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonkeypad.Click
        TextBoxName.Focus()
        InputPanel1.Enabled = True
    End Sub

    ''' <summary>
    ''' The form stays open and returns to the details view, and anything typed is lost.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        InputPanel1.Enabled = False
        PanelComment.Visible = False
        TextBoxComment.Text = ""
        TextBoxName.Text = ""
        TextBoxCity.Text = ""
        WebBrowser1.Show()
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        titledisplay.Show()
        titledisplay.BringToFront()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Unlike ButtonAdd_Click, this leaves both menu items enabled while the panel is open.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        WebBrowser1.Hide()
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True
        InputPanel1.Enabled = True
        PanelComment.Visible = True
        PanelComment.BringToFront()
        TextBoxName.Focus()
    End Sub
End Class
