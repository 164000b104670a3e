''' <summary>
''' Shows a web page and, when Back is pressed, returns to whichever screen opened it, chosen by
''' optioncalled, so the caller must set optioncalled before showing this form.
''' </summary>
Public Class pageloader
    ''' <summary>
    ''' "Search" returns to searchcab, "Feeds" returns to options, and any other value, including
    ''' Nothing, returns to titledisplay. Back clears it, so a caller that sets nothing returns to
    ''' titledisplay.
    ''' </summary>
    Public optioncalled As String
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If optioncalled = "Search" Then 'if the prevous page needing to be loaded was the search options page
            searchcab.Show()
            searchcab.BringToFront()
            Me.Hide()
        ElseIf optioncalled = "Feeds" Then
            options.Show()
            options.BringToFront()
            Me.Hide()
        Else 'if the prevous page needing to be loaded was the search results page
            titledisplay.Show()
            titledisplay.BringToFront()
            ' Only the titledisplay path stops the page from loading before this form is hidden.
            WebBrowser1.Stop()
            Me.Hide()
        End If
        optioncalled = Nothing
    End Sub

End Class
