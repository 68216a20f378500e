' Edits the serial-port settings held by the RTC form and passes them back through
' RTC.Kankyou_Right when a check box changes or the window closes. Load reads the stored values
' first and then sets PrgStart to "2", which lets the change handlers past their guards. Picking a
' port from the list strips "COM" into Text_Port. That text change closes RTC.SerialPort1 and
' reopens it under the new name.
Option Strict Off
Option Explicit On

Public Class Settings

Private Sub SettingsLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    On Error Resume Next
    RTC.ReadKankyou()
    Me.TopMost = True
    ' This is set after ReadKankyou, so boxes filled while PrgStart is still below "1" do not
    ' reopen the port.
    PrgStart = "2"
    Beep()

End Sub

Private Sub Settings_CLOSING(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    On Error Resume Next
    ' PortNo is taken before Kankyou_Right, which runs on every close, whether the window is only
    ' hidden or not.
    PortNo = Text_Port.Text
    Call RTC.Kankyou_Right()
    ' A user's close only hides the window: RTC reads the values through this default instance,
    ' which a close would dispose.
    If e.CloseReason = CloseReason.UserClosing Then
        e.Cancel = True
        Me.Hide()
    End If
    Beep()
End Sub

Private Sub Combo_PortCheck_Click(sender As Object, e As EventArgs) Handles Combo_PortCheck.Click
    On Error Resume Next
    Dim portName As String
    Combo_PortCheck.Items.Clear()
    For Each portName In My.Computer.Ports.SerialPortNames
        Combo_PortCheck.Items.Add(portName)
    Next
End Sub

Private Sub Combo_PortCheck_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_PortCheck.SelectedIndexChanged
    On Error Resume Next
    ' For example, "COM3" becomes "3", and Text_Port's handler then reopens the port as COM3.
    Text_Port.Text = Replace(Combo_PortCheck.Text, "COM", "")
    RTC.Label_Port.Text = "Port=" & (Text_Port.Text) & " " & RTC.SerialPort1.IsOpen
    Beep()
End Sub

Friend Sub Check_Switch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check_Switch.CheckedChanged
    On Error Resume Next

    If PrgStart < "1" Then
        Exit Sub
    End If
    Call RTC.Kankyou_Right()
    Beep()
End Sub

Private Sub But_Send_Click(sender As Object, e As EventArgs) Handles But_Send.Click
    On Error Resume Next
    If RTC.SerialPort1.IsOpen = True Then
        ' WriteLine also appends the port's own NewLine after the added vbCrLf.
        Call RTC.SerialPort1.WriteLine(TextBox4.Text & vbCrLf)
    End If
    Beep()

End Sub

Private Sub Text_Port_TextChanged(sender As Object, e As EventArgs) Handles Text_Port.TextChanged
    On Error Resume Next
    If PrgStart < "1" Then
        Exit Sub
    End If

    If RTC.SerialPort1.IsOpen Then
        RTC.SerialPort1.Close()
    End If
    RTC.SerialPort1.PortName = ("COM" & Text_Port.Text)
    ' If Open fails, On Error Resume Next skips it, so the label then ends in False.
    RTC.SerialPort1.Open()
    RTC.Label_Port.Text = "Port=" & (Text_Port.Text) & " " & RTC.SerialPort1.IsOpen
End Sub

Private Sub Text_Offset_TextChanged(sender As Object, e As EventArgs) Handles Text_Offset.TextChanged
    If PrgStart < "1" Then
        Exit Sub
    End If

End Sub

Private Sub But_HomePage_Click(sender As Object, e As EventArgs) Handles But_HomePage.Click
    Dim p As New System.Diagnostics.Process()
    p.StartInfo.FileName = "https://homepage.example/"
    p.Start()
End Sub

End Class
