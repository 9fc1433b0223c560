''' <summary>Starts ScreenSnap.exe as the user does and works it through its tray icon and keys.</summary>
Public Class ProgramTests
    Implements IDisposable

    Private ReadOnly Home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Screen As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds

    Private Function Start() As Process
        Ui(Sub() Pause(True)) ' leaves the tray and the keys to this program
        Directory.CreateDirectory(Path.Combine(Home, "Desktop"))
        Dim Info As New ProcessStartInfo("sh", "-c ""exec mono ScreenSnap.exe >/dev/null 2>&1""") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        Info.EnvironmentVariables("HOME") = Home
        Dim Program As Process = Process.Start(Info)
        Assert.True(WaitFor(Function() Run("xdotool", "search --name ^ScreenSnap$") <> ""))
        Threading.Thread.Sleep(1000)
        Return Program
    End Function

    ''' <summary>Stops or restarts the tray icon and the hot keys of the program in the test process.</summary>
    Private Shared Sub Pause(Paused As Boolean)
        My.Forms.Form1.NotifyIcon1.Visible = Not Paused
        My.Forms.Form1.Timer1.Enabled = Not Paused
        My.Forms.Form1.Timer2.Enabled = Not Paused
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub() Pause(False))
    End Sub

    ''' <summary>Right-clicks the tray icon and clicks a menu item, given as its height above the screen's foot.</summary>
    Private Sub Tray(Item As Integer, Optional SubItem As Integer = 0)
        Xdotool($"mousemove 12 {Screen.Bottom - 13} click 3 sleep 0.8 mousemove 60 {Screen.Bottom - Item} sleep 0.8")
        If SubItem > 0 Then Xdotool($"mousemove 240 {Screen.Bottom - Item} mousemove 265 {Screen.Bottom - SubItem} sleep 0.3")
        Xdotool("click 1 sleep 1")
    End Sub

    Private Sub OpenSettings()
        Tray(45, 126)
        Assert.True(WaitFor(Function() Run("xdotool", "search --name ^Settings$") <> ""))
        Threading.Thread.Sleep(500)
    End Sub

    <Fact>
    Public Sub StartsInTheTrayCapturesOnPrintScreenAndSavesSettingsOnClose()
        Dim Program As Process = Start()
        Try
            Xdotool("keydown Print sleep 0.3 keyup Print")
            Assert.True(WaitFor(Function() Snaps(Path.Combine(Home, ".config", "ScreenSnaps")).Length = 1))
            OpenSettings()
            Xdotool($"mousemove {Screen.Width \ 2 + 283} {Screen.Height \ 2 - 92} click 1 sleep 0.5") ' Autosave Fullscreens To Desktop
            Tray(25) ' Close
            Assert.True(Program.WaitForExit(30000))
            Dim Saved As String = File.ReadAllText(Directory.GetFiles(Home, "user.config", SearchOption.AllDirectories).Single())
            Assert.Matches("name=""SaveToDesktop""[^/]*<value>True<", Saved)
            Assert.Contains("<value>https://api.imgur.com/3/image</value>", Saved) ' a default is saved as it is
        Finally
            If Not Program.HasExited Then Program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub RestartAsAdminStartsANewInstanceAndExits()
        Dim Program As Process = Start()
        Try
            OpenSettings()
            Xdotool($"mousemove {Screen.Width \ 2 + 208} {Screen.Height \ 2 + 47} click 1")
            Assert.True(Program.WaitForExit(30000))
            Assert.True(WaitFor(Function() Run("pgrep", "-f ScreenSnap\.exe") <> ""))
        Finally
            If Not Program.HasExited Then Program.Kill()
            Run("pkill", "-f ScreenSnap\.exe")
        End Try
    End Sub
End Class
