' Runs a spelling exercise: a word with a gap is shown and spoken, and the pupil picks which of
' two similar-sounding letters fills it. When the form is shown, QualeEsercizio selects a letter
' pair and a word file. CompletaCaricamento reads that file, shuffles the words into ElencoParole
' and calls GeneraEsercizio, which steps ParolaCorrente forward and loads a fresh shuffle after
' the last word. Presses from CtrlDueSintesiAvanti1 reach Premuto0 to Premuto3, which check the
' answer, repeat the word or advance. RispostaEsatta and RispostaErrata update the score control
' and ListaParoleCompletate, which StampaScheda writes to an OpenOffice document or a PDF.
Imports LibIvana

Friend Class formEsercizioDueLettere


    ''' <summary>
    ''' Row of ElencoParole now on screen. Each load sets it to -1, so the first GeneraEsercizio
    ''' call lands on row 0.
    ''' </summary>
    Private ParolaCorrente As Integer = 0

    ''' <summary>
    ''' Indexed by ParolaCorrente, one row per row of ElencoParole, emptied on each load. Column 0
    ''' holds the word completed correctly. Column 1 gets one "X" per wrong attempt.
    ''' </summary>
    Private ListaParoleCompletate(200, 1) As String

    ''' <summary>
    ''' Shuffled word list: column 0 is the word with "_" marking the gap, column 1 the text that
    ''' fills it. CompletaCaricamento gives it one row more than the words read, and one row stays
    ''' empty.
    ''' </summary>
    Private ElencoParole(,) As String

    ''' <summary>
    ''' Drives the random placement of words in CompletaCaricamento.
    ''' </summary>
    Private MioRandom As New Random

    ''' <summary>
    ''' Letter pair for the current exercise; CompletaCaricamento puts them, lower-cased, on the two
    ''' answer buttons.
    ''' </summary>
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        clsColoriForm.SfumaFormOrizzontale(clsColoriForm.QualiColori.VerdeChiaro, Me, e.Graphics)
    End Sub

    Private Sub mnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
        ' Speech and sounds are stopped before returning to the menu named by QualeMenu; a value
        ' matching no case just closes this form.
        InterrompiSuono()
        FormVoce.InterrompiLettura()
        Select Case QualeMenu
            Case "SuoniSimili"
                FormMenuSuoniSimili.Show()
            Case "Suoni Chi Ghi"
                FormMenuChiGhi.Show()
            Case "Gruppi"
                FormMenuGruppi.Show()
            Case "Doppie"
                FormMenuDoppie.Show()
            Case "CQ"
                FormMenuCQ.Show()
            Case "Accento"
                FormMenuAccento.Show()
        End Select
        Me.Close()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        Randomize()
        Me.CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
        ' If creating the fonts fails, the error is swallowed and the designer fonts stay.
        Try
            ButtonModello.Font = CreaFont(CType(ButtonModello.Font.Size, Integer))
            Me.CtrlDueSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(CType(LabelParola.Font.Size, Integer))
        Catch ex As Exception
        End Try

        ' Settings 0 to 3 map to mouse, keyboard, two-switch and one-switch input; any other value
        ' keeps the mouse mode set above.
        Select Case My.Settings.TipoInput
            Case 0
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
            Case 1
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                Me.CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.MonoTasto
        End Select

        Me.CtrlDueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        ' Runs last, so the control is set up with the input mode and scan interval already
        ' assigned.
        Me.CtrlDueSintesiAvanti1.ImpostaControllo()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The word list is loaded on Shown, after Load has configured the button control.
        CaricaElenco()
    End Sub

    Private Sub CaricaElenco()
        ' Each exercise name picks a letter pair and a word file; a name matching no case loads
        ' nothing and leaves ElencoParole unset.
        Select Case QualeEsercizio
            Case "b  p"
                CaricaBP()
            Case "l  r"
                CaricaLR()
            Case "m  n"
                CaricaMN()
            Case "d  t"
                CaricaDT()
            Case "f  v"
                CaricaFV()
            Case "s  z"
                CaricaSZ()
            Case "c  g  duro"
                CaricaCGDuro()
            Case "c  g  dolce"
                CaricaCGDolce()
            Case "q  g"
                CaricaQG()
            Case "c  q"
                CaricaCQ()
        End Select
    End Sub

    Private Sub CaricaCQ()
        Carattere1 = "C"
        Carattere2 = "Q"
        CompletaCaricamento("cq")
    End Sub

    Private Sub CaricaBP()
        Carattere1 = "B"
        Carattere2 = "P"
        CompletaCaricamento("bp")
    End Sub

    Private Sub CaricaLR()
        Carattere1 = "L"
        Carattere2 = "R"
        CompletaCaricamento("lr")
    End Sub

    Private Sub CaricaMN()
        Carattere1 = "M"
        Carattere2 = "N"
        CompletaCaricamento("mn")
    End Sub

    Private Sub CaricaDT()
        Carattere1 = "D"
        Carattere2 = "T"
        CompletaCaricamento("dt")
    End Sub

    Private Sub CaricaFV()
        Carattere1 = "F"
        Carattere2 = "V"
        CompletaCaricamento("fv")
    End Sub

    Private Sub CaricaSZ()
        Carattere1 = "S"
        Carattere2 = "Z"
        CompletaCaricamento("sz")
    End Sub

    Private Sub CaricaCGDuro()
        Carattere1 = "C"
        Carattere2 = "G"
        CompletaCaricamento("cg")
    End Sub

    Private Sub CaricaCGDolce()
        Carattere1 = "C"
        Carattere2 = "G"
        ' Uses the same C and G letters as CaricaCGDuro but reads a different word file.
        CompletaCaricamento("CGDOLCE")
    End Sub

    Private Sub CaricaQG()
        Carattere1 = "Q"
        Carattere2 = "G"
        CompletaCaricamento("QG")
    End Sub

    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ParolaCorrente = -1
        ' Untyped staging table of 1001 rows; a file with more non-blank lines than that raises an
        ' index error.
        Dim ElencoParoleTMP(1000, 1)
        Dim NumParole As Integer = 0
        Dim MioFileStream As System.IO.FileStream
        ' The file is read from testi\SuoniSimili under the program folder; an error opening it
        ' propagates out, as nothing here catches it.
        MioFileStream = New System.IO.FileStream(My.Application.Info.DirectoryPath & "\testi\SuoniSimili\" & NomeFileTmp & ".txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim MioStreamReader0 As New System.IO.StreamReader(MioFileStream)
        MioStreamReader0.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
        Dim Riga As String
        While MioStreamReader0.Peek() > -1
            Riga = MioStreamReader0.ReadLine()
            If Riga.Trim() > "" Then
                Dim RigaSeparata() As String
                ' Only fields 1 and 2 are kept, so each non-blank line needs at least three
                ' #-separated fields, or RigaSeparata(2) raises an error. For example, "x#_ane#p"
                ' stores "_ane" and "p".
                RigaSeparata = Riga.Split("#"c)
                ElencoParoleTMP(NumParole, 0) = RigaSeparata(1)
                ElencoParoleTMP(NumParole, 1) = RigaSeparata(2)
                NumParole += 1
            End If
        End While
        MioStreamReader0.Close()

        ' Both arrays get NumParole + 1 rows, so ElencoParole.Length / 2 is NumParole + 1. ReDim
        ' without Preserve also empties ListaParoleCompletate.
        ReDim ElencoParole(NumParole, 1)
        ReDim ListaParoleCompletate(NumParole, 1)
        Dim IndiceProgressivo As Integer
        Dim NumeroCaricato As Integer

        ' Runs NumParole + 1 times; the last pass copies the unfilled staging row. Each row goes
        ' to a random empty slot, and a Nothing value compares equal to "", so the slot taking it
        ' stays open to later words. With non-empty words, one slot is left empty: for example, 3
        ' words fill 3 of 4 slots.
        For IndiceProgressivo = 0 To CType(ElencoParole.Length / 2, Integer) - 1

            NumeroCaricato = MioRandom.Next(CType(ElencoParole.Length / 2, Integer))

            ' Retries until an empty slot is hit; one always exists, because fewer real words than
            ' slots have been placed so far.
            While ElencoParole(NumeroCaricato, 0) <> ""
                NumeroCaricato = MioRandom.Next(CType(ElencoParole.Length / 2, Integer))
            End While

            ElencoParole(NumeroCaricato, 0) = ElencoParoleTMP(IndiceProgressivo, 0)
            ElencoParole(NumeroCaricato, 1) = ElencoParoleTMP(IndiceProgressivo, 1)

            CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower
        Next
        GeneraEsercizio()
    End Sub

    Private Sub GeneraEsercizio()
        ' The forward button stays disabled until RispostaEsatta enables it again.
        CtrlDueSintesiAvanti1.DisattivaAvanti()
GeneraEsercizio:
        ParolaCorrente += 1
        ' Past the last row a fresh shuffle is loaded, which resets ParolaCorrente and the
        ' completed list and calls back into this method.
        If ParolaCorrente > (CType((ElencoParole.Length / 2) - 1, Integer)) Then
            CaricaElenco()
            Exit Sub
        End If
        ' Empty rows, such as the spare one left by the shuffle, are skipped by jumping back to
        ' advance again.
        If ElencoParole(ParolaCorrente, 0) = "" Then GoTo GeneraEsercizio

        Me.CtrlEsattiErratiOrizzontale1.NessunaFaccia()
        ' The word is shown with its gap, while Parla speaks it already completed.
        LabelParola.Text = ElencoParole(ParolaCorrente, 0)


        Parla()
    End Sub
    Private Sub AumentaDimensioneFont()
        ' Grows in steps of 2 while the size is 90 or less: for example, 90 becomes 92, after
        ' which clicks do nothing. Setting 0, 1 or 2 picks Verdana, upper-case or cursive; any
        ' other value changes nothing.
        If LabelParola.Font.Size > 90 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New System.Drawing.Font("Verdana", CType(LabelParola.Font.Size + 2, Integer))
            Case 1
                LabelParola.Font = CaricaMaiuscolo(CType(LabelParola.Font.Size + 2, Integer), System.Drawing.FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(CType(LabelParola.Font.Size + 2, Integer), System.Drawing.FontStyle.Regular)
        End Select
    End Sub

    Private Sub RiduciDimensioneFont()
        ' Shrinks in steps of 2 while the size is 10 or more: for example, 10 becomes 8, after
        ' which the check stops it.
        If LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New System.Drawing.Font("Verdana", CType(LabelParola.Font.Size - 2, Integer))
            Case 1
                LabelParola.Font = CaricaMaiuscolo(CType(LabelParola.Font.Size - 2, Integer), System.Drawing.FontStyle.Regular)
            Case 2
                LabelParola.Font = CaricaCorsivo(CType(LabelParola.Font.Size - 2, Integer), System.Drawing.FontStyle.Regular)
        End Select
    End Sub

    Private Sub mnuaumenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaumenta.Click
        AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuriduci.Click
        RiduciDimensioneFont()
    End Sub

    Private Sub SalvaPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub

    ''' <summary>
    ''' With SePdf, a hidden document is saved as PDF and closed; otherwise a visible document is
    ''' opened and SalvaDocumento is called.
    ''' </summary>
    Private Sub StampaScheda(ByVal SePdf As Boolean)
        If clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        ' Errors while writing are swallowed, and the save below still runs on whatever was
        ' written.
        Try
            'apro la shell di scrittura
            If SePdf = True Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If

            'INTESTAZIONE
            clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            Dim stringa1 As String = "Esatti: " & Me.CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString() & "    Errati: " & Me.CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString()
            clsOO_Testo.ScriviTesto(stringa1, 0)
            clsOO_Testo.ScriviTesto("", 0)

            ' Lists the rows up to the current one in shuffled order. A row never answered
            ' correctly has Nothing in column 0, which the & "" turns into a blank line. A word
            ' with two mistakes prints as, for example, "pane   ( XX )".
            For Contatore As Integer = 0 To ParolaCorrente

                If (ListaParoleCompletate(Contatore, 1) & "").Trim = "" Then
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(Contatore, 0) & "", 0)
                Else
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(Contatore, 0) & "   ( " & ListaParoleCompletate(Contatore, 1) & " )", 0)
                End If

            Next


        Catch ex As Exception

        End Try

        If SePdf = True Then
            clsOO_Testo.SalvaPDF()
            clsOO_Testo.ChiudiDocumento()
        Else
            clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    Private Sub Parla()
        ' Fills every "_" with the answer and lower-cases the result, so "_ane" with "P" is spoken
        ' as "pane".
        Dim parolaCompleta As String = ElencoParole(ParolaCorrente, 0).Replace("_", ElencoParole(ParolaCorrente, 1))
        parolaCompleta = parolaCompleta.ToLower
        FormVoce.Parla(parolaCompleta)
    End Sub

    Private Sub ImpostaImmaginiRinforzo()
        Me.CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        ' Resets the right and wrong counters before the feedback images are loaded from
        ' immaginirinforzo.
        Me.CtrlEsattiErratiOrizzontale1.Azzera()
        Me.CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")

    End Sub

    Public Sub RispostaEsatta()
        'attivo il controllo
        CtrlDueSintesiAvanti1.AttivaAvanti()
        Dim parolaCompletaEsatta As String
        parolaCompletaEsatta = ElencoParole(ParolaCorrente, 0).Replace("_", ElencoParole(ParolaCorrente, 1))
        parolaCompletaEsatta = parolaCompletaEsatta.ToLower

        Me.LabelParola.Text = parolaCompletaEsatta

        Me.CtrlEsattiErratiOrizzontale1.Esatto()
        Call SuonoSi()
        ' Stores the completed word for the printed sheet; another correct press on the same word
        ' overwrites the same value.
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text

    End Sub

    Public Sub RispostaErrata()
        Me.CtrlEsattiErratiOrizzontale1.Errato()
        Call SuonoNo()
        ' Adds one X per wrong press on this word; appending to an unset entry gives just "X".
        ListaParoleCompletate(ParolaCorrente, 1) &= "X"
    End Sub


    ''' <summary>
    ''' Prints the blank exercise sheet. Every row of ElencoParole is written with its gap, in
    ''' shuffled order, and the empty spare row comes out as a blank line. Unlike StampaScheda, it
    ''' shows no score and saves nothing.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        If clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Try
            'apro la shell di scrittura
            clsOO_Testo.CreaNuovoDocumento()

            'INTESTAZIONE
            clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If

            For Contatore As Integer = 0 To CType(ElencoParole.Length / 2, Integer) - 1
                clsOO_Testo.ScriviTesto(ElencoParole(Contatore, 0) & "", 0)
            Next


        Catch ex As Exception

        End Try
    End Sub

    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(ByVal PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
        ' Index 0 and 1 are the two letter buttons, 2 repeats the spoken word and 3 moves to the
        ' next word.
        Select Case PulsantePremuto
            Case 0
                Premuto0()
            Case 1
                Premuto1()
            Case 2
                Premuto2()
            Case 3
                Premuto3()
        End Select
    End Sub

    Private Sub Premuto0()
        ' Case-insensitive match between the button's letter and the stored answer.
        If CtrlDueSintesiAvanti1.Testo1.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto1()
        If CtrlDueSintesiAvanti1.Testo2.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto2()
        Parla()
    End Sub

    Private Sub Premuto3()
        GeneraEsercizio()
    End Sub

    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        ' With mouse input (setting 0) confirmations are ignored, so presses arrive only through
        ' ClickSulPulsante.
        If My.Settings.TipoInput = 0 Then Exit Sub
        Select Case PulsanteControlloSelezionato
            Case 0
                Premuto0()
            Case 1
                Premuto1()
            Case 2
                Premuto2()
            Case 3
                Premuto3()
        End Select
    End Sub
End Class
