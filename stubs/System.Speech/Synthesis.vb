' Stand-in for System.Speech (not in Mono): a synthesizer with no installed voice that speaks nothing.
Imports System.Collections.ObjectModel

Namespace System.Speech.Synthesis

    Public Enum VoiceGender
        Male
    End Enum

    Public Enum VoiceAge
        Senior
    End Enum

    ' Takes the prompt; there is no voice to give it.
    Public Class PromptBuilder
        Public Sub StartVoice(gender As VoiceGender, age As VoiceAge)
        End Sub

        Public Sub AppendText(textToSpeak As String)
        End Sub

        Public Sub EndVoice()
        End Sub
    End Class

    Public Class InstalledVoice
    End Class

    Public Class SpeechSynthesizer
        Implements IDisposable

        Public Property Volume As Integer = 100

        Public Sub SetOutputToDefaultAudioDevice()
        End Sub

        ' There is no audio output: the prompt is taken and nothing is heard.
        Public Sub Speak(prompt As PromptBuilder)
        End Sub

        Public Function GetInstalledVoices() As ReadOnlyCollection(Of InstalledVoice)
            Return New ReadOnlyCollection(Of InstalledVoice)(New List(Of InstalledVoice))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
