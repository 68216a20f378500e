''' <summary>
''' Checks how the settings window and the main window read and write CONFIG_RTC2.TXT. It covers
''' when values are loaded, which edits save at once, what closing each window writes, and whether
''' start runs the switch program. Tests that need the file to differ from what Start wrote rewrite
''' it themselves before acting.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' A first line that is no tag lets a test tell whether the program rewrote the file. Each test
    ''' appends its own switch program path as the value of the last tag.
    ''' </summary>
    Private Const SwitchOn As String = "hand-written" & vbCrLf & "<SetDispH> 324" & vbCrLf & "<SetDispW> 264" & vbCrLf & "<Port> 5" & vbCrLf & "<Speed> 9600,N,8,1" & vbCrLf &
        "<SwitchOnOff> 1" & vbCrLf & "<TormedorSwitchAddress> "

    ''' <summary>
    ''' The test takes the appearance of this log as the sign that the switch program ran. The path
    ''' climbs from the build folder to the stubs folder.
    ''' </summary>
    Private ReadOnly SwitchProgram As String = Path.GetFullPath(Path.Combine(Folder, "../../../../../stubs/BGAswitch.sh"))
    Private ReadOnly SwitchLog As String = Path.Combine(Folder, "switch-started.log")

    <Fact>
    Sub SettingsButtonOpensSettingsFilledFromTheFile()
        Run(Sub()
                Start()
                ' The file changes after start, so an offset of 9 in the window shows that the
                ' settings button reads the file when clicked.
                File.WriteAllText(ConfigFile, "<SetDispH> 324" & vbCrLf & "<SetDispW> 264" & vbCrLf & "<Port> 5" & vbCrLf & "<Speed> 9600,N,8,1" & vbCrLf & "<Offset> 9" & vbCrLf)
                RTC().But_Settings.PerformClick()
                Pump(200)
                Assert.True(Settings().Visible)
                Assert.True(Settings().TopMost)
                Assert.Equal("9", Settings().Text_Offset.Text)
            End Sub)
    End Sub

    <Fact>
    Sub PortCheckListsPortsAndTakesTheNumber()
        Run(Sub()
                Start()
                Settings().Show()
                Dim check As ComboBox = Settings().Combo_PortCheck
                RaiseClick(check)
                ' Clicking the box fills it with the machine's serial port names. COM3 is then
                ' added by hand, and only the number part of the label is checked, since opening
                ' COM3 can fail.
                Assert.Equal(Global.VALSAVAN.My.MyProject.Computer.Ports.SerialPortNames, check.Items.Cast(Of String)())
                check.SelectedIndex = check.Items.Add("COM3")
                Assert.Equal("3", Settings().Text_Port.Text)
                Assert.StartsWith("Port=3 ", RTC().Label_Port.Text)
            End Sub)
    End Sub

    <Fact>
    Sub SwitchCheckBoxSavesAfterStartButNotDuringItsRead()
        Run(Sub()
                Start(SwitchOn & "/nowhere/switch" & vbCrLf)
                Assert.True(Settings().Check_Switch.Checked)
                ' Loading the checked state from the file must not save, because the first line
                ' would not survive a rewrite.
                Assert.Equal("hand-written", ConfigLines()(0))
                Settings().Check_Switch.Checked = False
                Assert.Contains("<SwitchOnOff> 0", ConfigLines())
            End Sub)
    End Sub

    <Fact>
    Sub StartRunsTheSwitchProgramOnlyWhenTheOptionIsOn()
        File.Delete(SwitchLog)
        Run(Sub() Start(SwitchOn.Replace("<SwitchOnOff> 1", "<SwitchOnOff> 0") & SwitchProgram & vbCrLf))
        ' The waits run after Run has closed the program, since the switch program is a separate
        ' process that may still be writing its log.
        Threading.Thread.Sleep(1000)
        Assert.False(File.Exists(SwitchLog))
        Run(Sub() Start(SwitchOn & SwitchProgram & vbCrLf))
        Dim until As Date = Now.AddSeconds(5)
        While Not File.Exists(SwitchLog) AndAlso Now < until
            Threading.Thread.Sleep(50)
        End While
        Assert.True(File.Exists(SwitchLog))
    End Sub

    <Fact>
    Sub ClosingSettingsSavesValuesThatOutliveTheWindowAndTheNextStart()
        Run(Sub()
                Start()
                Settings().Show()
                Pump(200)
                Settings().Text_Offset.Text = "20"
                Settings().Text_Speed.Text = "4800,N,8,1"
                Settings().Text_SwAddress.Text = "abc"
                Settings().ComboPicture.Text = "WORLD3.bmp"
                ' Closing hides the window. My.Forms would make a fresh default instance for a
                ' disposed form, so reading back 20 shows it is the same window.
                Settings().Close()
                Pump(200)
                Assert.False(Settings().Visible)
                Assert.Equal("20", Settings().Text_Offset.Text)
                ' The test pictures are told apart by width, so 3 means WORLD3.bmp was loaded, and
                ' the baud rate of 4800 comes from the speed text.
                Assert.Equal(3, RTC().PictureBox1.Image.Width)
                Assert.Equal(4800, RTC().SerialPort1.BaudRate)
                ' The saved file starts with the UTF-8 byte order mark, and its first line is
                ' skipped below.
                Assert.Equal(New Byte() {&HEF, &HBB, &HBF}, File.ReadAllBytes(ConfigFile).Take(3))
                Assert.Equal(New String() {"<RTC_positionX> 10", "<RTC_positionY> 10", "<SetDispH> 324", "<SetDispW> 264",
                             "<Port> 5", "<Speed> 4800,N,8,1", "<Offset> 20", "<TormedorSwitchAddress> C:\BGAswitch\BGAswitch.exe",
                             "<SwitchOnOff> 0", "<Picture> WORLD3.bmp"}, ConfigLines().Skip(1))
                RTC().Close()
                Assert.Contains("<Offset> 20", ConfigLines())
                Assert.Contains("<Picture> WORLD3.bmp", ConfigLines())
                Quit()
                Dim saved As String = File.ReadAllText(ConfigFile)
                ' Start deletes the file and writes back the saved text, so the values must come
                ' from reading it and not from the forms, which Quit dropped.
                Start(saved)
                Assert.Equal("20", Settings().Text_Offset.Text)
                Assert.Equal("4800,N,8,1", Settings().Text_Speed.Text)
                Assert.Equal("WORLD3.bmp", Settings().ComboPicture.Text)
                Assert.Equal(3, RTC().PictureBox1.Image.Width)
                Assert.Equal(4800, RTC().SerialPort1.BaudRate)
            End Sub)
    End Sub

    <Fact>
    Sub ClosingTheMainWindowSavesItsPlaceLowersDtrAndSaysSo()
        Run(Sub()
                Start()
                RTC().Location = New Point(50, 70)
                RTC().Size = New Size(300, 350)
                Dim port As IO.Ports.SerialPort = RTC().SerialPort1
                Assert.True(port.DtrEnable)
                RTC().Close()
                Assert.False(port.DtrEnable)
                ' Height is saved as SetDispH and width as SetDispW, in that order, right after
                ' the position.
                Assert.Equal({"<RTC_positionX> 50", "<RTC_positionY> 70", "<SetDispH> 350", "<SetDispW> 300"}, ConfigLines().Skip(1).Take(4))
                ' Speech goes to standard output, which Program redirects to Spoken, so the
                ' closing phrase can be awaited there.
                Assert.True(WaitUntil(Function() Spoken.ToString().Contains("終了処理")))
            End Sub)
    End Sub

End Class
