' Shared helpers for the forms: fields hold the current exercise, menu and default font; sound
' routines give right/wrong feedback when SuoniRinforzo is on; ImpostaForm sets icon and cursor;
' CreaFont picks the font from a setting.
Imports Fengari.WinFormResizer


Module ModuloBase


    Public QualeEsercizio As String = ""
    Public QualeMenu As String = ""
    Public FontDaUtilizzare As Font = New Font("Verdana", 12, FontStyle.Regular)


#Region "Gestione Suoni"

    Public Sub InterrompiSuono()
        Dim MiaClasse As New LibIvana.clsSuoni
        MiaClasse.Stoppa()

    End Sub


    Public Sub SuonoSi()
        ' With the setting off, the routine returns before any sound object is created.
        If My.Settings.SuoniRinforzo = False Then Exit Sub
        Dim MiaClasse As New LibIvana.clsSuoni
        MiaClasse.Stoppa()
        MiaClasse.FileName = My.Application.Info.DirectoryPath & "\suoni\SI.wav"
        MiaClasse.Play()
    End Sub


    Public Sub SuonoNo()

        If My.Settings.SuoniRinforzo = False Then Exit Sub
        Dim MiaClasse As New LibIvana.clsSuoni

        MiaClasse.Stoppa()
        MiaClasse.FileName = My.Application.Info.DirectoryPath & "\suoni\no.wav"
        MiaClasse.Play()

    End Sub

#End Region

    Public Sub ImpostaForm(ByRef QualeForm As Form)
        Dim NomeControllo As Control
        'Icona
        QualeForm.Icon = FormAvvio.Icon

        Try

            If My.Settings.UtilizzaCursorePersonalizzato = True Then


                ' The relative name is resolved against the working directory; if loading fails,
                ' the empty Catch keeps the default cursor, and only the form's direct child
                ' controls receive it.
                QualeForm.Cursor = New Cursor("Bigmaus.cur")


                For Each NomeControllo In QualeForm.Controls
                    NomeControllo.Cursor = QualeForm.Cursor
                Next

            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Function CreaFont(ByVal DimensioneFont As Integer) As Font

        Dim FontDaUsare As Font = Nothing

        ' Setting values 0, 1 and 2 select Verdana, the embedded capitals font or the cursive one;
        ' any other value returns Nothing.
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo

            Case 0
                FontDaUsare = New Font("Verdana", DimensioneFont, FontStyle.Regular)

            Case 1
                FontDaUsare = ModuloFontInclusi.CaricaMaiuscolo(DimensioneFont, FontStyle.Regular)

            Case 2
                FontDaUsare = ModuloFontInclusi.CaricaCorsivo(DimensioneFont, FontStyle.Regular)

        End Select

        Return FontDaUsare

    End Function

End Module
