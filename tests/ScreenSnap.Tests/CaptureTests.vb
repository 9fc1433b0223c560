''' <summary>
''' Drives the full-screen and dragged-region captures through Form1's menu items and hot keys, then
''' checks the JPEGs written to disk. Each test resets the settings on the program's thread first,
''' so captures go to the default ScreenSnaps folder unless a test chooses another, and tests that
''' change settings reset them again at the end. File names are read from Form1.SaveSnap.FileName,
''' which each capture sets, so those reads must come after the capture.
''' </summary>
Public Class CaptureTests

    <Fact>
    Public Sub CaptureScreenSavesTheWholeScreenAsJpeg()
        Ui(Sub()
               My.Settings.Reset()
               My.Forms.Form1.MenuItem1.PerformClick()
           End Sub)
        ' Ui waits for the invoked menu click, so the capture has finished and set the name when
        ' this runs.
        Dim Name As String = Ui(Function() My.Forms.Form1.SaveSnap.FileName) + ".jpg"
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, JpegSize(Path.Combine(SnapFolder, Name)))
        Assert.True(File.Exists(Ui(Function() My.Forms.Form1.LastSS)))
        Assert.Equal("ScreenSnap Taken", Ui(Function() My.Forms.Form1.NotifyIcon1.BalloonTipTitle))
        Assert.False(File.Exists(Path.Combine(Desktop, Name)))

        ' A chosen folder, and a copy on the desktop.
        Dim Chosen As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Ui(Sub()
               My.Settings.SaveFolder = Chosen
               My.Settings.SaveToDesktop = True
               My.Forms.Form1.MenuItem1.PerformClick()
           End Sub)
        Name = Ui(Function() My.Forms.Form1.SaveSnap.FileName) + ".jpg"
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, JpegSize(Path.Combine(Chosen, Name)))
        Assert.EndsWith(Name, Ui(Function() My.Forms.Form1.LastSS)) ' this capture is the last one
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, JpegSize(Path.Combine(Desktop, Name)))
        Ui(Sub() My.Settings.Reset())
    End Sub

    <Fact>
    Public Sub CaptureCustomScreenSavesTheDraggedRegion()
        Ui(Sub()
               My.Settings.Reset()
               My.Settings.SaveCustomToDesktop = True
               My.Forms.Form1.MenuItem3.PerformClick()
           End Sub)
        ' Form4 appears after the menu click returns, so the drag waits until it is visible.
        Assert.True(WaitFor(Function() Ui(Function() My.Forms.Form4.Visible)))
        Dim OnDesktop As Integer = Snaps(Desktop).Length
        ' A drag from (100,100) to (300,250) spans 200 by 150 pixels, the size checked below.
        Xdotool("sleep 0.5 mousemove 100 100 mousedown 1 mousemove 200 150 mousemove 300 250 sleep 0.2 mouseup 1")
        ' The desktop copy is written after the main file, so its arrival means the save is done.
        Assert.True(WaitFor(Function() Snaps(Desktop).Length = OnDesktop + 1))
        Dim Name As String = Ui(Function() My.Forms.Form1.SaveSnap.FileName) + ".jpg"
        Assert.Equal(Path.Combine(SnapFolder, Name), Ui(Function() My.Forms.Form1.LastSS))
        Assert.Equal(New Size(200, 150), JpegSize(Path.Combine(SnapFolder, Name)))
        Assert.Equal(New Size(200, 150), JpegSize(Path.Combine(Desktop, Name)))

        ' A click without a drag saves nothing.
        Dim Before As Integer = Snaps(SnapFolder).Length
        Ui(Sub() My.Forms.Form1.MenuItem3.PerformClick())
        Assert.True(WaitFor(Function() Ui(Function() My.Forms.Form4.Visible)))
        Xdotool("sleep 0.5 mousemove 50 50 click 1")
        ' Form4 hides itself on mouse-up even when the click captured nothing.
        Assert.True(WaitFor(Function() Ui(Function() Not My.Forms.Form4.Visible)))
        Assert.Equal(Before, Ui(Function() Snaps(SnapFolder).Length))
        Ui(Sub() My.Settings.Reset())
    End Sub

    <Fact>
    Public Sub HotKeysCaptureTheScreenAndShowAndHideTheRegionCapture()
        Ui(Sub() My.Settings.Reset())
        Dim Before As Integer = Snaps(SnapFolder).Length
        ' Print alone takes a full-screen capture; the wait is for exactly one new file.
        Xdotool("keydown Print sleep 0.3 keyup Print")
        Assert.True(WaitFor(Function() Snaps(SnapFolder).Length = Before + 1))
        Xdotool("keydown Pause sleep 0.3 keyup Pause")
        Assert.True(WaitFor(Function() Ui(Function() My.Forms.Form4.Visible)))
        Xdotool("keydown Escape sleep 0.3 keyup Escape")
        Assert.True(WaitFor(Function() Ui(Function() Not My.Forms.Form4.Visible)))
    End Sub
End Class
