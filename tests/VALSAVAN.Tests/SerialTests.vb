''' <summary>
''' Drives the main and settings windows and checks the bytes that reach the pty's far end. It also
''' checks the reverse path, where replies written from the far end change the azimuth reading. Each
''' command the program sends is followed by CR LF LF.
''' </summary>
Public Class SerialTests

    <Fact>
    Sub ButtonsSendLeftStopRight()
        Run(Sub()
                Start()
                RTC().But_L.PerformClick()
                RTC().But_STP.PerformClick()
                RTC().But_R.PerformClick()
                ' WaitUntil is needed because the bytes reach Sent() through socat and the reader
                ' thread after the clicks have returned.
                Assert.True(WaitUntil(Function() Sent() = "L" & vbCrLf & vbLf & "A" & vbCrLf & vbLf & "R" & vbCrLf & vbLf), Sent())
            End Sub)
    End Sub

    <Fact>
    Sub SettingsSendButtonSendsTheCommandText()
        Run(Sub()
                Start()
                Settings().Show()
                Settings().TextBox4.Text = "M123"
                Settings().But_Send.PerformClick()
                Assert.True(WaitUntil(Function() Sent() = "M123" & vbCrLf & vbLf), Sent())
            End Sub)
    End Sub

    <Fact>
    Sub ReplyAZSetsTheReadingAndOtherChunksAreSkipped()
        Run(Sub()
                Start()
                Reply("AZ=12x" & vbCrLf)
                Pump(400)
                Reply("XZ=123" & vbCrLf)
                Pump(400)
                ' Neither reply may change the reading, because the part after the prefix must be
                ' all digits and the prefix must be AZ=. The pauses give the DataReceived pump,
                ' which polls every 50 ms, time to deliver each reply.
                Assert.Equal("000", RTC().LabelRtc59.Text)
                Reply("AZ=045" & vbCrLf)
                Assert.True(WaitUntil(Function() RTC().LabelRtc59.Text = "045"))
                Reply("AZ=090" & vbCrLf)
                Assert.True(WaitUntil(Function() RTC().LabelRtc59.Text = "090"))
                Pump(300)
                ' The blue needle points right from the centre of the map.
                Dim map As PictureBox = RTC().PictureBox1
                Using screen As New Bitmap(1, 1)
                    Using g As Graphics = Graphics.FromImage(screen)
                        ' CopyFromScreen reads what is on the screen, so the map must be visible
                        ' and uncovered. The sampled point lies a quarter width right of the
                        ' centre, where a needle at 90 degrees passes.
                        g.CopyFromScreen(map.PointToScreen(New Point(map.Width \ 2 + map.Width \ 4, map.Height \ 2)), Point.Empty, New Size(1, 1))
                    End Using
                    Assert.Equal(Color.Blue.ToArgb(), screen.GetPixel(0, 0).ToArgb())
                End Using
            End Sub)
    End Sub

    <Fact>
    Sub PortNoEditReopensThePortUnderTheNewNumber()
        Run(Sub()
                Start()
                Settings().Show()
                Pump(200)
                ' The new pty must exist before the number changes, because the edit reopens the
                ' port at once, as the asserts that follow without waiting show. OpenFarEnd also
                ' clears what was received so far.
                OpenFarEnd("COM6")
                Settings().Text_Port.Text = "6"
                Assert.Equal("COM6", RTC().SerialPort1.PortName)
                Assert.Equal("Port=6 True", RTC().Label_Port.Text)
                RTC().But_R.PerformClick()
                Assert.True(WaitUntil(Function() Sent() = "R" & vbCrLf & vbLf), Sent())
            End Sub)
    End Sub

End Class
