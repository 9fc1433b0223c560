''' <summary>
''' A settings window that shows and changes the preferences stored in My.Settings: starting at
''' Windows sign-in, saving captures to the desktop, and the folder captures are saved to. Load
''' copies the stored values into the check boxes and the folder label, and each click handler
''' writes one value back. The startup option is mirrored as a value under the machine-wide Run
''' registry key, which needs administrator rights, so a button relaunches the program elevated. An
''' empty SaveFolder stands for the default folder, ScreenSnaps under the user's roaming application
''' data.
''' </summary>
Public Class Form3
    Private Appdata = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Make sure we can access the RunAtStartup property
        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then
            MaterialCheckBox1.Enabled = True
        Else
            MaterialCheckBox1.Enabled = False
        End If

        ' Only true values set Checked; a false value leaves the box in its designer state.
        If My.Settings.OpenStartup Then
            MaterialCheckBox1.Checked = True
        End If

        If My.Settings.SaveToDesktop Then
            MaterialCheckBox2.Checked = True
        End If

        If My.Settings.SaveCustomToDesktop Then
            MaterialCheckBox3.Checked = True
        End If

        If My.Settings.SaveFolder = "" Then
            Label4.Text = Appdata & "\ScreenSnaps"

        Else
            Label4.Text = My.Settings.SaveFolder
        End If


    End Sub

    Private Sub MaterialCheckBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles MaterialCheckBox1.MouseClick
        ' Any failure below jumps to Err, which leaves OpenStartup unchanged and shows it in the box.
        On Error GoTo Err

        ' The stored setting, not the box's current state, decides which way to toggle. Adding a
        ' Run value named after ProductName, holding the executable path, makes Windows launch the
        ' program at sign-in.
        If My.Settings.OpenStartup Then
            With My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                .DeleteValue(Application.ProductName)
                .Close()
            End With
            My.Settings.OpenStartup = False
            MaterialCheckBox1.Checked = False
            ' Saving right away keeps the stored setting in step with the registry across
            ' restarts.
            My.Settings.Save()
        Else
            With My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                .SetValue(Application.ProductName, Application.ExecutablePath)
                .Close()
            End With
            My.Settings.OpenStartup = True
            MaterialCheckBox1.Checked = True
            My.Settings.Save()
        End If
        Exit Sub
Err:
        MsgBox("ScreenSnap requires Administrative privileges to complete this action. Please restart as Admin.")
        MaterialCheckBox1.Checked = My.Settings.OpenStartup
    End Sub

    Private Sub MaterialCheckBox2_MouseClick(sender As Object, e As MouseEventArgs) Handles MaterialCheckBox2.MouseClick

        ' Copies the box's state into the setting; Save is not called here.
        If MaterialCheckBox2.Checked Then
            My.Settings.SaveToDesktop = True
        Else
            My.Settings.SaveToDesktop = False
        End If
    End Sub

    Private Sub MaterialFlatButton1_Click(sender As Object, e As EventArgs) Handles MaterialFlatButton1.Click
        'Try to rerun the application as admin

        Dim proc As New Process()
        ' The "runas" verb makes Windows show the elevation prompt before starting ScreenSnap.exe
        ' from the startup folder.
        proc.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, "ScreenSnap.exe")
        proc.StartInfo.Verb = "runas"
        Try
            proc.Start()
        Catch ex As System.ComponentModel.Win32Exception
            Exit Sub ' the elevation prompt was declined: this instance keeps running
        End Try
        Form1.NotifyIcon1.Dispose() ' as Close does: under Mono a tray icon left to the finalizer can hang the exit
        Application.Exit()
    End Sub

    Private Sub MaterialFlatButton2_Click(sender As Object, e As EventArgs) Handles MaterialFlatButton2.Click
        FolderBrowserDialog1.ShowDialog()
        ' An empty SelectedPath keeps the current folder and label.
        If FolderBrowserDialog1.SelectedPath = vbNullString Then
        Else
            My.Settings.SaveFolder = FolderBrowserDialog1.SelectedPath
            Label4.Text = My.Settings.SaveFolder
        End If

    End Sub

    Private Sub MaterialFlatButton3_Click(sender As Object, e As EventArgs) Handles MaterialFlatButton3.Click
        Dim ans = MsgBox("Are you sure you want to reset where ScreenSnaps are saved?", vbYesNo)
        If ans = MsgBoxResult.Yes Then
            ' Clearing the value returns to the empty-setting case, which Load shows as the
            ' default folder.
            My.Settings.SaveFolder = Nothing
            My.Settings.Save()
            Label4.Text = Appdata & "\ScreenSnaps"
            MsgBox("ScreenSnaps will now be saved in their default location (Appdata).")
        ElseIf ans = MsgBoxResult.No Then

        End If

    End Sub

    Private Sub MaterialCheckBox3_MouseClick(sender As Object, e As MouseEventArgs) Handles MaterialCheckBox3.MouseClick

        ' Same pattern as the desktop box, for SaveCustomToDesktop.
        If MaterialCheckBox3.Checked Then
            My.Settings.SaveCustomToDesktop = True
        Else
            My.Settings.SaveCustomToDesktop = False
        End If

    End Sub

    Private Sub MaterialCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles MaterialCheckBox1.CheckedChanged

    End Sub
End Class
