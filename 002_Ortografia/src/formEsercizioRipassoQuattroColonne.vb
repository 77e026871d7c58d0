' Runs a spelling review in which a word with a "__" gap is shown and spoken, and the child types
' the missing letters and presses Enter. The form reads the word list from a text file and
' shuffles it. GeneraEsercizio steps through the shuffled list and reloads it after the last word,
' so the review never ends on its own. Each answer is checked against the stored letters and
' recorded. The recorded results can be exported through OpenOffice as a document or a PDF.
Imports LibIvana

Friend Class formEsercizioRipassoQuattroColonne


#Region "Dichiarazione Variabili"

    ''' <summary>
    ''' Index of the row now shown in ElencoParole. CompletaCaricamento sets it to -1, so the first
    ''' GeneraEsercizio moves it to 0.
    ''' </summary>
    Dim ParolaCorrente As Integer = 0
    ''' <summary>
    ''' One row per list row, emptied on each load, indexed by ParolaCorrente. Column 0 holds the
    ''' completed word and column 1 holds one "X" per wrong attempt.
    ''' </summary>
    Dim ListaParoleCompletate(200, 1) As String

    ''' <summary>
    ''' Shuffled word list: column 0 is the word with its "__" gap, column 1 is the text that fills
    ''' the gap. Empty rows are skipped when the list is walked.
    ''' </summary>
    Dim ElencoParole(,) As String
    Dim MioRandom As New Random
    Dim Carattere1 As String = ""
    Dim Carattere2 As String = ""
