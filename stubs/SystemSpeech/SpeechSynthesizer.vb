' Stand-in for System.Speech's SpeechSynthesizer, a speech device this machine does not have: each phrase goes to the trace listeners instead of the speakers.
Namespace Global.System.Speech.Synthesis

    Public Class SpeechSynthesizer

        ''' <summary>Hands the phrase on and returns at once, as the scan-to-print form expects of an announcement.</summary>
        Public Sub SpeakAsync(textToSpeak As String)
            Diagnostics.Trace.WriteLine(textToSpeak, "Speech")
        End Sub

    End Class

End Namespace
