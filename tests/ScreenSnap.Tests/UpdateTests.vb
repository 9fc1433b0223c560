''' <summary>The update check against a version file on the stand-in web host (stubs/WebHost).</summary>
Public Class UpdateTests

    ''' <summary>Writes the version file, runs the program's update check with that ping host and clicks Options > Update.</summary>
    Private Shared Sub CheckAndUpdate(Version As String, PingHost As String)
        File.WriteAllText(Path.Combine(Served, "version.txt"), Version)
        Ui(Sub()
               My.Settings.PingHost = PingHost
               My.Settings.VersionURL = Host() + "version.txt"
               My.Forms.Form1.BackgroundWorker1.RunWorkerAsync()
           End Sub)
        Assert.True(WaitFor(Function() Ui(Function() Not My.Forms.Form1.BackgroundWorker1.IsBusy)))
        Ui(Sub() My.Forms.Form1.MenuItem13.PerformClick(), False)
    End Sub

    <Fact>
    Public Sub UpdateCheckOffersANewerVersionAfterThePing()
        Dim Handed As String = XdgOpen()
        Ui(Sub() My.Settings.Reset())
        CheckAndUpdate($"<ss>2.0.0 <sslink>{Host()}ScreenSnap-2.0.0.zip<", "127.0.0.1")
        Assert.True(WaitFor(Function() File.Exists(Handed)))
        Assert.Equal(Host() + "ScreenSnap-2.0.0.zip", File.ReadAllText(Handed).Trim())
        Assert.Equal("Update Available", Ui(Function() My.Forms.Form1.NotifyIcon1.BalloonTipTitle))

        ' With the ping failing the file is not read: the address found before stays.
        File.Delete(Handed)
        CheckAndUpdate("<ss>1.0.0 <sslink><", "nohost.invalid")
        Assert.True(WaitFor(Function() File.Exists(Handed)))
        Assert.Equal(Host() + "ScreenSnap-2.0.0.zip", File.ReadAllText(Handed).Trim())

        ' The running version.
        CheckAndUpdate("<ss>1.0.0 <sslink><", "127.0.0.1")
        Assert.Equal("There are no updates available at this time.", Answer(DialogResult.OK))
        Ui(Sub() My.Settings.Reset())
    End Sub
End Class
