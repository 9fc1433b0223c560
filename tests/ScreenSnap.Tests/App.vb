Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs ScreenSnap in the test process as its start does (My.Application, on a thread of its own)
''' and drives it as a user does: on its thread, and with xdotool for the keys and the mouse.
''' </summary>
Public Module App

    Private Main As Form1

    Public ReadOnly SnapFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ScreenSnaps")
    Public ReadOnly Desktop As String = Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)).FullName

    ''' <summary>Runs Work on the program's thread, starting the program first where it is not running.</summary>
    Public Sub Ui(Work As Action, Optional Wait As Boolean = True)
        If Main Is Nothing OrElse Main.IsDisposed Then
            Dim Runner As New Thread(Sub() Global.ScreenSnap.My.MyProject.Application.Run(New String() {})) With {.IsBackground = True}
            Runner.SetApartmentState(ApartmentState.STA)
            Runner.Start()
            WaitFor(Function() Application.OpenForms.OfType(Of Form1).Any(Function(Form) Form.IsHandleCreated))
            Main = Application.OpenForms.OfType(Of Form1).First()
            ' Closes it as the user does before the test domain goes: under Mono, forms left to the
            ' finalizer after their thread is killed hang the test host.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                 Main.Invoke(Sub() Main.MenuItem11.PerformClick())
                                                                 Runner.Join(10000)
                                                             End Sub
        End If
        If Wait Then Main.Invoke(Work) Else Main.BeginInvoke(Work)
    End Sub

    Public Function Ui(Of T)(Work As Func(Of T)) As T
        Dim Result As T
        Ui(Sub() Result = Work())
        Return Result
    End Function

    ''' <summary>Answers the dialog of that type that the program shows; returns a message box's text.</summary>
    Public Function Answer(Result As DialogResult, Optional Kind As String = "MessageBoxForm") As String
        Dim Text As String = Nothing
        Assert.True(WaitFor(Function() Ui(Function()
                                               Dim Box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(Form) Form.GetType().Name = Kind AndAlso Form.Visible)
                                               If Box Is Nothing Then Return False
                                               Text = CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Box))
                                               Box.DialogResult = Result
                                               Return True
                                           End Function)))
        Return Text
    End Function

    ''' <summary>The folder that the stand-in web host (stubs/WebHost) serves.</summary>
    Public ReadOnly Served As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private HostAddress As String

    ''' <summary>The address of the stand-in web host on this machine, started on first use.</summary>
    Public Function Host() As String
        If HostAddress Is Nothing Then
            Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            Free.Start()
            Dim Port As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
            Free.Stop()
            Dim Server As Process = Process.Start(New ProcessStartInfo("mono", $"WebHost.exe {Port} ""{Served}""") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Server.Kill()
            HostAddress = $"http://127.0.0.1:{Port}/"
            Assert.True(WaitFor(Function()
                                    Try
                                        Call New Net.WebClient().DownloadString(HostAddress)
                                    Catch Problem As Net.WebException
                                        Return Problem.Status = Net.WebExceptionStatus.ProtocolError
                                    End Try
                                    Return True
                                End Function))
        End If
        Return HostAddress
    End Function

    ''' <summary>Puts an xdg-open first on PATH that writes what it is handed into the file returned.</summary>
    Public Function XdgOpen() As String
        Dim Bin As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.WriteAllText(Path.Combine(Bin, "xdg-open"), $"#!/bin/sh{vbLf}echo ""$1"" > {Path.Combine(Bin, "handed")}{vbLf}")
        Run("chmod", "+x " + Path.Combine(Bin, "xdg-open"))
        Environment.SetEnvironmentVariable("PATH", Bin + ":" + Environment.GetEnvironmentVariable("PATH"))
        Return Path.Combine(Bin, "handed")
    End Function

    Public Function WaitFor(Condition As Func(Of Boolean)) As Boolean
        Dim Deadline As Date = Now.AddSeconds(15)
        Do Until Condition()
            If Now > Deadline Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    Public Function Run(Program As String, Arguments As String) As String
        Dim Started = Process.Start(New ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Output As String = Started.StandardOutput.ReadToEnd()
        Started.WaitForExit()
        Return Output
    End Function

    ''' <summary>Presses and releases a key, or clicks, drags and moves, as the user does.</summary>
    Public Sub Xdotool(Arguments As String)
        Run("xdotool", Arguments)
    End Sub

    Public Sub Click(Control As Control)
        Dim Center As Point = Ui(Function() Control.PointToScreen(New Point(Control.Width \ 2, Control.Height \ 2)))
        Xdotool($"sleep 0.5 mousemove {Center.X} {Center.Y} sleep 0.2 click 1 sleep 0.5")
    End Sub

    ''' <summary>The size of a JPEG file, read without holding the file.</summary>
    Public Function JpegSize(File As String) As Size
        Using Snap As Image = Image.FromStream(New MemoryStream(IO.File.ReadAllBytes(File)))
            Assert.Equal(Imaging.ImageFormat.Jpeg, Snap.RawFormat)
            Return Snap.Size
        End Using
    End Function

    Public Function Snaps(Folder As String) As String()
        Return If(Directory.Exists(Folder), Directory.GetFiles(Folder), New String() {})
    End Function
End Module
