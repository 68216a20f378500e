' Stand-in for the RTC-59 rotator controller, a device. It runs on the far end of the serial line:
' socat links a pty named COM5 to its standard input and output. It keeps an azimuth 0-359;
' "Mnnn" turns it to nnn, "L" and "R" turn it left or right a few degrees a step until "A" stops
' it. After each change it reports "AZ=nnn"; each command it receives is logged to standard error.
Imports System.Threading

Module RotatorController

    Private ReadOnly Gate As New Object
    Private Azimuth As Integer = 0
    Private Direction As Integer = 0

    Sub Main()
        Dim stepper As New Thread(AddressOf Turn)
        stepper.IsBackground = True
        stepper.Start()
        Dim command As String = Console.In.ReadLine()
        While command IsNot Nothing
            command = command.Trim()
            If command <> "" Then
                Console.Error.WriteLine("RTC-59 stand-in received: " & command)
                SyncLock Gate
                    If command = "L" Then
                        Direction = -1
                    ElseIf command = "R" Then
                        Direction = 1
                    ElseIf command = "A" Then
                        Direction = 0
                    ElseIf command.StartsWith("M") AndAlso IsNumeric(command.Substring(1)) Then
                        Direction = 0
                        Azimuth = CInt(command.Substring(1)) Mod 360
                        Report()
                    End If
                End SyncLock
            End If
            command = Console.In.ReadLine()
        End While
    End Sub

    ' While turning, moves the azimuth three degrees every 200 ms.
    Private Sub Turn()
        Do
            Thread.Sleep(200)
            SyncLock Gate
                If Direction <> 0 Then
                    Azimuth = (Azimuth + 3 * Direction + 360) Mod 360
                    Report()
                End If
            End SyncLock
        Loop
    End Sub

    Private Sub Report()
        Console.Out.Write("AZ=" & Azimuth.ToString("000") & vbCrLf)
        Console.Out.Flush()
    End Sub

End Module
