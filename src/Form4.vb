Imports System.IO

Public Class Form4

    ''' <summary>
    ''' Client point where the press began; MouseMove pairs it with the cursor to span mRect.
    ''' </summary>
    Private StartPoint As Point
    ''' <summary>
    ''' Selected region in client coordinates, kept with non-negative width and height and reset to
    ''' empty at each press.
    ''' </summary>
    Private mRect As Rectangle
    ''' <summary>
    ''' True from MouseDown until MouseUp; it gates both the rectangle updates and the red outline.
    ''' </summary>
    Private MouseDrag As Boolean = False

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Matching the form to the primary screen's bounds lines its client area up with that
        ' screen, so RectangleToScreen in MouseUp gives the region to copy.
        Bounds = Screen.PrimaryScreen.Bounds 'covers the main screen
    End Sub

    Private Sub Form4_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        StartPoint = e.Location
        mRect = Rectangle.Empty
        MouseDrag = True
    End Sub

    Private Sub Form4_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If MouseDrag Then
            ' Min and Max order the corners whichever way the drag runs: a drag from (300,250)
            ' back to (100,100) still gives left 100, top 100, width 200 and height 150.
            mRect = Rectangle.FromLTRB(Math.Min(StartPoint.X, e.X), Math.Min(StartPoint.Y, e.Y), Math.Max(StartPoint.X, e.X), Math.Max(StartPoint.Y, e.Y))
            ' Forces a Paint so the red outline follows the cursor.
            Invalidate()
        End If
    End Sub

    Private Sub Form4_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If MouseDrag Then
            e.Graphics.DrawRectangle(Pens.Red, mRect)
        End If
    End Sub

    ''' <summary>
    ''' Captures the dragged region and saves it as the full-screen capture does. A click without a
    ''' drag leaves mRect empty and captures nothing.
    ''' </summary>
    Private Sub Form4_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        MouseDrag = False
        ' Converted before Hide, while the form still maps its client area onto the screen.
        Dim rect As Rectangle = RectangleToScreen(mRect)
        Me.Hide()
        Application.DoEvents() 'lets the overlay go before the screen is read
        ' A plain click or a perfectly straight drag gives zero width or height; the overlay is
        ' already hidden, so nothing is saved.
        If mRect.Width = 0 OrElse mRect.Height = 0 Then Exit Sub

        Dim ScreenSnap As New Bitmap(rect.Width, rect.Height, Imaging.PixelFormat.Format32bppArgb)
        Using Graph As Graphics = Graphics.FromImage(ScreenSnap)
            Graph.CopyFromScreen(rect.Location, Point.Empty, rect.Size, CopyPixelOperation.SourceCopy)
        End Using

        Dim Taken As DateTime = DateTime.Now
        Dim Folder As String = My.Settings.SaveFolder
        ' In VB, comparing a String to Nothing is also true for an empty string, so an unset or
        ' blank setting falls back to ScreenSnaps under ApplicationData.
        If Folder = Nothing Then
            Folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ScreenSnaps")
        End If
        Directory.CreateDirectory(Folder)
        ' Hours, minutes and seconds are not zero-padded and the milliseconds are appended, so
        ' 9:05:07 with 42 ms ends the name in 9-5-7-42; SaveSnap.FileName keeps the name without
        ' extension for later reads.
        Form1.SaveSnap.FileName = Taken.ToString("yyyy-MM-dd_H-m-s-") & Taken.Millisecond
        ' The previous bitmap is disposed before Form1 holds the new one.
        If Form1.CapturedImage IsNot Nothing Then Form1.CapturedImage.Dispose()
        Form1.CapturedImage = ScreenSnap
        Form1.LastSS = Path.Combine(Folder, Form1.SaveSnap.FileName + ".jpg")
        ScreenSnap.Save(Form1.LastSS, Imaging.ImageFormat.Jpeg)

        Form1.NotifyIcon1.BalloonTipTitle = "ScreenSnap Taken"
        Form1.NotifyIcon1.BalloonTipText = "A ScreenSnap has been taken!"
        If Form1.uploadcustom Then
            Dim Upload As String = Form1.UploadImage(Form1.LastSS)
            If Not Upload = "" Then
                ' Strips .jpg from the returned link, then copies it to the clipboard through the
                ' selected text box.
                Form1.TextBox1.Text = Upload.Replace(".jpg", "")
                Form1.TextBox1.SelectAll()
                Form1.TextBox1.Copy()
                Form1.NotifyIcon1.BalloonTipTitle = "ScreenSnap Uploaded"
                Form1.NotifyIcon1.BalloonTipText = "A ScreenSnap has been uploaded and copied to your clipboard!"
            End If
        End If
        ' The desktop copy reuses the saved file's base name.
        If My.Settings.SaveCustomToDesktop Then
            File.Copy(Form1.LastSS, Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), Form1.SaveSnap.FileName + ".jpg"))
        End If
        Form1.NotifyIcon1.ShowBalloonTip(500)
    End Sub
End Class
