' Shared helpers: Win32 declarations that fill RECT or POINTAPI with a window's bounds or the
' cursor position, an angle function built on PI, a digit-only string check, and two module-wide
' string fields any code in the project can read or set.
Imports System.IO.Ports


Module Module1

    Public Declare Function GetWindowRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As RECT) As Integer
    Public Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer

    Public Structure POINTAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Public Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    Friend PrgStart As String = ""
    Friend PortNo As String = ""

    ' 座標の変換
    Public Function Atn2(ByRef X As Double, ByRef Y As Double) As Double

        Dim angle As Double

        ' Returns radians counterclockwise from the positive X axis, from 0 up to but not
        ' including 2π; X comes first, unlike Math.Atan2(y, x).
        If X = 0 And Y = 0 Then
            angle = 0

        ElseIf X > 0 And Y = 0 Then
            angle = PI() / 2 * 0

        ElseIf X = 0 And Y > 0 Then
            angle = PI() / 2 * 1

        ElseIf X < 0 And Y = 0 Then
            angle = PI() / 2 * 2

        ElseIf X = 0 And Y < 0 Then
            angle = PI() / 2 * 3

        ElseIf X > 0 And Y > 0 Then
            angle = Math.Atan(Math.Abs(Y) / Math.Abs(X)) + PI() / 2 * 0

        ElseIf X < 0 And Y > 0 Then
            ' Second quadrant is π minus the reference angle, so X=-1, Y=1 gives π/2 - π/4 + π/2 =
            ' 3π/4.
            angle = PI() / 2 - Math.Atan(Math.Abs(Y) / Math.Abs(X)) + PI() / 2 * 1

        ElseIf X < 0 And Y < 0 Then
            angle = Math.Atan(Math.Abs(Y) / Math.Abs(X)) + PI() / 2 * 2

        ElseIf X > 0 And Y < 0 Then
            angle = PI() / 2 - Math.Atan(Math.Abs(Y) / Math.Abs(X)) + PI() / 2 * 3
        End If
        Atn2 = angle
    End Function


    '円周率
    Public Function PI() As Double
        PI = Math.Atan(1) * 4
    End Function

    Public Function IsAllDigit(ByRef ss As String) As Boolean
        Dim i As Int16
        ' An empty string skips the loop and returns True.
        For i = 1 To Len(ss)
            If InStr("1234567890", Mid(ss, i, 1)) = 0 Then
                IsAllDigit = False
                Exit Function
            End If
        Next
        IsAllDigit = True
    End Function


End Module
