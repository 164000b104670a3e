''' <summary>
''' Finds every .cab file on the device and deletes the ones the user checks. MenuItem1 works as a
''' two-state button: "Search" walks the whole file system through DirSearch and scanfiles, which
''' fill the shared cabfile array and filecounter, and then lists the file names. The label then
''' becomes "Delete Selected", which deletes the checked files, clears everything and goes back to
''' "Search". List positions match cabfile positions, so the list must not be reordered or edited
''' between the two steps.
''' </summary>
Public Class Removecabs
    ''' <summary>
    ''' Holds full paths in the order they were found; its upper bound is always at least
    ''' filecounter, so slot filecounter is free for the next find.
    ''' </summary>
    Public cabfile(1) As String
    ''' <summary>
    ''' Number of paths stored in cabfile, which is also the number of list items after a search.
    ''' </summary>
    Public filecounter As Integer = 0

    Private Sub RemoveCabs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
       
        ' Fills the client area with a 5 pixel margin, so a 240x268 client gives a 230x258 list
        ' with a 228 wide column.
        ListView1.Left = 5 ''Moving listview to the top

        ListView1.Top = 5
        ListView1.Width = Me.ClientRectangle.Width - 10
        ListView1.Height = Me.ClientRectangle.Height - 10
        ListView1.Columns(0).Width = ListView1.Width - 2
        MessageBox.Show("Note : removing a CAB file does not remove the installed App, it only removes the CAB file that was downloaded and used to install the App", "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

    End Sub
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem1.Click
        Dim arraycounter As Integer
        Dim searchcounter As Integer
        If MenuItem1.Text = "Search" Then 'The option selected is search
            ListView1.Items.Clear()
            'Clearing the list and files found
            ReDim cabfile(1)
            filecounter = 0
            ListView1.Columns(0).Text = "Searching.." 'giving feedback to the user whilst searching for cab files
            ListView1.Update()
            ' The root is scanned on its own here because DirSearch only scans the subdirectories
            ' of the path it is given.
            scanfiles("\")
            DirSearch("\")
            ListView1.Columns(0).Text = "Cab Files" 'giving feedback to the user that the search has ended
            ListView1.Update()
            For arraycounter = 0 To filecounter - 1
                Dim listtoadd As New ListViewItem
                listtoadd.Text = cabfile(arraycounter)
                ' Walks back from the last character to the last directory separator (a backslash
                ' on the device), so "\Storage\App.cab" is shown as "App.cab"; a path with no
                ' separator is shown whole.
                For searchcounter = listtoadd.Text.Length - 1 To 0 Step -1
                    If listtoadd.Text.Substring(searchcounter).StartsWith(IO.Path.DirectorySeparatorChar) Then
                        listtoadd.Text = listtoadd.Text.Substring(searchcounter + 1)
                        Exit For
                    End If
                Next
                ListView1.Items.Add(listtoadd) 'add it to the list
            Next
            ' A For loop that never runs leaves arraycounter at 0, otherwise it ends at
            ' filecounter, so 0 means nothing was found and the menu stays on "Search".
            If arraycounter = 0 Then 'Cab files were not found on the device
                MessageBox.Show("No Cab files found")
                Exit Sub
            End If
            MenuItem1.Text = "Delete Selected"
        ElseIf MenuItem1.Text = "Delete Selected" Then
            Dim cancel As Boolean = False 'User decides to cancel
            Dim deleted As Integer = 0
            ' List item arraycounter matches cabfile(arraycounter) because the items were added in
            ' the same order as the paths.
            For arraycounter = 0 To ListView1.Items.Count - 1
                If ListView1.Items.Item(arraycounter).Checked Then
                    'Deleting selected files from device.
                    Try
                        ' deleted ends up counting only successful deletes, since a failure takes
                        ' the increment back and sets cancel, which skips the no-selection
                        ' message.
                        deleted = deleted + 1
                        System.IO.File.Delete(cabfile(arraycounter))
                    Catch ex As Exception
                        MessageBox.Show("Error cannot delete file" & cabfile(arraycounter)) 'Information on what has happened
                        cancel = True
                        deleted = deleted - 1

                    End Try

                End If
            Next
            If deleted = 0 And Not cancel Then ' there was no files selected
                MessageBox.Show("You did not select any files to delete")
                Exit Sub
            End If
            MessageBox.Show(deleted.ToString + " " + "Cab files successfully removed from device")
            ListView1.Items.Clear()
            ' Resetting the array, counter and label makes the next press start a fresh search.
            ReDim cabfile(1)
            filecounter = 0
            MenuItem1.Text = "Search"
        End If
        
    End Sub
    Function scanfiles(ByVal dirpath As String) As Boolean 'Searching the specified directory to look for certain files
        Dim filesfound As Short = 0

        ' Only the given directory is read here; recursion into subdirectories comes from
        ' DirSearch.
        For Each singlefile As String In System.IO.Directory.GetFiles(dirpath, "*.cab")

            ' Store first, then grow: after the third find filecounter is 3 and cabfile is resized
            ' to 4 slots, keeping the earlier paths.
            cabfile(filecounter) = singlefile
            filecounter = filecounter + 1
            filesfound = 1 'A file has been found
            ReDim Preserve cabfile(filecounter) 'Create more room for files if they are found
        Next
        If filesfound = 1 Then
            Return True 'Files were found
        End If
        Return False
    End Function
    Private Sub DirSearch(ByVal startDir As String) 'Searching starting directory "startdir" for sub-directories
        ' Depth first, so each directory is scanned and then all of its subdirectories before the
        ' next sibling.
        For Each nextDir As String In System.IO.Directory.GetDirectories(startDir) ' searching for directories
            scanfiles(nextDir)
            DirSearch(nextDir)
        Next
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' The list and cabfile are left as they are, so returning to this form shows the same
        ' results.
        options.Show()
        options.BringToFront()
        Me.Hide()
    End Sub
End Class
