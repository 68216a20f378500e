' Keeps a settings text file in the program folder: it is created with defaults on first run, read
' at load into the form's size and position and the Settings form, and rewritten on close. Load
' then opens the serial port those settings name. A click on the map picture turns the cursor
' position into a bearing plus the offset, draws it as needles and sends it as an M command, and
' three buttons send single-letter commands. Lines arriving as "AZ=nnn" on the serial worker
' thread are handed to the UI thread, which shows the number and draws a blue needle for it.
' PrgStart is "1" after load and "9" once closing begins, and "9" stops all needle drawing.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Timers
Imports System.Windows.Forms
Imports System.Threading
Imports System.Speech

Public Class RTC
    ReadOnly HomePass As String = Application.StartupPath
    ''' <summary>
    ''' The settings file is found through the start folder whatever the current directory is, while
    ''' BMP_Select opens the map images by bare name, so they resolve against the current directory.
    ''' </summary>
    ReadOnly Ful_name As String = HomePass + "\CONFIG_RTC2.TXT"
    ''' <summary>
    ''' changeDT and Phenkan are written by SerialPort1_DataReceived and read on the UI thread by
    ''' Lbl_ref and Gr_Refresh. changeDT holds the three digits as received and Phenkan holds the
    ''' computed angle as text.
    ''' </summary>
    Dim changeDT As String = ""
    Dim Phenkan As String = ""
    ''' <summary>
    ''' Window size and position are filled by ReadKankyou. A key missing from the file, or a value
    ''' CInt cannot convert, leaves the field at 0.
    ''' </summary>
    Private setGamenH As Integer = 0
    Private setGamenW As Integer = 0
    Private setGamenX As Integer
    Private setGamenY As Integer
    ''' <summary>
    ''' Written into the header line of each settings file. ReadKankyou passes over that line
    ''' because it contains none of the keys.
    ''' </summary>
    ReadOnly Version As String = "BGARTC V-2.3 "
    Dim VoiceText As String = ""
    Friend Sp_Voice As New Speech.Synthesis.SpeechSynthesizer
    ''' <summary>
    ''' Speak blocks until the phrase ends, so it runs on a new thread to keep the form responsive.
    ''' The text passes through VoiceText and is handed to the thread as it is at the call; the
    ''' threads speak one phrase at a time.
    ''' </summary>
    Friend Sub Voice(ByVal Vo As String)
        On Error Resume Next
        VoiceText = Vo
        Dim thread As New Thread(AddressOf ThreadMethod)
        thread.Start(VoiceText)
    End Sub

    ''' <summary>
    ''' Holding the synthesizer's lock around Speak makes a later phrase wait until the earlier one
    ''' ends. Which waiting thread goes next is not fixed by this code.
    ''' </summary>
    Friend Sub ThreadMethod(ByVal Text As Object)
        On Error Resume Next
        SyncLock Sp_Voice
            Sp_Voice.Speak(Text)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Order matters here: the file must exist before ReadKankyou runs, and ReadKankyou must fill
    ''' the size, position, port and speed before the form is placed and the port opened.
    ''' </summary>
    Private Sub RTCLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Call Voice("ＲＴＣ開始")
        ' Dir returns an empty string for a missing file, and an empty string compares equal to
        ' Nothing, so this is the first-run test.
        If Dir(Ful_name) = Nothing Then

            Call NewFileLoad()
        End If
        Call ReadKankyou()
        Me.StartPosition = FormStartPosition.Manual       '場所を任意指定
        Me.Width = setGamenW
        Me.Height = setGamenH
        Me.Location = New Point(setGamenX, setGamenY)

        ' An open port's name cannot be changed, so the settings are applied only in the closed
        ' branch.
        If SerialPort1.IsOpen() Then
            MessageBox.Show("エラー(ポートはオープン済みです。)")
        Else
            ' A blank port number falls back to 5, matching the default file, so the port becomes
            ' COM5.
            If Len(Trim(Settings.Text_Port.Text)) < 1 Then
                Settings.Text_Port.Text = "5"
            End If
            SerialPort1.PortName = ("COM" & Settings.Text_Port.Text)
            ' Only the number before the first comma of Speed is used, so "9600,N,8,1" sets 9600
            ' baud; parity, data and stop bits are not applied. A plain "4800" sets 4800.
            SerialPort1.BaudRate = CInt(Split(Settings.Text_Speed.Text, ",")(0))
            SerialPort1.Open()
            ' DTR is raised once the port is open and lowered again at closing.
            SerialPort1.DtrEnable = True
            Label_Port.Text = "Port=" & Settings.Text_Port.Text & " " & SerialPort1.IsOpen
            LabelRtc59.Text = ("000")
            Label5.Text = ("000")
        End If

        ' With the switch option checked, the program at the stored path is started alongside this
        ' form.
        If Settings.Check_Switch.Checked = True Then
            System.Diagnostics.Process.Start(Settings.Text_SwAddress.Text)
        End If
        PrgStart = "1"

        Beep()
        ' In the closed-port branch a blank port was already set to "5", so this warning can show
        ' only when that branch was skipped.
        If Len(Trim(Settings.Text_Port.Text)) < 1 Then
            MsgBox("ポート番号が正しくありませんので「環境設定」で登録してください。")
        End If
    End Sub

    Private Sub MyBase_CLOSING(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        Call Voice("終了処理")
        ' PrgStart is set to "9" before Kankyou_Right runs. This stops further needle drawing, and
        ' because "9" is not below "5", Kankyou_Right does not reopen the port.
        PrgStart = "9"
        SerialPort1.DtrEnable = False
        Call Kankyou_Right()
        Beep()
    End Sub

    ''' <summary>
    ''' Each line is matched by substring, not by position, so key order does not matter, and a line
    ''' holding several key names sets each of those fields. The value is everything after the first
    ''' "&gt;": for example, "&lt;SetDispH&gt; 324" yields " 324" and CInt gives 324. A conversion
    ''' error is skipped by On Error Resume Next, leaving the field unchanged.
    ''' </summary>
    Friend Sub ReadKankyou()
        On Error Resume Next
        Dim ReadLine As String = ""
        Using sr As New StreamReader(Ful_name, System.Text.Encoding.GetEncoding("Shift-JIS"))
            '一行ずつ読み込む
            While sr.Peek() >= 0
                ReadLine = sr.ReadLine()
                If Len(Trim(ReadLine)) > 0 Then
                    If InStr(ReadLine, "RTC_positionX") > 0 Then
                        setGamenX = CInt(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                    End If
                    If InStr(ReadLine, "RTC_positionY") > 0 Then
                        setGamenY = CInt(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                    End If
                    If InStr(ReadLine, "SetDispH") > 0 Then
                        setGamenH = CInt(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                    End If
                    If InStr(ReadLine, "SetDispW") > 0 Then
                        setGamenW = CInt(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                    End If
                    If InStr(ReadLine, "Port") > 0 Then
                        Settings.Text_Port.Text = Trim(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                        PortNo = Settings.Text_Port.Text
                    End If
                    If InStr(ReadLine, "Speed") > 0 Then
                        Settings.Text_Speed.Text = Trim(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                    End If
                    If InStr(ReadLine, "Offset") > 0 Then
                        Settings.Text_Offset.Text = Trim(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                    End If
                    ' A stored path shorter than five characters is treated as empty and replaced
                    ' with the default program path.
                    If InStr(ReadLine, "TormedorSwitchAddress") > 0 Then
                        Settings.Text_SwAddress.Text = Trim(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                        If Len(Settings.Text_SwAddress.Text) < 5 Then
                            Settings.Text_SwAddress.Text = "C:\BGAswitch\BGAswitch.exe"
                        End If
                    End If
                    If InStr(ReadLine, "SwitchOnOff") > 0 Then
                        Dim Sw As String = Trim(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                        If Sw = "1" Then
                            Settings.Check_Switch.Checked = True
                        Else
                            Settings.Check_Switch.Checked = False
                        End If
                    End If

                    ' The picture is applied as soon as its line is read, and a name under five
                    ' characters falls back to WORLD1.bmp.
                    If InStr(ReadLine, "Picture") > 0 Then
                        Dim Pic As String = Trim(Mid(ReadLine, InStr(ReadLine, ">") + 1))
                        If Len(Trim(Pic)) < 5 Then
                            Settings.ComboPicture.Text = "WORLD1.bmp"
                        Else
                            Settings.ComboPicture.Text = Pic
                        End If
                        Call BMP_Select()
                    End If

                End If
            End While
        End Using
        Me.TopMost = True
        Call Voice("環境ファイル読み込み")
    End Sub

    Private Sub NewFileLoad()
        On Error Resume Next
        ' The missing-file check is repeated, then the default settings are written as one block.
        ' The defaults match the fallbacks used elsewhere, such as port 5 and WORLD1.bmp.
        If Dir(Ful_name) = Nothing Then
            Dim WriteLine As String
            WriteLine = "(" & Version & ")" & " by DALRARIA : Settings.File"
            Using sw As New StreamWriter(Ful_name, False,
                                         System.Text.Encoding.GetEncoding("shift_jis"))
                WriteLine = WriteLine & ControlChars.CrLf & ("<RTC_positionX> 10")
                WriteLine = WriteLine & ControlChars.CrLf & ("<RTC_positionY> 10")
                WriteLine = WriteLine & ControlChars.CrLf & ("<SetDispH> 324")
                WriteLine = WriteLine & ControlChars.CrLf & ("<SetDispW> 264")
                WriteLine = WriteLine & ControlChars.CrLf & ("<Port> 5")
                WriteLine = WriteLine & ControlChars.CrLf & ("<Speed> 9600,N,8,1")
                WriteLine = WriteLine & ControlChars.CrLf & ("<Offset> 0")
                WriteLine = WriteLine & ControlChars.CrLf & ("<SwitchOnOff> 0")
                WriteLine = WriteLine & ControlChars.CrLf & ("<TormedorSwitchAddress> C:\BGAswitch\BGAswitch.exe")
                WriteLine = WriteLine & ControlChars.CrLf & ("<Picture> WORLD1.bmp")
                sw.WriteLine(WriteLine)

            End Using
            Call Voice("環境、初期ファイル作成")
        End If
    End Sub

    Private Sub But_Settings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_Settings.Click
        On Error Resume Next
        Settings.Show()
    End Sub

    ''' <summary>
    ''' Only the exact names WORLD1.bmp to WORLD5.bmp match, case included. Each is loaded only if
    ''' Dir finds it; otherwise a message is shown and the current map stays. Any other name loads
    ''' world1.bmp with no existence check and leaves the combo text as it was.
    ''' </summary>
    Friend Sub BMP_Select()
        On Error Resume Next
        Dim Ts As String = ""
        ' The map shown before is released once another has taken its place.
        Dim OldImage As Image = PictureBox1.Image
        Select Case Settings.ComboPicture.Text
            Case "WORLD1.bmp"
                Ts = Dir("WORLD1.bmp", FileAttribute.Normal)
                If Len(Ts) < 1 Then
                    MessageBox.Show("「world1.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = System.Drawing.Image.FromFile("world1.bmp")
                    Settings.ComboPicture.Text = "WORLD1.bmp"
                End If
            Case "WORLD2.bmp"
                Ts = Dir("WORLD2.bmp", FileAttribute.Normal)
                If Len(Ts) < 1 Then
                    MessageBox.Show("「world2.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = System.Drawing.Image.FromFile("world2.bmp")
                    Settings.ComboPicture.Text = "WORLD2.bmp"
                End If
            Case "WORLD3.bmp"
                Ts = Dir("WORLD3.bmp", FileAttribute.Normal)
                If Len(Ts) < 1 Then
                    MessageBox.Show("「world3.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = System.Drawing.Image.FromFile("world3.bmp")
                    Settings.ComboPicture.Text = "WORLD3.bmp"
                End If
            Case "WORLD4.bmp"
                Ts = Dir("WORLD4.bmp", FileAttribute.Normal)
                If Len(Ts) < 1 Then
                    MessageBox.Show("「world4.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = System.Drawing.Image.FromFile("world4.bmp")
                    Settings.ComboPicture.Text = "WORLD4.bmp"
                End If
            Case "WORLD5.bmp"
                Ts = Dir("WORLD5.bmp", FileAttribute.Normal)
                If Len(Ts) < 1 Then
                    MessageBox.Show("「world5.bmp」画像ファイルが有りませんので変更できませんでした。")
                Else
                    PictureBox1.Image = System.Drawing.Image.FromFile("world5.bmp")
                    Settings.ComboPicture.Text = "WORLD5.bmp"
                End If
            Case Else
                PictureBox1.Image = System.Drawing.Image.FromFile("world1.bmp")
        End Select
        ' When no new image was loaded, PictureBox1 still holds the old object, so that object is
        ' not disposed.
        If OldImage IsNot Nothing AndAlso OldImage IsNot PictureBox1.Image Then
            OldImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole file from live values: the form's current position and size, the Settings
    ''' controls, and PortNo for the port line, then overwrites the file. It also reapplies the
    ''' picture and, while PrgStart is below "5", reopens the port so a changed port or speed takes
    ''' effect.
    ''' </summary>
    Friend Sub Kankyou_Right()
        On Error Resume Next
        Dim WriteLine As String
        WriteLine = "(" & Version & ")" & " by DALRARIA : Settings.File"
        WriteLine = WriteLine & ControlChars.CrLf & ("<RTC_positionX> " & Me.Location.X)
        WriteLine = WriteLine & ControlChars.CrLf & ("<RTC_positionY> " & Me.Location.Y)
        WriteLine = WriteLine & ControlChars.CrLf & ("<SetDispH> " & Me.Height)
        WriteLine = WriteLine & ControlChars.CrLf & ("<SetDispW> " & Me.Width)
        WriteLine = WriteLine & ControlChars.CrLf & ("<Port> " & PortNo)
        ' PrgStart is compared as text: "1" after load passes, while "9" at closing does not.
        If SerialPort1.IsOpen = True And PrgStart < "5" Then
            SerialPort1.Close()
            SerialPort1.PortName = ("COM" & Settings.Text_Port.Text)
            SerialPort1.BaudRate = CInt(Split(Settings.Text_Speed.Text, ",")(0))
            SerialPort1.Open()
            SerialPort1.DtrEnable = True
        End If
        WriteLine = WriteLine & ControlChars.CrLf & ("<Speed> " & Settings.Text_Speed.Text)
        WriteLine = WriteLine & ControlChars.CrLf & ("<Offset> " & Settings.Text_Offset.Text)
        ' The default path is put back into the control as well as into the file.
        If Len(Trim(Settings.Text_SwAddress.Text)) < 5 Then
            Settings.Text_SwAddress.Text = "C:\BGAswitch\BGAswitch.exe"
        End If
        WriteLine = WriteLine & ControlChars.CrLf & ("<TormedorSwitchAddress> " & Settings.Text_SwAddress.Text)
        Dim Sw As String = ("1")
        If Settings.Check_Switch.Checked = False Then
            Sw = ("0")
        End If
        WriteLine = WriteLine & ControlChars.CrLf & ("<SwitchOnOff> " & Sw)
        WriteLine = WriteLine & ControlChars.CrLf & ("<Picture> " & Trim(Settings.ComboPicture.Text))
        Call BMP_Select()

        Using sw1 As New StreamWriter(Ful_name, False,
                                      System.Text.Encoding.GetEncoding("utf-8"))
            sw1.WriteLine(WriteLine)
        End Using
        Call Voice("環境へ書き込み")

        Beep()
    End Sub

    ''' <summary>
    ''' Each direction button sends a single letter, and nothing is sent while the port is closed.
    ''' SerialPort.WriteLine appends the port's NewLine after the CrLf already in the string.
    ''' </summary>
    Private Sub But_L_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_L.Click
        On Error Resume Next
        If SerialPort1.IsOpen Then
            SerialPort1.WriteLine("L" & ControlChars.CrLf)
        End If
        Beep()
    End Sub

    Private Sub But_STP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_STP.Click
        On Error Resume Next
        If SerialPort1.IsOpen Then
            SerialPort1.WriteLine("A" & ControlChars.CrLf)
        End If
        Beep()
    End Sub

    Private Sub But_R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_R.Click
        On Error Resume Next
        If SerialPort1.IsOpen Then
            SerialPort1.WriteLine("R" & ControlChars.CrLf)
        End If
        Beep()
    End Sub

    Private Sub PictureBox1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PictureBox1.Click
        On Error Resume Next
        Dim pHwnd As Integer = PictureBox1.Handle.ToInt32()
        Dim pRectangle As RECT
        Dim pPosition As POINTAPI

        Call GetCursorPos(pPosition)
        Dim CursorOffset As String
        Dim PathX, PathY As Short
        Dim MouseX, MouseY As Short
        Dim Bearing, SHOUT, SHIN As Double
        ' GetCursorPos and GetWindowRect both give screen pixels, so the difference is the click's
        ' position inside the box's window rectangle.
        If GetWindowRect(pHwnd, pRectangle) Then
            ' Cursor screen position minus the box's screen corner, written as "dx  dy" with two
            ' spaces. The text before the first space (dx) becomes MouseX and the text after it
            ' (dy) becomes MouseY, so "310  120" gives MouseX 310 and MouseY 120.
            CursorOffset = pPosition.X - pRectangle.Left & "  " & pPosition.Y - pRectangle.Top
            ' PathX and PathY are the centre of that rectangle: for a box 264 pixels wide, PathX
            ' is 132.
            PathX = (pRectangle.Right - pRectangle.Left) / 2
            PathY = (pRectangle.Bottom - pRectangle.Top) / 2
            MouseY = Val(Mid(CursorOffset, InStr(CursorOffset, " ", Microsoft.VisualBasic.CompareMethod.Binary) + 1))
            MouseX = Val(Mid(CursorOffset, 1, InStr(CursorOffset, " ", Microsoft.VisualBasic.CompareMethod.Binary) - 1))
            ' Screen y grows downward, so SHOUT is positive when the click is above the centre and
            ' SHIN is positive when it is left of it.
            SHOUT = PathY - MouseY
            SHIN = PathX - MouseX
            ' 360/6.28 is close to 180/π, so the Atn2 result is scaled to about degrees before 90
            ' is subtracted.
            Bearing = Atn2(SHIN, SHOUT) * 360 / 6.28 - 90
            Dim ANGLE As Short
            ' CShort rounds the bearing, then the offset is added. Only a negative sum is wrapped,
            ' by a single 360, so -100 with offset 0 becomes 260; a sum of 360 or more is kept as
            ' is.
            ANGLE = CShort(Bearing) + Val(Settings.Text_Offset.Text)
            If ANGLE < 0 Then
                ANGLE = ANGLE + 360
            End If
            Label5.Text = ANGLE
            ' The green needle shows the angle being sent; the orange one from MAP3 is drawn only
            ' when the offset is positive.
            Call MAP2()
            If Settings.Text_Offset.Text > 0 Then
                Call MAP3()
            End If
            If SerialPort1.IsOpen Then
                Label_Port.Text = "Port=" & Settings.Text_Port.Text & " " & SerialPort1.IsOpen
                ' The angle is zero-padded to three digits: 5 sends "M005", 45 sends "M045" and
                ' 260 sends "M260". Label text of any other length sends nothing.
                If Len(Label5.Text) = 1 Then
                    SerialPort1.WriteLine("M00" & Label5.Text & ControlChars.CrLf)
                End If
                If Len(Label5.Text) = 2 Then
                    SerialPort1.WriteLine("M0" & Label5.Text & ControlChars.CrLf)
                End If
                If Len(Label5.Text) = 3 Then
                    SerialPort1.WriteLine("M" & Label5.Text & ControlChars.CrLf)
                End If
            Else
                Label_Port.Text = "Port=" & Settings.Text_Port.Text & " " & SerialPort1.IsOpen
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised on a serial-port worker thread, so label text, the picture refresh and the needles
    ''' drawn after it go to the UI thread through BeginInvoke. changeDT and Phenkan carry the
    ''' values across.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        On Error Resume Next
        Dim ReadLine As String
        Dim rc As Double = 0.0
        If SerialPort1.IsOpen = False Then
            Label_Port.Text = "Port=" & Settings.Text_Port.Text & " " & SerialPort1.IsOpen
            Exit Sub
        End If
        ' ReadExisting takes everything buffered, so one pass may hold part of a message or
        ' several messages. Only text that starts with "AZ=", has three characters after it that
        ' pass IsAllDigit, and is longer than five characters is used, and only its first reading.
        While SerialPort1.BytesToRead <> 0
            ReadLine = SerialPort1.ReadExisting

            If Mid(ReadLine, 1, 1) = "A" Then
                Dim Num As String = Mid(ReadLine, 4, 3)
                If Mid(ReadLine, 1, 3) = "AZ=" And (IsAllDigit(Num)) And Len(ReadLine) > 5 Then
                    rc = Val(Mid(ReadLine, 4, 3))
                    ' For 0 to 359 the two 180 shifts and the wrap cancel out. "AZ=200" gives 20,
                    ' then -160, then 200; "AZ=030" gives 210, then 30, then stays 30.
                    If rc < 180 Then
                        rc = rc + 180
                    Else
                        rc = rc - 180
                    End If
                    rc = rc - 180
                    If rc < 0 Then
                        rc = rc + 360
                    End If
                    Phenkan = rc
                    changeDT = Mid(Trim(ReadLine), 4, 3)
                    ReadLine = Mid(ReadLine, 7)
                    ' The label update is queued before the redraw, and both run later on the UI
                    ' thread in that order.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Lbl_ref))
                    Me.BeginInvoke(New MethodInvoker(AddressOf Gr_Refresh))
                Else
                    If (Len(ReadLine) > 5) Then
                        ReadLine = Mid(ReadLine, 2)
                    End If
                End If

            Else
                ReadLine = Mid(ReadLine, 2)
            End If
        End While
    End Sub

    ''' <summary>
    ''' Refresh repaints the map and wipes lines drawn through CreateGraphics, so AZ_Change redraws
    ''' the green and orange needles along with the blue one.
    ''' </summary>
    Private Sub Gr_Refresh()
        On Error Resume Next
        PictureBox1.Refresh()
        Call AZ_Change(Phenkan)
    End Sub

    Private Sub Lbl_ref()
        On Error Resume Next
        LabelRtc59.Text = changeDT
    End Sub

    ''' <summary>
    ''' Draws on a temporary Graphics, so the needles last only until the box next repaints. Angles
    ''' run clockwise from straight up: 0 points up, 90 points right (X2 = CX + R2, Y2 = CY) and 180
    ''' points down.
    ''' </summary>
    Private Sub AZ_Change(ByVal PHenkanValue)
        On Error Resume Next

        If PrgStart = "9" Then
            Exit Sub
        End If
        Dim Gra As Graphics = PictureBox1.CreateGraphics()
        Dim Pen1 = New Pen(Color.Blue, 4)
        Dim CX, CY As Single
        Dim X2, Y2 As Single
        Dim AA2 As Single
        Dim R2 As Single
        CX = (PictureBox1.ClientRectangle.Width / 2)
        CY = (PictureBox1.ClientRectangle.Height / 2)
        Call MAP2()
        If Settings.Text_Offset.Text > 0 Then
            Call MAP3()
        End If
        Gra.FillEllipse(Brushes.Pink, CX - 7, CY - 7, 14, 14)
        AA2 = PHenkanValue
        ' The blue needle is 0.75 of the half-width long, while the green and orange needles use
        ' 0.85.
        R2 = (CX * 0.75)
        X2 = R2 * Math.Cos((PI() / 180 * (90 - AA2))) + CX
        Y2 = -1 * R2 * Math.Sin((PI() / 180 * (90 - AA2))) + CY
        ' 450 - AA2 differs from 90 - AA2 by a full turn, so this branch yields the same point as
        ' the two lines above.
        If AA2 > 90 Then
            X2 = R2 * Math.Cos((PI() / 180 * (450 - AA2))) + CX
            Y2 = -1 * R2 * Math.Sin((PI() / 180 * (450 - AA2))) + CY
        End If
        Gra.DrawLine(Pen1, CX, CY, X2, Y2)
        Pen1.Dispose()
        Gra.Dispose()
    End Sub

    ''' <summary>
    ''' Takes its angle from the Label5 text, so it shows whatever the last click put there, offset
    ''' included.
    ''' </summary>
    Private Sub MAP2()
        If PrgStart = "9" Then
            Exit Sub
        End If
        On Error Resume Next

        Dim Gra As Graphics = PictureBox1.CreateGraphics()
        Dim Pen1 = New Pen(Color.LightGreen, 3)
        Dim CX, CY As Single
        Dim X2, Y2 As Single
        Dim AA2 As Single
        Dim R2 As Single
        CX = PictureBox1.ClientRectangle.Width / 2
        CY = PictureBox1.ClientRectangle.Height / 2
        AA2 = Label5.Text
        R2 = CX * 0.85
        X2 = R2 * Math.Cos(PI() / 180 * (90 - AA2)) + CX
        Y2 = -1 * R2 * Math.Sin(PI() / 180 * (90 - AA2)) + CY
        If AA2 > 90 Then
            X2 = R2 * Math.Cos((PI() / 180 * (450 - AA2))) + CX
            Y2 = -1 * R2 * Math.Sin((PI() / 180 * (450 - AA2))) + CY
        End If

        Gra.DrawLine(Pen1, CX, CY, X2, Y2)
        Pen1.Dispose()
        Gra.Dispose()
    End Sub

    ''' <summary>
    ''' The orange needle takes the offset back out, showing the bearing as clicked. A click at 100
    ''' with offset 20 sends 120 and draws green at 120 and orange at 100.
    ''' </summary>
    Private Sub MAP3()
        If PrgStart = "9" Then
            Exit Sub
        End If
        On Error Resume Next
        Dim Gra As Graphics = PictureBox1.CreateGraphics()
        Dim Pen1 = New Pen(Color.Orange, 2)

        Dim CX, CY As Single
        Dim X2, Y2 As Single
        Dim AA2 As Single
        Dim R2 As Single
        AA2 = Val(Label5.Text) - Val(Settings.Text_Offset.Text)
        CX = PictureBox1.ClientRectangle.Width / 2
        CY = PictureBox1.ClientRectangle.Height / 2
        R2 = CX * 0.85
        X2 = R2 * Math.Cos(PI() / 180 * (90 - AA2)) + CX
        Y2 = -1 * R2 * Math.Sin(PI() / 180 * (90 - AA2)) + CY
        If AA2 > 90 Then
            X2 = R2 * Math.Cos((PI() / 180 * (450 - AA2))) + CX
            Y2 = -1 * R2 * Math.Sin((PI() / 180 * (450 - AA2))) + CY
        End If

        Gra.DrawLine(Pen1, CX, CY, X2, Y2)
        Pen1.Dispose()
        Gra.Dispose()
    End Sub

    ''' <summary>
    ''' Repeats the click computation with no parameters and no Handles clause. Unlike the handler,
    ''' it rewrites Label_Port only when the port is closed.
    ''' </summary>
    Private Sub PictureBox1_Click()
        On Error Resume Next
        Dim pHwnd As Integer = PictureBox1.Handle.ToInt32()
        Dim pRectangle As RECT
        Dim pPosition As POINTAPI

        Call GetCursorPos(pPosition)
        Dim CursorOffset As String
        Dim PathX, PathY As Short
        Dim MouseX, MouseY As Short
        Dim Bearing, SHOUT, SHIN As Double
        If GetWindowRect(pHwnd, pRectangle) Then
            CursorOffset = pPosition.X - pRectangle.Left & "  " & pPosition.Y - pRectangle.Top
            PathX = (pRectangle.Right - pRectangle.Left) / 2
            PathY = (pRectangle.Bottom - pRectangle.Top) / 2
            MouseY = Val(Mid(CursorOffset, InStr(CursorOffset, " ", Microsoft.VisualBasic.CompareMethod.Binary) + 1))
            MouseX = Val(Mid(CursorOffset, 1, InStr(CursorOffset, " ", Microsoft.VisualBasic.CompareMethod.Binary) - 1))
            SHOUT = PathY - MouseY
            SHIN = PathX - MouseX
            Bearing = Atn2(SHIN, SHOUT) * 360 / 6.28 - 90
            Dim ANGLE As Short
            ANGLE = CShort(Bearing) + Val(Settings.Text_Offset.Text)
            If ANGLE < 0 Then
                ANGLE = ANGLE + 360
            End If
            Label5.Text = ANGLE
            Call MAP2()
            If Settings.Text_Offset.Text > 0 Then
                Call MAP3()
            End If
            If SerialPort1.IsOpen Then
                If Len(Label5.Text) = 1 Then
                    SerialPort1.WriteLine("M00" & Label5.Text & ControlChars.CrLf)
                End If
                If Len(Label5.Text) = 2 Then
                    SerialPort1.WriteLine("M0" & Label5.Text & ControlChars.CrLf)
                End If
                If Len(Label5.Text) = 3 Then
                    SerialPort1.WriteLine("M" & Label5.Text & ControlChars.CrLf)
                End If
            Else
                Label_Port.Text = "Port=" & Settings.Text_Port.Text & " " & SerialPort1.IsOpen
            End If
        End If
    End Sub

    Private Sub But_HELP_Click(sender As Object, e As EventArgs) Handles But_HELP.Click

        ' Passes the help document's web address to Process.Start. The Using block disposes the
        ' Process object, not whatever viewer opens the document.
        Using p As New Process()
            p.StartInfo.FileName = "https://rotator-help.example/manual/RTC2_HELP.pdf"
            p.Start()
        End Using


    End Sub
End Class
