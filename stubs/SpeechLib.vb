' Stand-in for SAPI's SpeechLib.SpVoice, a COM class (there is no COM here): it hands the text on to
' Debian's espeak-ng.
Namespace SpeechLib

    Public Class SpVoice
        Private streamNumber As Integer

        ''' <summary>
        ''' Speaking rate from -10 to 10; 0 is normal speed.
        ''' </summary>
        Public Property Rate As Integer

        ''' <summary>
        ''' Speaks the text, waits until it has been spoken and returns the stream number.
        ''' </summary>
        Public Function Speak(ByVal Text As String) As Integer
            ' espeak-ng speaks 175 words a minute by default; SAPI's rate 10 is about three times
            ' as fast, and -10 three times as slow.
            Dim wordsPerMinute As Integer = CInt(175 * Math.Pow(3, Rate / 10))
            Dim info As New ProcessStartInfo("espeak-ng", "--stdin -s " & wordsPerMinute)
            info.UseShellExecute = False
            info.RedirectStandardInput = True
            Using espeak As Process = Process.Start(info)
                espeak.StandardInput.Write(Text)
                espeak.StandardInput.Close()
                espeak.WaitForExit()
            End Using
            streamNumber += 1
            Return streamNumber
        End Function
    End Class

End Namespace
