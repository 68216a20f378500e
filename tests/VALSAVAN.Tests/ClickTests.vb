''' <summary>
''' Clicks points on the map at set offsets from its centre, then checks the bearing shown in Label5
''' and the M commands that reach the far end of the port. Bearings run clockwise from straight up:
''' a click 100 pixels above the centre reads 0, to the right 90, below 180 and to the left 270.
''' Each range allows a degree for rounding. Atn2 and IsAllDigit are also checked directly.
''' </summary>
Public Class ClickTests

    ''' <summary>Moves the pointer right and down of the map's centre, clicks it and returns Label5.</summary>
    Private Function ClickMap(ByVal right As Integer, ByVal down As Integer) As Integer
        Dim map As PictureBox = RTC().PictureBox1
        Cursor.Position = map.PointToScreen(New Point(map.Width \ 2 + right, map.Height \ 2 + down))
        ' The pauses let the pointer move settle, and let the click's handling and its serial
        ' write run before Label5 is read.
        Pump(100)
        RaiseClick(map)
        Pump(100)
        Return CInt(RTC().Label5.Text)
    End Function

    <Fact>
    Sub ClickSendsTheBearingFromTheCentre()
        Run(Sub()
                ' A map taller than wide, so that its two halves can't stand in for each other.
                Start("<SetDispH> 384" & vbCrLf & "<SetDispW> 264" & vbCrLf & "<Port> 5" & vbCrLf & "<Speed> 9600,N,8,1" & vbCrLf)
                ' The form's size comes from SetDispH and SetDispW, and this check makes sure the
                ' map really came out non-square.
                Assert.True(RTC().PictureBox1.Height - RTC().PictureBox1.Width > 50)
                Assert.InRange(ClickMap(0, -100), 0, 1)
                Assert.InRange(ClickMap(100, 0), 89, 91)
                Assert.InRange(ClickMap(0, 100), 179, 181)
                Assert.InRange(ClickMap(-100, 0), 269, 271)
                Assert.InRange(ClickMap(80, -80), 44, 46)
                ' Each command arrives followed by CR LF LF, so splitting on that separator gives
                ' one entry per click: five clicks give five commands.
                Assert.True(WaitUntil(Function() Sent().Split({vbCrLf & vbLf}, StringSplitOptions.RemoveEmptyEntries).Length = 5), Sent())
                Dim commands As String() = Sent().Split({vbCrLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Assert.Matches("^M00[01]$", commands(0))
                ' The last click, 80 right and 80 up, reads about 45, so the last command should
                ' be M045 when Label5 shows 45.
                Assert.Equal("M" & RTC().Label5.Text.PadLeft(3, "0"c), commands(4))
                Assert.All(commands, Sub(c) Assert.Matches("^M[0-9]{3}$", c))
            End Sub)
    End Sub

    <Fact>
    Sub ClickAddsTheOffsetAndWrapsNegatives()
        Run(Sub()
                Start()
                ' Start with no file leaves the offset at 0, and the offset is added to each
                ' bearing: a click to the right gives 90 + 20 = 110.
                Settings().Text_Offset.Text = "20"
                Assert.InRange(ClickMap(100, 0), 109, 111)
                Settings().Text_Offset.Text = "-30"
                ' With an offset of -30, an upward click gives 0 - 30 = -30, which has to wrap to
                ' 330.
                Assert.InRange(ClickMap(0, -100), 330, 331)
            End Sub)
    End Sub

    <Fact>
    Sub Atn2CoversQuadrantsAndAxes()
        Dim half As Double = Global.VALSAVAN.Module1.PI() / 2
        Dim cases As Double(,) = {{0, 0, 0}, {1, 0, 0}, {0, 1, 1}, {-1, 0, 2}, {0, -1, 3},
                                  {1, 1, 0.5}, {-1, 1, 1.5}, {-1, -1, 2.5}, {1, -1, 3.5}}
        For i As Integer = 0 To cases.GetUpperBound(0)
            ' Atn2 returns an angle in [0, 2π), measured from the first argument's axis toward the
            ' second: (-1, -1) gives 2.5 × π/2, and (0, 0) gives 0.
            Assert.Equal(cases(i, 2) * half, Global.VALSAVAN.Module1.Atn2(cases(i, 0), cases(i, 1)), 9)
        Next
    End Sub

    <Fact>
    Sub IsAllDigitAcceptsOnlyAsciiDigits()
        Assert.True(Global.VALSAVAN.Module1.IsAllDigit(""))
        Assert.True(Global.VALSAVAN.Module1.IsAllDigit("0123456789"))
        ' Signs, decimal points, letters and full-width digits are all rejected, while the empty
        ' string counts as all digits.
        For Each text As String In {"-1", "+1", "1.5", "12x", "１２"}
            Assert.False(Global.VALSAVAN.Module1.IsAllDigit(text), text)
        Next
    End Sub

End Class
