Imports System.Net
Imports System.Data.SqlClient

''' <summary>
''' Sends a problem report about the app shown in titledisplay to the Brokenlink table. Submit
''' builds a parameterised INSERT on dataaccess.cabxpress, takes Title and Author from the row of
''' dataaccess.table_apps at titledisplay.rowno, and joins the labels of the checked boxes into the
''' comment. Back and a successful submit both return to titledisplay, while an error keeps this
''' form open.
''' </summary>
Public Class ReportApp

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'Reporting an app
        'Set up the report to be submitted
        Dim command As SqlCommand = dataaccess.cabxpress.CreateCommand ' sets up the ability to send SQL commands to the database
        Dim comments As String = ""
        Dim query As String = "INSERT INTO Brokenlink (Title,Author,Comment) VALUES (@Title,@Author,@Comment)" 'SQL command to insert into table
        command.CommandText = query 'Defining what type of query it is      
        ' titledisplay.rowno must point at the selected app's row in the current table, or the
        ' wrong app is reported.
        command.Parameters.AddWithValue("@Title", dataaccess.table_apps.Tables(dataaccess.tablename).Rows(titledisplay.rowno)("Title")) 'using parameters to prevent SQL injection
        command.Parameters.AddWithValue("@Author", dataaccess.table_apps.Tables(dataaccess.tablename).Rows(titledisplay.rowno)("Author")) 'using parameters to prevent SQL injection
        'Get what has been selected
        If CheckBox1.Checked Then
            ' Labels are appended in box order, each later one with a leading ", " that is
            ' trimmed off below when box 1 is not checked.
            comments = comments + "Download not working"
        End If
        If CheckBox2.Checked Then
            comments = comments + ", Incorrect License"
        End If
        If CheckBox3.Checked Then
            comments = comments + ", App malicious"
        End If
        comments = comments.TrimStart(","c, " "c)


        ' An empty comment means no box was checked, so nothing is sent and the form stays open.
        If comments = "" Then 'If the user has not selected any of the categories
            MessageBox.Show("You have not selected anything", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            command.Parameters.AddWithValue("@Comment", comments)
        End If
        Try
            command.ExecuteNonQuery() ' Command is executed

        Catch ex As System.Net.WebException 'if network connection is not working display a message stating so
            MessageBox.Show(ex.ToString())
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try
        MessageBox.Show("Your report has been submitted, thankyou", "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        'Completing of report has been compelete so sending back to titledisplay
        titledisplay.Show()
        titledisplay.BringToFront()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The checkbox states are kept for the next visit because the form is only hidden, not closed.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        titledisplay.Show()
        titledisplay.BringToFront()
        Me.Hide()
    End Sub
End Class
