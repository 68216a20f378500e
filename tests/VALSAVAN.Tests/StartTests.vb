''' <summary>
''' Starts the program with no config file and with a hand-written one. It checks the defaults
''' written, the window's place and size, the spoken phrases and the settings loaded from the file.
''' </summary>
Public Class StartTests

    <Fact>
    Sub StartOnAFreshFolderWritesAndReadsTheDefaults()
        Run(Sub()
                Start()
                ' Start deletes the file, so the program has to write these defaults itself; the
                ' first line is not checked.
                Assert.Equal(New String() {"<RTC_positionX> 10", "<RTC_positionY> 10", "<SetDispH> 324", "<SetDispW> 264",
                             "<Port> 5", "<Speed> 9600,N,8,1", "<Offset> 0", "<SwitchOnOff> 0",
                             "<TormedorSwitchAddress> C:\BGAswitch\BGAswitch.exe", "<Picture> WORLD1.bmp"}, ConfigLines().Skip(1))
                Assert.Equal(New Point(10, 10), RTC().Location)
                ' The size is width 264 from SetDispW and height 324 from SetDispH.
                Assert.Equal(New Size(264, 324), RTC().Size)
                ' Speech may come after Show returns, so the first phrase is awaited and the other
                ' two are checked only after it.
                Assert.True(WaitUntil(Function() Spoken.ToString().Contains("環境ファイル読み込み")))
                Assert.Contains("ＲＴＣ開始", Spoken.ToString())
                Assert.Contains("環境、初期ファイル作成", Spoken.ToString())
                Assert.Equal("Port=5 True", RTC().Label_Port.Text)
            End Sub)
    End Sub

    <Fact>
    Sub StartFollowsAHandWrittenFile()
        Run(Sub()
                Start("<RTC_positionX> 40" & vbCrLf & "<RTC_positionY> 60" & vbCrLf & "<SetDispH> 330" & vbCrLf &
                      "<SetDispW> 270" & vbCrLf & "<Port> 5" & vbCrLf & "<Speed> 9600,N,8,1" & vbCrLf & "<Offset> 15" & vbCrLf &
                      "<Picture> WORLD2.bmp" & vbCrLf)
                Assert.Equal(New Point(40, 60), RTC().Location)
                Assert.Equal(New Size(270, 330), RTC().Size)
                ' The file has no switch tags, so only the tags it does give are checked.
                Assert.Equal("15", Settings().Text_Offset.Text)
                Assert.Equal("WORLD2.bmp", Settings().ComboPicture.Text)
                ' A width of 2 marks WORLD2.bmp among the test pictures.
                Assert.Equal(2, RTC().PictureBox1.Image.Width)
            End Sub)
    End Sub

End Class
