' Stand-in for System.Speech.Synthesis.SpeechSynthesizer (Mono has no System.Speech):
' instead of speaking, each phrase is written to standard output as one line.
Namespace System.Speech.Synthesis

    Public Class SpeechSynthesizer

        Public Sub Speak(ByVal textToSpeak As String)
            Console.Out.WriteLine(textToSpeak)
            Console.Out.Flush()
        End Sub

    End Class

End Namespace
