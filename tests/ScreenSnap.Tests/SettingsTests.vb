Imports Microsoft.Win32

Public Class SettingsTests

    <Fact>
    Public Sub SettingsBoxesShowAndChangeTheirSettings()
        Ui(Sub()
               My.Settings.Reset()
               My.Settings.SaveToDesktop = True
               My.Forms.Form3.Show()
           End Sub)
        ' Form3 sets its boxes from the settings when shown: SaveToDesktop was set true before
        ' Show, while SaveCustomToDesktop is at its reset default.
        Assert.True(Ui(Function() My.Forms.Form3.MaterialCheckBox2.Checked))
        Assert.False(Ui(Function() My.Forms.Form3.MaterialCheckBox3.Checked))
        ' xdotool clicks at each box's screen centre, so the check events run as they do for a
        ' user.
        Click(Ui(Function() My.Forms.Form3.MaterialCheckBox2))
        Click(Ui(Function() My.Forms.Form3.MaterialCheckBox3))
        ' Each click flipped its own setting: the desktop box turned off and the custom one turned
        ' on.
        Assert.False(Ui(Function() My.Settings.SaveToDesktop))
        Assert.True(Ui(Function() My.Settings.SaveCustomToDesktop))
        Ui(Sub()
               My.Forms.Form3.Close()
               My.Settings.Reset()
           End Sub)
    End Sub

    <Fact>
    Public Sub LaunchAtStartupWritesAndRemovesTheRunValue()
        ' On Windows the Run key is always there; Mono's registry starts empty.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").Close()
        Ui(Sub()
               My.Settings.Reset()
               My.Forms.Form3.Show()
           End Sub)
        ' The startup box must be enabled for the click to reach it.
        Assert.True(Ui(Function() My.Forms.Form3.MaterialCheckBox1.Enabled))
        Click(Ui(Function() My.Forms.Form3.MaterialCheckBox1))
        ' Checking the box writes the executable path as the ScreenSnap value under the HKLM Run
        ' key.
        Assert.Equal(Ui(Function() Application.ExecutablePath), Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").GetValue("ScreenSnap"))
        Assert.True(Ui(Function() My.Settings.OpenStartup))
        Click(Ui(Function() My.Forms.Form3.MaterialCheckBox1))
        ' Unchecking removes the value, which GetValue then reports as Nothing.
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").GetValue("ScreenSnap"))
        Assert.False(Ui(Function() My.Settings.OpenStartup))
        Ui(Sub() My.Forms.Form3.Close())
    End Sub

    <Fact>
    Public Sub BrowseAndResetChangeTheSaveFolder()
        Dim Chosen As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Ui(Sub()
               My.Settings.Reset()
               My.Forms.Form3.Show()
               My.Forms.Form3.FolderBrowserDialog1.SelectedPath = Chosen
           End Sub)
        ' Not waited on, because the folder dialog is modal and holds the program's thread until
        ' Answer closes it.
        Ui(Sub() My.Forms.Form3.MaterialFlatButton2.PerformClick(), False)
        ' Answer finds the visible form whose type name is DialogForm and accepts it, so the
        ' preset SelectedPath is taken.
        Answer(DialogResult.OK, "DialogForm")
        Assert.True(WaitFor(Function() Ui(Function() My.Settings.SaveFolder) = Chosen))
        Assert.Equal(Chosen, Ui(Function() My.Forms.Form3.Label4.Text))

        Ui(Sub() My.Forms.Form3.MaterialFlatButton3.PerformClick(), False)
        ' Reset asks first and then confirms, so the two message boxes are answered in turn and
        ' their texts checked.
        Assert.Equal("Are you sure you want to reset where ScreenSnaps are saved?", Answer(DialogResult.Yes))
        Assert.Equal("ScreenSnaps will now be saved in their default location (Appdata).", Answer(DialogResult.OK))
        Assert.True(String.IsNullOrEmpty(Ui(Function() My.Settings.SaveFolder)))
        ' The label builds the default path with a literal backslash, so the expected text is
        ' built the same way.
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ScreenSnaps", Ui(Function() My.Forms.Form3.Label4.Text))
        Ui(Sub() My.Forms.Form3.Close())
    End Sub
End Class
