Imports System.Data.SqlClient
''' <summary>
''' Holds shared state and data access for the forms: one SQL connection, datasets for categories,
''' apps and app comments, and image slots. open_cabxpress builds the connection string and opens
''' cabxpress, which fill_cats, fill_apps and fill_appcomments then read through. loadimage and
''' readpage fetch over HTTP and turn failures into a fallback image or an empty string, and
''' make_key builds the digit string the licence form stores as the install id.
''' </summary>
Module dataaccess
    ''' <summary>
    ''' One connection is shared by every query here and by the Comment form; commands executed
    ''' directly need it open first.
    ''' </summary>
    Public cabxpress As New SqlConnection
    Public table_cats As New DataSet
    Public table_apps As New DataSet
    Public table_appcomments As New DataSet
    Public fullv As Boolean = False
    Public urlhead As String = "http://www.appcatalog.example/datafocx2009/"
    Public p_cats As Integer = 0
    Public p_apps As Integer = 0
    Public adsno As Integer
    Public adsrnd As Integer
    Public proopt As Int16
    Public adtime As Integer
    ''' <summary>
    ''' VB array bounds are inclusive, so this has six entries, indexes 0 to 5.
    ''' </summary>
    Public titlearray(5) As Integer
    Public keycode As String
    Public installid As String
    Public tablename As String
    Public pword As String = "YOUR_DB_PASSWORD"
    Public dataID As String = "YOUR_DB_USER"
    Public datasub As String = "0000000"
    Public img1 As System.Drawing.Image
    Public img2 As System.Drawing.Image
    Public img3 As System.Drawing.Image
    Public img4 As System.Drawing.Image
    Public img5 As System.Drawing.Image
    Public img6 As System.Drawing.Image
    Public kyg As String
    ''' <summary>
    ''' Appends six random digits from 1 to 9 to kyg as it stands, so zero never appears; for
    ''' example Rnd 0.5 gives Int(4.5) + 1 = 5, adding "5".
    ''' </summary>
    Sub make_key()
        Dim loopx As Integer
        For loopx = 1 To 6
            Randomize()
            Dim Keycodevalue As Integer = Int(Rnd() * 9) + 1
            If Keycodevalue = 1 Then kyg = kyg + "1"
            If Keycodevalue = 2 Then kyg = kyg + "2"
            If Keycodevalue = 3 Then kyg = kyg + "3"
            If Keycodevalue = 4 Then kyg = kyg + "4"
            If Keycodevalue = 5 Then kyg = kyg + "5"
            If Keycodevalue = 6 Then kyg = kyg + "6"
            If Keycodevalue = 7 Then kyg = kyg + "7"
            If Keycodevalue = 8 Then kyg = kyg + "8"
            If Keycodevalue = 9 Then kyg = kyg + "9"
        Next
    End Sub
    Function open_cabxpress() As Boolean
        cabxpress.ConnectionString = "Data Source=catalogdb." + datasub + ".dbhost.example; Initial Catalog=cabxpress; User ID=" + dataID + "; Password=" + pword + ";"
        ' A failed open returns False; only a WebException also shows a message.
        Try
            cabxpress.Open()
        Catch ex As System.Net.WebException
            MessageBox.Show(ex.ToString)
            Return False
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Sub close_cabxpress()
        ' Errors on close are swallowed, so calling this when the connection is not open raises
        ' nothing.
        Try
            cabxpress.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears table_cats and reloads every category, highest Noof first; any error ends the
    ''' application. SqlDataAdapter.Fill opens a closed connection itself and closes it again
    ''' afterwards.
    ''' </summary>
    Sub fill_cats()
        table_cats.Clear()
        Dim sqlquery = "SELECT * FROM Cats ORDER BY Noof DESC"
        Dim adapter As New SqlDataAdapter(sqlquery, cabxpress)
        Try
            adapter.Fill(table_cats, "Cats")
        Catch ex As System.Net.WebException
            MessageBox.Show(ex.ToString)
            Application.Exit()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Application.Exit()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Loads visible apps of one category, newest subdate first, into a table named after that
    ''' category; table_apps is not cleared, so tables for earlier categories stay. Returns False
    ''' after showing any error.
    ''' </summary>
    Function fill_apps(ByVal category As String) As Boolean
        Dim sqlquery = "SELECT * FROM MainApps WHERE Cat=@Cat AND Visible='1' ORDER by subdate DESC"
        Dim adapter As New SqlDataAdapter(sqlquery, cabxpress)
        ' If maps Nothing to an empty string so the parameter always carries a value.
        adapter.SelectCommand.Parameters.AddWithValue("@Cat", If(category, ""))
        Try
            adapter.Fill(table_apps, category)
        Catch ex As System.Net.WebException
            MessageBox.Show(ex.ToString)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return False
        End Try
        Return True
    End Function
    Function fill_appcomments(ByVal appname As String, ByVal author As String) As Boolean
        ' Clearing first keeps only the comments for this app name and author pair, newest first.
        table_appcomments.Clear()
        Dim sqlquery = "SELECT * FROM AppComments WHERE Appname=@Appname AND Author=@Author ORDER BY Subdate DESC"
        Dim adapter As New SqlDataAdapter(sqlquery, cabxpress)
        adapter.SelectCommand.Parameters.AddWithValue("@Appname", If(appname, ""))
        adapter.SelectCommand.Parameters.AddWithValue("@Author", If(author, ""))
        Try
            adapter.Fill(table_appcomments, "AppComments")
        Catch ex As System.Net.WebException
            MessageBox.Show(ex.ToString)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return False
        End Try
        Return True
    End Function
    Public Function loadimage(ByVal imagelink As String) As Bitmap
        Dim request As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(imagelink), System.Net.HttpWebRequest)
        request.Timeout = 5000
        Try
            ' The picture is copied out of the response's stream, which a Bitmap built on it needs
            ' open, and the response is closed on every path.
            Using response As System.Net.HttpWebResponse = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
                Using picture As New Bitmap(response.GetResponseStream())
                    Return New Bitmap(picture)
                End Using
            End Using
        Catch ex As System.Net.WebException
            ' Only a WebException falls back to the bundled error image; other failures, such as
            ' an undecodable stream, reach the caller.
            Return My.Resources.images.errorimage
        End Try
    End Function
    ''' <summary>
    ''' Returns the whole body decoded with the system default encoding; any failure returns an
    ''' empty string, so callers cannot tell a failure from an empty page.
    ''' </summary>
    Public Function readpage(ByVal url As String) As String
        Dim stream As System.IO.Stream
        Dim response As System.Net.HttpWebResponse
        Dim request As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        Dim pagetext As String
        Try
            response = CType(request.GetResponse(), System.Net.HttpWebResponse)
            stream = response.GetResponseStream()
            Dim reader As New System.IO.StreamReader(stream, System.Text.Encoding.Default)
            pagetext = reader.ReadToEnd()
            response.Close()
            stream.Close()
            Return pagetext
        Catch ex As System.Net.WebException
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module
