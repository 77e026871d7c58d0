' Runs a fill-in-the-gap spelling review in which each word shows a "__" gap and the child
' supplies the missing letters by typing or by picking one of two buttons on
' CtrlDueSintesiAvanti1. On first show, CaricaElenco chooses a text file by QualeEsercizio, and
' CompletaCaricamento reads it and shuffles it into ElencoParole before calling GeneraEsercizio.
' GeneraEsercizio advances ParolaCorrente, displays the word and speaks it. Each answer goes to
' RispostaEsatta or RispostaErrata, which update the score control and ListaParoleCompletate.
' StampaScheda later writes that list to an OpenOffice document. When the list runs out, the file
' is reloaded and reshuffled, which also clears ListaParoleCompletate.
Imports System.IO
Imports LibIvana
Imports libTastiere

Friend Class formEsercizioRipassoDueColonne
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the row on screen; CompletaCaricamento sets it to -1 so the first GeneraEsercizio
    ''' lands on row 0.
    ''' </summary>
    Private ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Per-row record: column 0 holds the completed word once answered correctly, column 1 gets one
    ''' "X" per wrong attempt; resized to match ElencoParole on every load.
    ''' </summary>
    Private ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Shuffled rows: column 0 is the word with a "__" gap, column 1 the letters that fill it.
    ''' </summary>
    Private ElencoParole(,) As String
    Private MioRandom As New Random
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        clsColoriForm.SfumaFormOrizzontale(clsColoriForm.QualiColori.Rosso, Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Sound and speech are stopped before the form closes, and the menu form matching QualeMenu is
    ''' reopened; an unmatched value just closes this form.
    ''' </summary>
    Private Sub mnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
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
        End Select
        Me.Close()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        Randomize()
        ' Mouse is set here as a default, so a TipoInput setting outside 0 to 3 leaves it in place
        ' after the Select below.
        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.Mouse

        ' If CreaFont throws, the exception is swallowed and the controls keep their designer
        ' fonts.
        Try
            Me.ButtonModello.Font = CreaFont(CInt(Me.ButtonModello.Font.Size))
            CtrlDueSintesiAvanti1.FontPulsanti = Me.ButtonModello.Font
            Me.LabelParola.Font = CreaFont(CInt(Me.LabelParola.Font.Size))
            Me.TextBox1.Font = CreaFont(CInt(Me.TextBox1.Font.Size))
        Catch ex As Exception

        End Try

        CtrlDueSintesiAvanti1.PulsantiVisibili = False
        Select Case My.Settings.TipoInput
            Case 0
                CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.Mouse
            Case 1
                CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.MonoTasto
        End Select
        CtrlDueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        CtrlDueSintesiAvanti1.ImpostaControllo()
    End Sub

    ''' <summary>
    ''' Expects lines of the form "x#word__#letters": field 0 is ignored, so a non-blank line with
    ''' fewer than three fields throws. Arr1 holds at most 1001 rows.
    ''' </summary>
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ParolaCorrente = -1
        Dim Arr1(,) As Object = New Object(1000, 1) {}
        Dim i As Integer
        Dim FS As New FileStream(My.Application.Info.DirectoryPath & "\testi\Ripasso\" & NomeFileTmp & ".txt", FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(FS)
        Dim arrTmp() As String
        Dim Riga As String

        i = 0
        sr.BaseStream.Seek(0, SeekOrigin.Begin)
        Do While sr.Peek() > -1
            Riga = sr.ReadLine
            If Riga.Trim > "" Then
                arrTmp = Riga.Split("#"c)
                Arr1(i, 0) = arrTmp(1)
                Arr1(i, 1) = arrTmp(2)
                i = i + 1
            End If
        Loop
        sr.Close()

        ' ReDim without Preserve clears both arrays; with i rows read they get i+1 rows, so
        ' Length/2 is i+1.
        ReDim ElencoParole(i, 1)
        ReDim ListaParoleCompletate(i, 1)

        ' Each source row is dropped into a random empty slot, retrying until one is free. An
        ' unset slot is Nothing, which VB's string "=" treats as equal to "". The extra row copies
        ' an unset Arr1 entry and stays empty, so GeneraEsercizio's skip loop passes over it.
        For i = 0 To CInt(ElencoParole.Length / 2) - 1
            Dim Numero As Integer
            Numero = MioRandom.Next(CInt(ElencoParole.Length / 2))
            Do While ElencoParole(Numero, 0) <> ""
                Numero = MioRandom.Next(CInt(ElencoParole.Length / 2))
            Loop
            ElencoParole(Numero, 0) = CStr(Arr1(i, 0))
            ElencoParole(Numero, 1) = CStr(Arr1(i, 1))
            CtrlDueSintesiAvanti1.Testo1 = Me.Carattere1.ToLower()
            CtrlDueSintesiAvanti1.Testo2 = Me.Carattere2.ToLower()
        Next

        ' A new round starts straight away, so reloading at the end of the list also shows its
        ' first word.
        GeneraEsercizio()
    End Sub

    Private Sub CaricaRipassoSuoniSimili()
        Me.TextBox1.MaxLength = 2
        CompletaCaricamento("RipassoSuoniSimili")
    End Sub

    Private Sub CaricaRipassoCG()
        Me.TextBox1.MaxLength = 3
        CompletaCaricamento("RipassoCaCia")
    End Sub

    Private Sub CaricaRipassoGruppi()
        Me.TextBox1.MaxLength = 4
        CompletaCaricamento("RipassoGruppi")
    End Sub

    Private Sub CaricaRipassoCQ()
        Me.TextBox1.MaxLength = 3
        CompletaCaricamento("RipassoCQ")
    End Sub

    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case "Ripasso suoni simili"
                CaricaRipassoSuoniSimili()
            Case "Ripasso C G"
                CaricaRipassoCG()
            Case "Ripasso Gruppi"
                CaricaRipassoGruppi()
            Case "Ripasso C Q"
                CaricaRipassoCQ()
        End Select
    End Sub

    Private Sub GeneraEsercizio()
        CtrlDueSintesiAvanti1.DisattivaAvanti()
        Me.TextBox1.Enabled = True
        Me.TextBox1.Text = ""
        ParolaCorrente = ParolaCorrente + 1
        ' Past the last row, a reload reshuffles and calls back into this method with
        ' ParolaCorrente at -1.
        If ParolaCorrente > CInt(ElencoParole.Length / 2) - 1 Then
            CaricaElenco()
            Exit Sub
        End If

        ' Rows with an empty word are skipped. For example, with 3 words loaded there are 4 rows,
        ' and one empty row is stepped over wherever the shuffle put it.
        Do While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente = ParolaCorrente + 1
            If ParolaCorrente > CInt(ElencoParole.Length / 2) - 1 Then
                CaricaElenco()
                Exit Sub
            End If
        Loop

        Me.CtrlEsattiErratiOrizzontale1.NessunaFaccia()
        Me.LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        If Me.TextBox1.Visible = True Then
            Me.TextBox1.Focus()
        End If
        Parla()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        CaricaElenco()
    End Sub

    Private Sub AumentaDimensioneFont()
        ' Stops growing once above 90, so a size of 90 becomes 92 while 91 stays unchanged.
        If Me.LabelParola.Font.Size > 90 Then
            Exit Sub
        End If
        ' The font family follows the lowercase/uppercase/cursive setting; any other value leaves
        ' the font unchanged.
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                Me.LabelParola.Font = New System.Drawing.Font("Verdana", Me.LabelParola.Font.Size + 2)
            Case 1
                Me.LabelParola.Font = CaricaMaiuscolo(Me.LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                Me.LabelParola.Font = CaricaCorsivo(Me.LabelParola.Font.Size + 2, FontStyle.Regular)
        End Select
    End Sub

    Private Sub RiduciDimensioneFont()
        ' Stops shrinking below 10, so 10 becomes 8 and 9 stays unchanged.
        If Me.LabelParola.Font.Size < 10 Then
            Exit Sub
        End If
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                Me.LabelParola.Font = New System.Drawing.Font("Verdana", Me.LabelParola.Font.Size - 2)
            Case 1
                Me.LabelParola.Font = CaricaMaiuscolo(Me.LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                Me.LabelParola.Font = CaricaCorsivo(Me.LabelParola.Font.Size - 2, FontStyle.Regular)
        End Select
    End Sub

    Private Sub mnuaumenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaumenta.Click
        AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuriduci.Click
        RiduciDimensioneFont()
    End Sub

    Private Sub SalvaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub

    ''' <summary>
    ''' SePdf selects a hidden document that is saved as PDF and closed, otherwise a visible
    ''' document that is saved.
    ''' </summary>
    Private Sub StampaScheda(SePdf As Boolean)

        If clsOO_Testo.ControllaPresenzaOpenOffice() = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If

        ' Any exception while writing is swallowed, and the save or close step below still runs.
        Try
            If SePdf = True Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If

            clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If

            Dim Riga As String
            Riga = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            clsOO_Testo.ScriviTesto(Riga, 0)
            clsOO_Testo.ScriviTesto("", 0)

            Dim I As Integer

            ' Rows 0 to ParolaCorrente are written, including the current one even if it is
            ' unanswered. A row answered correctly after two mistakes prints as "word   ( XX )". A
            ' row with only mistakes prints just the bracketed X marks.
            For I = 0 To ParolaCorrente
                If (ListaParoleCompletate(I, 1) & "").Trim = "" Then
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(I, 0) & "", 0)
                Else
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(I, 0) & "   ( " & ListaParoleCompletate(I, 1) & " )", 0)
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

    ''' <summary>
    ''' Speaks the full word with the gap filled, lowercased. For example, "ca__a" with "s" is
    ''' spoken as "casa".
    ''' </summary>
    Private Sub Parla()
        Dim STR As String = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        STR = STR.ToLower
        FormVoce.Parla(STR)
    End Sub

    Private Sub ImpostaImmaginiRinforzo()
        Me.CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        Me.CtrlEsattiErratiOrizzontale1.Azzera()
        Me.CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub

    ''' <summary>
    ''' Shows the filled-in word, locks the text box so the row cannot be scored again, and enables
    ''' Avanti to move on.
    ''' </summary>
    Public Sub RispostaEsatta()
        CtrlDueSintesiAvanti1.AttivaAvanti()
        Dim Str As String = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        Str = Str.ToLower()
        Me.LabelParola.Text = Str
        Me.CtrlEsattiErratiOrizzontale1.Esatto()
        Me.TextBox1.Enabled = False
        SuonoSi()
        ListaParoleCompletate(ParolaCorrente, 0) = Me.LabelParola.Text
    End Sub

    Public Sub RispostaErrata()
        Me.CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ' Appends rather than sets, so the count of X characters equals the wrong attempts on this
        ' row.
        ListaParoleCompletate(ParolaCorrente, 1) = ListaParoleCompletate(ParolaCorrente, 1) & "X"
    End Sub

    ''' <summary>
    ''' Checks the typed text only on Enter, ignoring blank input and letter case.
    ''' </summary>
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Me.TextBox1.Text.Trim = "" Then
                Exit Sub
            End If
            If Me.TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
                RispostaEsatta()
            Else
                RispostaErrata()
            End If
        End If
    End Sub

    Private Sub PulsanteAvanti_Click(sender As Object, e As EventArgs)
        GeneraEsercizio()
    End Sub


    ''' <summary>
    ''' Button 0 and 1 check the two choices, 2 repeats the spoken word, and 3 moves to the next
    ''' word.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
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
        ' Compares the first button's caption with the expected letters, ignoring case.
        If CtrlDueSintesiAvanti1.Testo1.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub Premuto1()
        ' Same check as Premuto0, using the second button's caption.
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
        ' In Mouse mode (setting 0) this event does nothing; only ClickSulPulsante acts on a
        ' choice.
        If My.Settings.TipoInput = 0 Then
            Exit Sub
        End If
        ' Uses the same button numbering as ClickSulPulsante, so scan or key confirmation acts
        ' exactly like a click.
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
