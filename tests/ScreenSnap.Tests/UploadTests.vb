''' <summary>Uploads to the stand-in image host (stubs/WebHost) that the settings point at.</summary>
Public Class UploadTests

    ''' <summary>Fetches the link on the clipboard from the image host.</summary>
    Private Shared Function Uploaded() As Byte()
        Return New Net.WebClient().DownloadData(Run("xclip", "-o -selection clipboard"))
    End Function

    Private Shared Function LastSnap() As Byte()
        ' The saved file is what gets uploaded, so its bytes are the expected upload.
        Return File.ReadAllBytes(Ui(Function() My.Forms.Form1.LastSS))
    End Function

    <Fact>
    Public Sub CaptureScreenWithUploadPutsTheLinkOnTheClipboard()
        Ui(Sub()
               My.Settings.Reset()
               My.Settings.UploadURL = Host() + "3/image"
               ' Captures the full screen with upload; the returned link ends up on the clipboard.
               My.Forms.Form1.MenuItem2.PerformClick()
           End Sub)
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, JpegSize(Ui(Function() My.Forms.Form1.LastSS)))
        Assert.Equal(LastSnap(), Uploaded())

        ' Home+Print Screen, with a copy on the desktop.
        Dim Before As Integer = Snaps(Desktop).Length
        Ui(Sub() My.Settings.SaveToDesktop = True)
        ' Holding Home with Print captures and uploads, and waiting for the desktop copy makes the
        ' checks follow the save.
        Xdotool("keydown Home keydown Print sleep 0.3 keyup Print keyup Home")
        Assert.True(WaitFor(Function() Snaps(Desktop).Length = Before + 1))
        Assert.Equal(LastSnap(), Uploaded())
        Assert.Equal(LastSnap(), File.ReadAllBytes(Path.Combine(Desktop, Ui(Function() My.Forms.Form1.SaveSnap.FileName) + ".jpg")))
        Ui(Sub() My.Settings.Reset())
    End Sub

    <Fact>
    Public Sub CaptureCustomScreenWithUploadPutsTheLinkOnTheClipboard()
        Ui(Sub()
               My.Settings.Reset()
               My.Settings.UploadURL = Host() + "3/image"
               My.Settings.SaveCustomToDesktop = True
               My.Forms.Form1.MenuItem4.PerformClick()
           End Sub)
        ' The empty first entry reuses the overlay already opened by MenuItem4; the second entry
        ' opens it again with Home+Pause.
        For Each Start As String In {"", "keydown Home keydown Pause sleep 0.3 keyup Pause keyup Home"} ' the menu, then Home+Pause
            If Start <> "" Then Xdotool(Start)
            Assert.True(WaitFor(Function() Ui(Function() My.Forms.Form4.Visible)))
            Dim Before As Integer = Snaps(Desktop).Length
            Xdotool("sleep 0.5 mousemove 100 100 mousedown 1 mousemove 200 150 mousemove 300 250 sleep 0.2 mouseup 1")
            Assert.True(WaitFor(Function() Snaps(Desktop).Length = Before + 1))
            ' The same 100,100 to 300,250 drag gives a 200 by 150 capture.
            Assert.Equal(New Size(200, 150), JpegSize(Ui(Function() My.Forms.Form1.LastSS)))
            Assert.Equal(LastSnap(), Uploaded())
        Next
        Ui(Sub() My.Settings.Reset())
    End Sub

    <Fact>
    Public Sub UploadLastShowsTheLinkOrTheError()
        Ui(Sub()
               My.Settings.Reset()
               My.Settings.UploadURL = Host() + "3/image"
               My.Forms.Form1.LastSS = Nothing
               My.Forms.Form1.MenuItem16.PerformClick()
           End Sub, False)
        ' With no last capture, uploading shows an error box whose text starts this way.
        Assert.StartsWith("ScreenSnap encountered an error! ", Answer(DialogResult.OK))

        Ui(Sub()
               My.Forms.Form1.MenuItem1.PerformClick()
               My.Forms.Form1.MenuItem16.PerformClick()
           End Sub, False)
        ' The message box's text is the link itself, so downloading it must return the saved
        ' capture's bytes.
        Dim Link As String = Answer(DialogResult.OK)
        Assert.Equal(LastSnap(), New Net.WebClient().DownloadData(Link))
        Ui(Sub() My.Settings.Reset())
    End Sub
End Class
