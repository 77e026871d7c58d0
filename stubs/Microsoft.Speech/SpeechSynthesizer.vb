' Stand-in written for this project, replacing the outside library's Microsoft.Speech.Synthesis.SpeechSynthesizer class (speaks through Debian's espeak-ng).
Namespace Microsoft.Speech.Synthesis

    Public Enum SynthesizerState
        Ready
        Paused
        Speaking
    End Enum

    Public Class SpeechSynthesizer
        Implements IDisposable

        Private Const Programma As String = "espeak-ng"
        Private Voce As String = "it"
        Private Velocita As Integer = 0
        Private VersoSchedaAudio As Boolean = True
        Private Processo As System.Diagnostics.Process

        ' Rate from -10 to 10; 0 is espeak-ng's normal 175 words a minute.
        Public Property Rate As Integer
            Get
                Return Velocita
            End Get
            Set(ByVal value As Integer)
                Velocita = Math.Max(-10, Math.Min(10, value))
            End Set
        End Property

        Public ReadOnly Property State As SynthesizerState
            Get
                If Processo IsNot Nothing AndAlso Not Processo.HasExited Then Return SynthesizerState.Speaking
                Return SynthesizerState.Ready
            End Get
        End Property

        Public Sub SetOutputToDefaultAudioDevice()
            ' espeak-ng without -w already plays on the sound card.
            VersoSchedaAudio = True
        End Sub

        ' Takes a voice name or language code listed by "espeak-ng --voices"; throws for any other.
        Public Sub SelectVoice(ByVal NomeVoce As String)
            Dim Richiesta As String = Trim(NomeVoce)
            For Each Riga As String In ElencoVoci()
                ' Columns: Pty Language Age/Gender VoiceName File [Other languages]
                Dim Campi() As String = Riga.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If Campi.Length < 5 OrElse Campi(0) = "Pty" Then Continue For
                If String.Equals(Richiesta, Campi(1), StringComparison.OrdinalIgnoreCase) OrElse
                   String.Equals(Richiesta, Campi(3), StringComparison.OrdinalIgnoreCase) Then
                    Voce = Campi(1)
                    Exit Sub
                End If
            Next
            Throw New ArgumentException("Voice not available: " & NomeVoce, "NomeVoce")
        End Sub

        Private Function ElencoVoci() As String()
            Try
                Dim Info As New System.Diagnostics.ProcessStartInfo(Programma, "--voices")
                Info.UseShellExecute = False
                Info.CreateNoWindow = True
                Info.RedirectStandardOutput = True
                Using p As System.Diagnostics.Process = System.Diagnostics.Process.Start(Info)
                    Dim Testo As String = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    Return Testo.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                End Using
            Catch ex As System.ComponentModel.Win32Exception
                Return New String() {}
            End Try
        End Function

        ' Starts espeak-ng on the text and returns at once; the text goes in on standard input.
        Public Sub SpeakAsync(ByVal Testo As String)
            ' One text at a time, in order, as the original queues them.
            If State = SynthesizerState.Speaking Then Processo.WaitForExit()
            If Processo IsNot Nothing Then Processo.Dispose()
            Processo = Nothing
            Dim Info As New System.Diagnostics.ProcessStartInfo(Programma,
                "-v " & Voce & " -s " & (175 + Velocita * 15) & " -b 1 --stdin")
            Info.UseShellExecute = False
            Info.CreateNoWindow = True
            Info.RedirectStandardInput = True
            Try
                Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(Info)
                Processo = p
                Dim Dati() As Byte = System.Text.Encoding.UTF8.GetBytes(If(Testo, ""))
                p.StandardInput.BaseStream.Write(Dati, 0, Dati.Length)
                p.StandardInput.Close()
            Catch ex As System.ComponentModel.Win32Exception
                ' espeak-ng missing or not startable: stay silent, State stays Ready.
            Catch ex As System.IO.IOException
                ' espeak-ng closed its input early (it already ended).
            End Try
        End Sub

        Public Sub SpeakAsyncCancelAll()
            Try
                If State = SynthesizerState.Speaking Then Processo.Kill()
            Catch ex As InvalidOperationException
                ' It ended in the meantime.
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            SpeakAsyncCancelAll()
            If Processo IsNot Nothing Then Processo.Dispose()
            Processo = Nothing
        End Sub

    End Class

End Namespace
