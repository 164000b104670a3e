Imports System.Data.SqlClient
''' <summary>
''' Sends an optional e-mail address and a comment of up to 300 characters as one row to the
''' Comments table over the shared cabxpress connection, then returns to the options form.
''' </summary>
Public Class Comment

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        options.Show()
        options.BringToFront()
        InputPanel1.Enabled = False
        Me.Hide()
    End Sub
    ''' <summary>
    ''' ExecuteNonQuery needs cabxpress already open; on any failure the error is shown and the
    ''' typed text stays on the form for another try.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim command As SqlCommand = cabxpress.CreateCommand
        Dim sqlquery = "INSERT INTO Comments (Email, Comment) VALUES (@Email, @Comment)"
        command.CommandText = sqlquery
        command.Parameters.AddWithValue("@Email", TextBox1.Text)
        command.Parameters.AddWithValue("@Comment", TextBox2.Text)
        Try
            command.ExecuteNonQuery()
        Catch ex As System.Net.WebException
            MessageBox.Show(ex.ToString)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try
        MessageBox.Show("Your comment has been submitted")
        ' The boxes are cleared only after a successful insert, so the next visit starts empty.
        TextBox1.Text = ""
        TextBox2.Text = ""
        options.Show()
        options.BringToFront()
        Me.Hide()
    End Sub


End Class
