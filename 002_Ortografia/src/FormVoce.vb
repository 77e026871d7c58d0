' Hosts one shared speech synthesizer on a form kept off-screen. MiaVoce is created in Load, so
' the form must be loaded before any of its methods run. Parla and InterrompiLettura do nothing
' when speech is disabled. ImpostaVoce selects the stored voice.
#Region " Imports generati dal Tracker "
Imports Microsoft.Speech.Synthesis
#End Region

Public Class FormVoce

    Public WithEvents MiaVoce As SpeechSynthesizer = Nothing

    Private Sub FormVoce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MiaVoce = New SpeechSynthesizer

        Try
            ' Moves the form off-screen so it can stay loaded without being seen.
            Me.Left = -1000
            Me.Top = -1000
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Parla(ByVal TestoDaRiprodurre As String)
        Try
            If My.Settings.UtilizzaSintesiVocale = False Then Exit Sub
            ' Busy-waits on the calling thread until the current utterance ends, so texts are
            ' never overlapped.
            Do
            Loop While MiaVoce.State = SynthesizerState.Speaking
            MiaVoce.SetOutputToDefaultAudioDevice()
            MiaVoce.SpeakAsync(TestoDaRiprodurre)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub InterrompiLettura()
        If My.Settings.UtilizzaSintesiVocale = False Then Exit Sub
        MiaVoce.SpeakAsyncCancelAll()
    End Sub

    Public Sub ImpostaVoce()
        Try
            ' An unknown voice name throws and is ignored, so the previous voice stays and Rate is
            ' not reset.
            MiaVoce.SelectVoice(My.Settings.NomeVoce)
            MiaVoce.Rate = 0
        Catch ex As Exception

        End Try
    End Sub

End Class
