''' <summary>
''' Clicks Form1's menu items for saving the last capture to the desktop, opening the save folder
''' and showing the About window, then checks the desktop files, the path handed to xdg-open and the
''' label texts.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub SaveLastCopiesTheLastCaptureToTheDesktop()
        Dim Before As Integer = Snaps(Desktop).Length
        Ui(Sub()
               My.Settings.Reset()
               My.Forms.Form1.LastSS = Nothing
               My.Forms.Form1.MenuItem7.PerformClick()
           End Sub)
        ' With LastSS cleared no desktop file appears, so saving needs an earlier capture.
        Assert.Equal(Before, Snaps(Desktop).Length)

        Ui(Sub()
               My.Forms.Form1.MenuItem1.PerformClick()
               My.Forms.Form1.MenuItem7.PerformClick()
               ' Two clicks for one capture still leave one matching copy, and the desktop copy is
               ' named .jpeg rather than .jpg.
               My.Forms.Form1.MenuItem7.PerformClick() ' twice for the same capture
           End Sub)
        Dim Name As String = Ui(Function() My.Forms.Form1.SaveSnap.FileName)
        Assert.Equal(File.ReadAllBytes(Path.Combine(SnapFolder, Name + ".jpg")), File.ReadAllBytes(Path.Combine(Desktop, Name + ".jpeg")))
    End Sub

    <Fact>
    Public Sub BrowseHandsTheSaveFolderToXdgOpen()
        Dim Handed As String = XdgOpen()
        Ui(Sub()
               My.Settings.Reset()
               My.Forms.Form1.MenuItem8.PerformClick()
           End Sub)
        Assert.True(WaitFor(Function() File.Exists(Handed) AndAlso File.ReadAllText(Handed) <> ""))
        ' Trim drops the newline that the fake xdg-open's echo writes.
        Assert.Equal(SnapFolder, File.ReadAllText(Handed).Trim())
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersion()
        Ui(Sub() My.Forms.Form1.MenuItem15.PerformClick())
        Assert.True(Ui(Function() My.Forms.Form2.Visible))
        Assert.Equal("ScreenSnap", Ui(Function() My.Forms.Form2.Label1.Text))
        Assert.Equal("Version 1.0.0", Ui(Function() My.Forms.Form2.Label2.Text))
        Ui(Sub() My.Forms.Form2.Close())
    End Sub
End Class
