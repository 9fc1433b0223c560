' Takes screenshots of the primary screen, saves each as a JPEG named by the capture time, and can
' upload it as base64 over HTTP and put the returned link on the clipboard. Timer1 polls hotkeys
' and starts a capture, then sets ControlActive so a held key fires only once; Timer2 clears it
' after the keys are released. The tray menu offers the same actions, plus copying the last
' capture to the desktop, re-uploading it, opening the save folder and following an update link.
' The captures share CapturedImage, SaveSnap.FileName and LastSS with the menu handlers. At load a
' BackgroundWorker compares version text fetched from a settings URL with the running
' ProductVersion and fills UpdateURL.
Imports System.IO
Imports System.Net

Public Class Form1

    ''' <summary>
    ''' Latest captured bitmap; the old one is disposed before a new capture replaces it, so only
    ''' one is held at a time.
    ''' </summary>
    Public CapturedImage As Image
    ''' <summary>
    ''' Set by the background check: "None" when the version matches, the parsed link when it
    ''' differs; it stays unset if the ping fails or the check has not finished.
    ''' </summary>
    Dim UpdateURL As String
    ''' <summary>
    ''' Only FileName is read later in this code: it holds the base name of the latest capture,
    ''' which MenuItem7 reuses for the desktop copy.
    ''' </summary>
    Public SaveSnap As New SaveFileDialog
    ''' <summary>
    ''' Roaming application-data folder; when SaveFolder is unset, captures go to its ScreenSnaps
    ''' subfolder.
    ''' </summary>
    Dim Appdata = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    ''' <summary>
    ''' Sent with every upload as the Authorization header value "Client-ID " followed by this text.
    ''' </summary>
    Dim ClientId As String = "YOUR_IMGUR_CLIENT_ID" ' Insert your Imgur ClientID. You can create a new application for free here https://api.imgur.com/oauth2/addclient
    ''' <summary>
    ''' Full path of the last saved JPEG, set after each full-screen capture; MenuItem7 and
    ''' MenuItem16 act on this file.
    ''' </summary>
    Public LastSS As String
    Public URL As String
    Private mRect As Rectangle
    Private MouseDrag As Boolean = False
    ''' <summary>
    ''' Public flag set before Form4 is shown; True marks the upload variant of a custom capture.
    ''' </summary>
    Public uploadcustom As Boolean
    Public Startup As Boolean = True
    ''' <summary>
    ''' Hotkey latch: True after Timer1 acts, so a held key does not start repeated captures until
    ''' Timer2 sees the keys released.
    ''' </summary>
    Private ControlActive As Boolean = False

    ''' <summary>
    ''' Wraps GetAsyncKeyState from user32. It returns nonzero when the key is down or has been
    ''' pressed since the last call. Callers pass Windows virtual-key codes, which the Keys values
    ''' Pause, Escape, Home and PrintScreen carry.
    ''' </summary>
    Private Declare Function GetKeyPress Lib "user32" Alias "GetAsyncKeyState" (ByVal key As Int32) As Int32


    ''' <summary>
    ''' Captures, saves and notifies without uploading; when SaveToDesktop is on, it also copies the
    ''' saved file to the desktop.
    ''' </summary>
    Sub FullScreenNoUpload()
        Dim CaptureName As String
        Dim CaptureMonth As String
        Dim CaptureDay As String
        Dim CaptureYear As String
        Dim CaptureHour As String
        Dim CaptureMinute As String
        Dim CaptureSecond As String
        Dim CaptureMilliSecond As String

        ' Opacity 0 makes the form fully transparent before the copy, so it cannot appear in the
        ' picture.
        Me.Opacity = 0

        Dim rect As Rectangle = Screen.PrimaryScreen.Bounds 'get bounds of main screen
        ' Only the primary screen's bounds are used, so other monitors are not captured.
        Dim ScreenSnap As New Bitmap(rect.Width, rect.Height, Imaging.PixelFormat.Format32bppArgb) 'get ready to draw on bitmap
        Dim graph As Graphics = Graphics.FromImage(ScreenSnap)
        ' Copies the screen area starting at rect's corner into the bitmap at 0,0, filling it
        ' exactly.
        graph.CopyFromScreen(rect.X, rect.Y, 0, 0, rect.Size, CopyPixelOperation.SourceCopy) 'draw
        graph.Dispose()

        If CapturedImage IsNot Nothing Then CapturedImage.Dispose()
        CapturedImage = ScreenSnap

        ' Integer parts convert to strings here, so a one-digit value such as 7 becomes "7" and
        ' needs the padding below.
        CaptureDay = Today.Day
        CaptureMonth = Today.Month
        CaptureYear = Today.Year

        CaptureHour = DateTime.Now.Hour
        CaptureMinute = DateTime.Now.Minute
        CaptureSecond = DateTime.Now.Second
        CaptureMilliSecond = DateTime.Now.Millisecond

        ' Only day and month are padded: day 7 and month 3 become "07" and "03", while hour 9,
        ' minute 5, second 7 and millisecond 42 stay as "9-5-7-42".
        If CaptureDay.Length = 1 Then 'pads with a 0 if single digit
            CaptureDay = "0" + CaptureDay
        End If

        If CaptureMonth.Length = 1 Then 'pads with a 0 if single digit
            CaptureMonth = "0" + CaptureMonth
        End If

        ' The millisecond field makes names differ for captures taken within the same second.
        CaptureName = (CaptureYear + "-" + CaptureMonth + "-" + CaptureDay + "_" + CaptureHour + "-" + CaptureMinute + "-" + CaptureSecond + "-" + CaptureMilliSecond)

        SaveSnap.InitialDirectory = ""
        SaveSnap.FileName = CaptureName 'sets name of file to capturename
        SaveSnap.DefaultExt = "JPG |*.jpg" 'sets default type
        SaveSnap.Filter = "JPG |*.jpg" 'sets default type

        ' An unset SaveFolder (VB's string = treats Nothing and "" alike) selects
        ' Appdata\ScreenSnaps; the chosen folder is created first so Save has a target.
        If My.Settings.SaveFolder = Nothing Then
            If Not Directory.Exists(Appdata + "\ScreenSnaps") Then
                Directory.CreateDirectory(Appdata + "\ScreenSnaps") 'creates directory if not exists
            End If
        Else
            If Not Directory.Exists(My.Settings.SaveFolder) Then
                If Not Directory.Exists(My.Settings.SaveFolder) Then
                    Directory.CreateDirectory(My.Settings.SaveFolder) 'creates directory if not exists
                End If
            End If
        End If

        ' The file is written before LastSS is set and before any desktop copy, because both steps
        ' read it back by path.
        If My.Settings.SaveFolder = Nothing Then
            Dim SavePath As String = System.IO.Path.Combine(Appdata, "ScreenSnaps", SaveSnap.FileName + ".jpg")
            CapturedImage.Save(SavePath, System.Drawing.Imaging.ImageFormat.Jpeg)
        Else
            Dim SavePath As String = System.IO.Path.Combine(My.Settings.SaveFolder, SaveSnap.FileName + ".jpg")
            CapturedImage.Save(SavePath, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

        If My.Settings.SaveFolder = Nothing Then
            LastSS = Appdata + "\ScreenSnaps" + "\" + SaveSnap.FileName + ".jpg"
        Else
            LastSS = My.Settings.SaveFolder + "\" + SaveSnap.FileName + ".jpg"
        End If

        ' With SaveToDesktop off, a balloon confirms the capture; otherwise the saved file is
        ' copied to the desktop under the same name.
        If My.Settings.SaveToDesktop = False Then
            NotifyIcon1.BalloonTipTitle = "ScreenSnap Taken"
            NotifyIcon1.BalloonTipText = "A ScreenSnap has been taken!"

            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(500)
            Me.Opacity = 100
        Else
            Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

            Dim SavedFile As String
            Dim DesktopFile As String

            If My.Settings.SaveFolder = Nothing Then
                SavedFile = Appdata + "\ScreenSnaps" + "\" + SaveSnap.FileName + ".jpg"
                DesktopFile = Desktop + "\" + SaveSnap.FileName + ".jpg"
            Else
                SavedFile = My.Settings.SaveFolder + "\" + SaveSnap.FileName + ".jpg"
                DesktopFile = Desktop + "\" + SaveSnap.FileName + ".jpg"
            End If

            ' The copy and its balloon happen only when the saved file is found on disk.
            If System.IO.File.Exists(SavedFile) Then
                System.IO.File.Copy(SavedFile, DesktopFile)
                NotifyIcon1.BalloonTipTitle = "ScreenSnap Saved"
                NotifyIcon1.BalloonTipText = "Your last ScreenSnap has been saved to your desktop!"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.Visible = True
                NotifyIcon1.ShowBalloonTip(500)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same capture and save steps as FullScreenNoUpload, then uploads the saved file and puts the
    ''' link on the clipboard.
    ''' </summary>
    Sub FullScreenWithUpload()
        Dim CaptureName As String
        Dim CaptureMonth As String
        Dim CaptureDay As String
        Dim CaptureYear As String
        Dim CaptureHour As String
        Dim CaptureMinute As String
        Dim CaptureSecond As String
        Dim CaptureMilliSecond As String

        Me.Opacity = 0

        Dim rect As Rectangle = Screen.PrimaryScreen.Bounds 'get bounds of main screen
        Dim ScreenSnap As New Bitmap(rect.Width, rect.Height, Imaging.PixelFormat.Format32bppArgb) 'get ready to draw on bitmap
        Dim graph As Graphics = Graphics.FromImage(ScreenSnap)
        graph.CopyFromScreen(rect.X, rect.Y, 0, 0, rect.Size, CopyPixelOperation.SourceCopy) 'draw
        graph.Dispose()

        If CapturedImage IsNot Nothing Then CapturedImage.Dispose()
        CapturedImage = ScreenSnap

        CaptureDay = Today.Day
        CaptureMonth = Today.Month
        CaptureYear = Today.Year


        CaptureHour = DateTime.Now.Hour
        CaptureMinute = DateTime.Now.Minute
        CaptureSecond = DateTime.Now.Second
        CaptureMilliSecond = DateTime.Now.Millisecond

        If CaptureDay.Length = 1 Then 'pads with a 0 if single digit
            CaptureDay = "0" + CaptureDay
        End If

        If CaptureMonth.Length = 1 Then 'pads with a 0 if single digit
            CaptureMonth = "0" + CaptureMonth
        End If

        CaptureName = (CaptureYear + "-" + CaptureMonth + "-" + CaptureDay + "_" + CaptureHour + "-" + CaptureMinute + "-" + CaptureSecond + "-" + CaptureMilliSecond)

        SaveSnap.InitialDirectory = ""
        SaveSnap.FileName = CaptureName 'sets name of file to capturename
        SaveSnap.DefaultExt = "JPG |*.jpg" 'sets default type
        SaveSnap.Filter = "JPG |*.jpg" 'sets default type

        If My.Settings.SaveFolder = Nothing Then
            If Not Directory.Exists(Appdata + "\ScreenSnaps") Then
                Directory.CreateDirectory(Appdata + "\ScreenSnaps") 'creates directory if not exists
            End If
        Else
            If Not Directory.Exists(My.Settings.SaveFolder) Then
                If Not Directory.Exists(My.Settings.SaveFolder) Then
                    Directory.CreateDirectory(My.Settings.SaveFolder) 'creates directory if not exists
                End If
            End If
        End If

        If My.Settings.SaveFolder = Nothing Then
            Dim SavePath As String = System.IO.Path.Combine(Appdata, "ScreenSnaps", SaveSnap.FileName + ".jpg")
            CapturedImage.Save(SavePath, System.Drawing.Imaging.ImageFormat.Jpeg)
        Else
            Dim SavePath As String = System.IO.Path.Combine(My.Settings.SaveFolder, SaveSnap.FileName + ".jpg")
            CapturedImage.Save(SavePath, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

        ' The upload reads the JPEG back from disk, so it must come after the Save above.
        Dim Upload As String

        If My.Settings.SaveFolder = Nothing Then
            Upload = UploadImage(Appdata + "\ScreenSnaps" + "\" + SaveSnap.FileName + ".jpg")
        Else
            Upload = UploadImage(My.Settings.SaveFolder + "\" + SaveSnap.FileName + ".jpg")
        End If

        If My.Settings.SaveFolder = Nothing Then
            LastSS = Appdata + "\ScreenSnaps" + "\" + SaveSnap.FileName + ".jpg"
        Else
            LastSS = My.Settings.SaveFolder + "\" + SaveSnap.FileName + ".jpg"
        End If

        ' An empty result means the upload failed; then nothing goes to the clipboard and no
        ' balloon appears.
        If My.Settings.SaveToDesktop = False Then
            If Not Upload = "" Then
                ' Strips ".jpg" anywhere in the link. Example: a returned b.jpg becomes b.
                ' TextBox1 is a vehicle for the clipboard: SelectAll followed by Copy puts the
                ' link there.
                TextBox1.Text = Upload.Replace(".jpg", "")
                TextBox1.SelectAll()
                TextBox1.Copy()
                NotifyIcon1.BalloonTipTitle = "ScreenSnap Uploaded"
                NotifyIcon1.BalloonTipText = "A ScreenSnap has been uploaded and copied to your clipboard!"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.Visible = True
                NotifyIcon1.ShowBalloonTip(500)
            End If
        Else
            ' With SaveToDesktop on, the desktop copy is made only when the upload returned a
            ' link.
            If Not Upload = "" Then
                TextBox1.Text = Upload.Replace(".jpg", "")
                TextBox1.SelectAll()
                TextBox1.Copy()

                Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

                Dim SavedFile As String
                Dim DesktopFile As String

                If My.Settings.SaveFolder = Nothing Then
                    SavedFile = Appdata + "\ScreenSnaps" + "\" + SaveSnap.FileName + ".jpg"
                    DesktopFile = Desktop + "\" + SaveSnap.FileName + ".jpg"
                Else
                    SavedFile = My.Settings.SaveFolder + "\" + SaveSnap.FileName + ".jpg"
                    DesktopFile = Desktop + "\" + SaveSnap.FileName + ".jpg"
                End If

                If System.IO.File.Exists(SavedFile) Then
                    System.IO.File.Copy(SavedFile, DesktopFile)
                    NotifyIcon1.BalloonTipTitle = "ScreenSnap Uploaded & Saved"
                    NotifyIcon1.BalloonTipText = "Your last ScreenSnap has been saved to your desktop, along with uploaded and copied to your clipboard!"
                    NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                    NotifyIcon1.Visible = True
                    NotifyIcon1.ShowBalloonTip(500)
                End If
            End If
        End If

        ' Restores the form's opacity on every branch of this method.
        Me.Opacity = 100
    End Sub

    ''' <summary>
    ''' Both custom variants set the public flag first, then show Form4.
    ''' </summary>
    Sub CustomScreenNoUpload()
        uploadcustom = False
        Form4.Show()
    End Sub
    Sub CustomScreenWithUpload()
        uploadcustom = True
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Posts the file as base64 in the "image" field with a Client-ID header and returns the first
    ''' "link" value found in the reply. Any exception shows a message and returns "", as a reply
    ''' with no link does, so callers treat it as no upload.
    ''' </summary>
    Function UploadImage(ByVal image As String)
        ' One WebClient per call, carrying the Client-ID header.
        Dim MyWebClient As New Net.WebClient
        MyWebClient.Headers.Add("Authorization", "Client-ID " + ClientId)

        Dim values As New System.Collections.Specialized.NameValueCollection
        Try
            ' UploadValues posts the collection as form fields, so the whole file travels
            ' base64-encoded in one field.
            values.Add("image", Convert.ToBase64String(System.IO.File.ReadAllBytes(image)))
            Dim byResponse() As Byte = MyWebClient.UploadValues(My.Settings.UploadURL, values)
            Dim sResponse As String = System.Text.Encoding.ASCII.GetString(byResponse)
            ' The lazy (.*?) stops at the first closing quote, so only the first "link" value in
            ' the reply is taken.
            Dim RegexObj As New System.Text.RegularExpressions.Regex("link"":""(.*?)""")
            Dim MatchResult As System.Text.RegularExpressions.Match = RegexObj.Match(sResponse)

            ' Strips the key and quotes and unescapes JSON slashes: a reply fragment
            ' "link":"a\/b.jpg" yields a/b.jpg.
            Return MatchResult.ToString().Replace("link"":""", "").Replace("""", "").Replace("\/", "/")
        Catch ex As Exception
            MessageBox.Show("ScreenSnap encountered an error! " + ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The combined keys are checked before the single keys, so Home with PrintScreen uploads
    ''' instead of matching the PrintScreen-only branch; at most one action runs per tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If ControlActive = False Then
            ' If reads the Int32 results as Boolean, where nonzero counts as pressed.
            If (GetKeyPress(Keys.Home) And GetKeyPress(Keys.PrintScreen)) Then
                FullScreenWithUpload()
                ControlActive = True
            ElseIf (GetKeyPress(Keys.PrintScreen)) Then
                FullScreenNoUpload()
                ControlActive = True
            ElseIf (GetKeyPress(Keys.Home) And GetKeyPress(Keys.Pause)) Then
                uploadcustom = True
                CustomScreenWithUpload()
                ControlActive = True
            ElseIf (GetKeyPress(Keys.Pause)) Then
                uploadcustom = False
                CustomScreenNoUpload()
                ControlActive = True
            ElseIf (GetKeyPress(Keys.Escape)) Then
                Form4.Hide()
                ControlActive = True
            End If
        End If

    End Sub


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The tray icon's context menu is the main interface; the form itself is hidden.
        NotifyIcon1.ContextMenu = ContextMenu1
        ' Show then Hide makes the default Form4 instance build its window before any hotkey needs
        ' it.
        Form4.Show()
        Form4.Hide()
        Me.Hide()
        ' The update check runs on a worker thread so the network calls do not block startup.
        ' The worker reads My.Settings. Read here first, they save on this thread's exit: My.Settings
        ' hooks its save to the My.Application of the thread that reads it first, one per thread.
        Dim PingHost As String = My.Settings.PingHost
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The version check runs only when PingHost answers a ping.
        If My.Computer.Network.Ping(My.Settings.PingHost) Then
            Dim RunningVersion As String
            Dim ReadPastebin As Net.HttpWebRequest = System.Net.WebRequest.Create(My.Settings.VersionURL)
            Dim PastebinResponse As Net.HttpWebResponse = ReadPastebin.GetResponse
            Dim PastebinReader As New System.IO.StreamReader(PastebinResponse.GetResponseStream)
            Dim PastebinString As String = PastebinReader.ReadToEnd
            Dim FromPastebin As String
            PastebinResponse.Close()

            ' The fetched text must contain "<ss>"; without it Split gives one element and (1)
            ' throws. The version is the text up to the next "<": "<ss>2.1 beta<" gives "2.1 beta"
            ' for the comparison and "2.1", cut at the first space, for the balloon.
            Dim VersionNumber As String = Split(PastebinString, "<ss>")(1)
            FromPastebin = VersionNumber.Split("<")(0)

            PastebinString = VersionNumber.Split(" ")(0)

            RunningVersion = Application.ProductVersion


            ' The version text, less the spaces around it, must equal the running ProductVersion to
            ' count as current: 1.0.0.1 is newer than 1.0.0.
            If FromPastebin.Trim() = RunningVersion Then
                UpdateURL = "None"
            Else
                ' The same VersionURL is read again, and the update link is the text between
                ' "<sslink>" and the next "<".
                Dim GetGist As Net.HttpWebRequest = System.Net.WebRequest.Create(My.Settings.VersionURL)
                Dim GetGistResponse As Net.WebResponse = GetGist.GetResponse()
                Dim GistStream As System.IO.Stream = GetGistResponse.GetResponseStream()
                Dim GistReader As New System.IO.StreamReader(GistStream)
                Dim GistString As String = GistReader.ReadToEnd()
                GetGistResponse.Close()

                Dim DownloadURL As String = Split(GistString, "<sslink>")(1)
                UpdateURL = DownloadURL.Split("<")(0)

                NotifyIcon1.BalloonTipTitle = "Update Available"
                NotifyIcon1.BalloonTipText = "ScreenSnap v" + PastebinString + " is available for download. Right-click the icon in your system tray and click Update under Options."
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.Visible = True
                NotifyIcon1.ShowBalloonTip(500)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Menu entries call the same capture routines as the hotkeys, without the latch.
    ''' </summary>
    Private Sub MenuItem1_Click(sender As Object, e As EventArgs) Handles MenuItem1.Click 'fs capture
        FullScreenNoUpload()
    End Sub

    Private Sub MenuItem2_Click(sender As Object, e As EventArgs) Handles MenuItem2.Click 'fs capture upload
        FullScreenWithUpload()
    End Sub

    ''' <summary>
    ''' Custom capture with upload, started from the menu.
    ''' </summary>
    Private Sub MenuItem4_Click(sender As Object, e As EventArgs) Handles MenuItem4.Click
        uploadcustom = True
        CustomScreenWithUpload()
    End Sub

    Private Sub MenuItem3_Click(sender As Object, e As EventArgs) Handles MenuItem3.Click
        uploadcustom = False
        CustomScreenNoUpload()
    End Sub

    Private Sub MenuItem11_Click(sender As Object, e As EventArgs) Handles MenuItem11.Click 'quit
        NotifyIcon1.Dispose() ' under Mono a tray icon left to the finalizer can hang the exit
        Application.Exit()
    End Sub

    Private Sub MenuItem15_Click(sender As Object, e As EventArgs) Handles MenuItem15.Click 'about
        Form2.Show()
    End Sub

    Private Sub MenuItem12_Click(sender As Object, e As EventArgs) Handles MenuItem12.Click 'settings
        Form3.Show()
    End Sub

    ''' <summary>
    ''' Copies the last capture to the desktop under the current SaveSnap.FileName with a .jpeg
    ''' extension; nothing happens when LastSS does not name an existing file, as before the first
    ''' capture.
    ''' </summary>
    Private Sub MenuItem7_Click(sender As Object, e As EventArgs) Handles MenuItem7.Click
        Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        Dim SavedFile As String = LastSS
        Dim DesktopFile As String = Desktop + "\" + SaveSnap.FileName + ".jpeg"

        If System.IO.File.Exists(SavedFile) Then
            System.IO.File.Copy(SavedFile, DesktopFile, True) ' saving the same capture again replaces its copy
            NotifyIcon1.BalloonTipTitle = "ScreenSnap Saved"
            NotifyIcon1.BalloonTipText = "Your last ScreenSnap has been saved to your desktop!"
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(500)
        End If
    End Sub

    ''' <summary>
    ''' Opens whichever folder the captures are saved to, using the same unset-setting rule as the
    ''' capture routines.
    ''' </summary>
    Private Sub MenuItem8_Click(sender As Object, e As EventArgs) Handles MenuItem8.Click
        If My.Settings.SaveFolder = Nothing Then
            OpenInShell(System.IO.Path.Combine(Appdata, "ScreenSnaps")) 'default folder
        Else
            OpenInShell(My.Settings.SaveFolder) 'custom folder
        End If
    End Sub

    ''' <summary>
    ''' Hands a folder or web address to the shell. Mono's Process.Start never reaches its xdg-open
    ''' fallback, so off Windows the target goes to xdg-open directly.
    ''' </summary>
    Private Sub OpenInShell(ByVal Target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Quotes the target so a path with spaces reaches xdg-open as one argument.
            System.Diagnostics.Process.Start("xdg-open", """" + Target + """")
        Else
            ' On Windows, Process.Start with a folder or web address opens it through the shell's
            ' default handler.
            System.Diagnostics.Process.Start(Target)
        End If
    End Sub

    Private Sub MenuItem13_Click(sender As Object, e As EventArgs) Handles MenuItem13.Click
        Dim DownloadUri As Uri = Nothing
        If UpdateURL = "None" OrElse UpdateURL = "" Then
            MsgBox("There are no updates available at this time.", MsgBoxStyle.Information, "No Update Available")
        ElseIf Uri.TryCreate(UpdateURL.Trim(), UriKind.Absolute, DownloadUri) AndAlso (DownloadUri.Scheme = Uri.UriSchemeHttps OrElse DownloadUri.Scheme = Uri.UriSchemeHttp) Then
            OpenInShell(DownloadUri.AbsoluteUri)
        Else
            MsgBox("There are no updates available at this time.", MsgBoxStyle.Information, "No Update Available")
        End If
    End Sub

    ''' <summary>
    ''' The latch clears only when Home, PrintScreen and Pause all read 0; Escape is not checked, so
    ''' after Escape it clears as soon as those three are up.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If (GetKeyPress(Keys.Home) = 0 And GetKeyPress(Keys.PrintScreen) = 0 And GetKeyPress(Keys.Pause) = 0) Then
            ControlActive = False
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Uploads the file named by LastSS again and shows the returned link in a message box.
    ''' </summary>
    Private Sub MenuItem16_Click(sender As Object, e As EventArgs) Handles MenuItem16.Click
        Dim Upload As String

        ' With no previous capture, reading the file fails inside UploadImage's Try, which shows
        ' the error and returns "", so nothing further happens.
        Upload = UploadImage(LastSS)

        If Not Upload = "" Then
            ' The same ".jpg" stripping as in FullScreenWithUpload is applied to the returned
            ' link.
            Upload = Upload.Replace(".jpg", "")

            MsgBox(Upload)
            NotifyIcon1.BalloonTipTitle = "ScreenSnap Uploaded"
            NotifyIcon1.BalloonTipText = "A ScreenSnap has been uploaded and copied to your clipboard!"
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(500)
        End If
    End Sub
End Class