#End Region

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        clsColoriForm.SfumaFormOrizzontale(clsColoriForm.QualiColori.Azzurro, Me, e.Graphics)
    End Sub

    Private Sub mnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuEsci.Click
        ' Stops any sound or speech still playing before the form closes, so it does not go on
        ' over the menu.
        InterrompiSuono()
        FormVoce.InterrompiLettura()
        ' Goes back to the menu form that QualeMenu names. For any other value no menu is shown,
        ' and the form still closes.
        Select Case QualeMenu
            Case "SuoniSimili"
                FormMenuSuoniSimili.Show()
            Case "Suoni Chi Ghi"
                FormMenuChiGhi.Show()
            Case "Gruppi"
                FormMenuGruppi.Show()
            Case "Doppie"
                FormMenuDoppie.Show()
            Case "Accento"
                FormMenuAccento.Show()
            Case "UsoH"
                FormMenuH.Show()
        End Select
        Me.Close()
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        Randomize()
        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
        ' A failure while building the fonts is swallowed, so the controls keep their designer
        ' fonts.
        Try
            ButtonModello.Font = CreaFont(ButtonModello.Font.Size)
            CtrlDueSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(LabelParola.Font.Size)
            TextBox1.Font = CreaFont(TextBox1.Font.Size)
        Catch ex As Exception

        End Try
        CtrlDueSintesiAvanti1.PulsantiVisibili = False
        ' TipoInput 0 to 3 picks mouse, keyboard, two-switch or one-switch input. Any other value
        ' keeps the Mouse type set above.
        Select Case My.Settings.TipoInput
            Case 0
                CtrlDueSintesiAvanti1.TipoInput = _
                    libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
            Case 1
                CtrlDueSintesiAvanti1.TipoInput = _
                    libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                CtrlDueSintesiAvanti1.TipoInput = _
                    libTastiere.CtrlDueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                CtrlDueSintesiAvanti1.TipoInput = _
                    libTastiere.CtrlDueSintesiAvanti.TipologiaInput.MonoTasto
        End Select
        CtrlDueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        ' Applies the properties set above, so it must come after them.
        CtrlDueSintesiAvanti1.ImpostaControllo()
    End Sub

    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ' Starts at -1 so the GeneraEsercizio call at the end makes the first word index 0.
        ParolaCorrente = -1
        Dim LisTmp(1000, 1) As Object
        Dim IndiceTmp As Integer = 0
        Dim FileTesto As New System.IO.FileStream( _
            My.Application.Info.DirectoryPath & "\testi\Ripasso\" & NomeFileTmp & ".txt", _
            IO.FileMode.Open, IO.FileAccess.Read)
        Dim LeggiTesto As New System.IO.StreamReader(FileTesto)
        LeggiTesto.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        Dim sTemp As String
        Dim Temp() As String
        While LeggiTesto.Peek > -1
            sTemp = LeggiTesto.ReadLine
            ' Blank lines are skipped. Each other line must have at least five "#"-separated
            ' fields, or Temp(4) throws. Field 1 is the word and field 4 is its answer.
            If sTemp.Trim > "" Then
                Temp = sTemp.Split("#")
                LisTmp(IndiceTmp, 0) = Temp(1)
                LisTmp(IndiceTmp, 1) = Temp(4)
                IndiceTmp += 1
            End If
        End While
        LeggiTesto.Close()

        ' The new bounds give IndiceTmp + 1 rows. With 3 data lines, ElencoParole has 4 rows, its
        ' Length is 8, and Length / 2 gives the row count 4. The source row LisTmp(3) is empty, so
        ' one shuffled row stays empty.
        ReDim ElencoParole(IndiceTmp, 1)
        ReDim ListaParoleCompletate(IndiceTmp, 1)
        Dim I As Integer
        Dim NumeroRandomico As Integer
        For I = 0 To CInt((ElencoParole.Length / 2)) - 1
            ' Picks random slots until it finds one whose word is still empty. Each source row
            ' lands in a distinct slot, so the order changes on every load.
            NumeroRandomico = MioRandom.Next(CInt(ElencoParole.Length / 2))
            While ElencoParole(NumeroRandomico, 0) <> ""
                NumeroRandomico = MioRandom.Next(CInt(ElencoParole.Length / 2))
            End While
            ElencoParole(NumeroRandomico, 0) = LisTmp(I, 0)
            ElencoParole(NumeroRandomico, 1) = LisTmp(I, 1)
            CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower
        Next
        GeneraEsercizio()
    End Sub

    Private Sub CaricaRipassoDoppie()
        ' MaxLength limits the typed answer: 2 characters for doubles, 3 for accents and 5 for the
        ' H review.
        TextBox1.MaxLength = 2
        CompletaCaricamento("RipassoDoppie")
    End Sub

    Private Sub CaricaRipassoAccento()
        TextBox1.MaxLength = 3
        CompletaCaricamento("RipassoAccento")
    End Sub

    Private Sub CaricaRipassoH()
        TextBox1.MaxLength = 5
        CompletaCaricamento("RipassoH")
    End Sub

    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case "Ripasso Doppie"
                CaricaRipassoDoppie()
            Case "Ripasso accento"
                CaricaRipassoAccento()
            Case "Ripasso uso dell'H"
                CaricaRipassoH()
        End Select
    End Sub

    Private Sub GeneraEsercizio()
        CtrlDueSintesiAvanti1.DisattivaAvanti()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        ParolaCorrente += 1
        ' Past the last row the list is reloaded and reshuffled. That reload resets ParolaCorrente
        ' and calls GeneraEsercizio again, so the exercise cycles without end.
        If ParolaCorrente > CInt(ElencoParole.Length / 2) - 1 Then
            CaricaElenco()
            Exit Sub
        End If

        ' Skips the empty row that the shuffle leaves behind. Reaching the end while skipping also
        ' triggers a reload.
        Do While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente += 1
            If ParolaCorrente > CInt(ElencoParole.Length / 2) - 1 Then
                CaricaElenco()
                Exit Sub
            End If
        Loop

        CtrlEsattiErratiOrizzontale1.NessunaFaccia()
        LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        If TextBox1.Visible Then TextBox1.Focus()
        Parla()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Shown
        CaricaElenco()
    End Sub

    Private Sub AumentaDimensioneFont()
        ' Size grows in steps of 2 and stops once it is above 90. A MinuscoloMaiuscoloCorsivo
        ' value other than 0, 1 or 2 leaves the font unchanged.
        If LabelParola.Font.Size > 90 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size + 2)
            Case 1
                LabelParola.Font = CaricaMaiuscolo(LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(LabelParola.Font.Size + 2, FontStyle.Regular)
        End Select
    End Sub

    Private Sub RiduciDimensioneFont()
        ' Size shrinks in steps of 2 and stops once it is below 10, with the same three font
        ' styles as AumentaDimensioneFont.
        If LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size - 2)
            Case 1
                LabelParola.Font = CaricaMaiuscolo(LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(LabelParola.Font.Size - 2, FontStyle.Regular)
        End Select
    End Sub

    Private Sub mnuaumenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuaumenta.Click
        AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuriduci.Click
        RiduciDimensioneFont()
    End Sub

    Private Sub SalvaPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub

    Private Sub StampaScheda(ByVal SePdf As Boolean)
        ' Without OpenOffice the export is cancelled before any document is created.
        If Not clsOO_Testo.ControllaPresenzaOpenOffice Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, _
                   "Azione annullata")
            Exit Sub
        End If
        Dim Riga As String
        Try
            ' A PDF export builds a hidden document that is then saved as PDF and closed.
            ' Otherwise a visible document is created and then saved.
            If SePdf Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If
            clsOO_Testo.InserisciData()
            ' Setting 1 is the uppercase font style, so the title is uppercased to match it.
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            Riga = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & _
                "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            clsOO_Testo.ScriviTesto(Riga, 0)
            clsOO_Testo.ScriviTesto("", 0)
            ' Prints rows 0 through the current one in shuffled order. A row never answered
            ' correctly has no word and prints as a blank line. The Xs in brackets count its wrong
            ' attempts, so "palla ( XX )" means two errors before the right answer.
            For I As Integer = 0 To ParolaCorrente
                If (ListaParoleCompletate(I, 1) & "").Trim = "" Then
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(I, 0) & "", 0)
                Else
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(I, 0) & _
                               "   ( " & ListaParoleCompletate(I, 1) & " )", 0)
                End If

            Next
        Catch ex As Exception

        End Try
        If SePdf Then
            clsOO_Testo.SalvaPDF()
            clsOO_Testo.ChiudiDocumento()
        Else
            clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    Private Sub Parla()
        ' Fills the gap before speaking so the whole word is read: "pa__a" with "ll" becomes
        ' "palla".
        Dim Riga As String = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))

        Riga = Riga.ToLower
        FormVoce.Parla(Riga)
    End Sub
   
    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        CtrlEsattiErratiOrizzontale1.Azzera()
        CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & _
                "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub

    ''' <summary>
    ''' Called only for a match. It enables Avanti, shows the completed word in lowercase and
    ''' disables the text box, so the same word cannot be scored twice.
    ''' </summary>
    Sub RispostaEsatta()
        CtrlDueSintesiAvanti1.AttivaAvanti()
        Dim Riga As String = ElencoParole(ParolaCorrente, 0).Replace("__", _
                             ElencoParole(ParolaCorrente, 1))
        Riga = Riga.ToLower
        LabelParola.Text = Riga
        CtrlEsattiErratiOrizzontale1.Esatto()
        TextBox1.Enabled = False
        SuonoSi()
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text
    End Sub

    Sub RispostaErrata()
        CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ' Adds one X per wrong attempt. The text box stays enabled, so the child can try again.
        ListaParoleCompletate(ParolaCorrente, 1) += "X"
    End Sub

    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TextBox1.Text.Trim = "" Then Exit Sub
        ' Pressing Enter on a blank box does nothing. Otherwise the answer is compared without
        ' regard to case, so "LL" matches "ll".
        If TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub


    Private Sub PulsanteAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Button 2 repeats the spoken word and button 3 moves to the next word.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(ByVal PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
        Select Case PulsantePremuto
            Case 2
                Premuto2()
            Case 3
                Premuto3()
        End Select
    End Sub

    Private Sub Premuto2()
        Parla()
    End Sub

    Private Sub Premuto3()
        GeneraEsercizio()
    End Sub

    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        ' With mouse input (TipoInput 0) confirmations are ignored and only ClickSulPulsante acts.
        ' The other input modes confirm through this event.
        If My.Settings.TipoInput = 0 Then Exit Sub
        Select Case PulsanteControlloSelezionato
            Case 2
                Premuto2()
            Case 3
                Premuto3()
        End Select
    End Sub

End Class
