<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonFeeds = New System.Windows.Forms.Button()
        Me.ButtonRemovecabs = New System.Windows.Forms.Button()
        Me.ButtonComment = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Back"
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(20, 20)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(200, 40)
        Me.ButtonSearch.Text = "Search"
        '
        'ButtonFeeds
        '
        Me.ButtonFeeds.Location = New System.Drawing.Point(20, 80)
        Me.ButtonFeeds.Name = "ButtonFeeds"
        Me.ButtonFeeds.Size = New System.Drawing.Size(200, 40)
        Me.ButtonFeeds.Text = "Feeds"
        '
        'ButtonRemovecabs
        '
        Me.ButtonRemovecabs.Location = New System.Drawing.Point(20, 140)
        Me.ButtonRemovecabs.Name = "ButtonRemovecabs"
        Me.ButtonRemovecabs.Size = New System.Drawing.Size(200, 40)
        Me.ButtonRemovecabs.Text = "Remove CABs"
        '
        'ButtonComment
        '
        Me.ButtonComment.Location = New System.Drawing.Point(20, 200)
        Me.ButtonComment.Name = "ButtonComment"
        Me.ButtonComment.Size = New System.Drawing.Size(200, 40)
        Me.ButtonComment.Text = "Comment"
        '
        'options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonComment)
        Me.Controls.Add(Me.ButtonRemovecabs)
        Me.Controls.Add(Me.ButtonFeeds)
        Me.Controls.Add(Me.ButtonSearch)
        Me.Menu = Me.mainMenu1
        Me.Name = "options"
        Me.Text = "Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents ButtonFeeds As System.Windows.Forms.Button
    Friend WithEvents ButtonRemovecabs As System.Windows.Forms.Button
    Friend WithEvents ButtonComment As System.Windows.Forms.Button
End Class
