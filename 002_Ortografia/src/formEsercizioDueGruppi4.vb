' Runs a two-choice spelling drill: a word with a "__" gap is shown and spoken, and the pupil
' fills the gap with one of two letter groups, either with on-screen buttons or by typing into a
' text box. The exercise name picks a Carica routine, which sets the two choices and the text box
' length and then calls CompletaCaricamento. That routine reads the matching word file, shuffles
' it into ElencoParole and calls GeneraEsercizio, which advances ParolaCorrente. Every answer path
' ends in RispostaEsatta or RispostaErrata, which update the score control and
' ListaParoleCompletate for the OpenOffice report, and running past the last word reloads and
' reshuffles the list.
Imports libTastiere

Friend Class formEsercizioDueGruppi4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index into ElencoParole of the word on screen; CompletaCaricamento sets it to -1 so the
    ''' first GeneraEsercizio lands on row 0.
    ''' </summary>
    Dim ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Indexed like ElencoParole: column 0 gets the completed word on a correct answer, column 1
    ''' gets one "X" per wrong try. CompletaCaricamento resizes it to the loaded list, so this
    ''' starting size is replaced on each load.
    ''' </summary>
    Dim ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Column 0 holds the word with "__" marking the gap, column 1 the letters that fill it; rows
    ''' are in shuffled order.
    ''' </summary>
    Dim ElencoParole(,) As String
    Dim MioRandom As New System.Random
    ''' <summary>
    ''' The two choices offered on the buttons, set by the Carica routines and compared lowercased
    ''' against column 1 of ElencoParole.
    ''' </summary>
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Paints the gradient background on every repaint.
        LibIvana.clsColoriForm.SfumaFormOrizzontale(LibIvana.clsColoriForm.QualiColori.Colori4, Me, e.Graphics)
    End Sub


    Private Sub mnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
        ' Sound and speech are stopped before the menu form for the current section is shown, so
        ' nothing keeps playing after the exercise closes; an unmatched QualeMenu just closes the
        ' form.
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
            Case "Apostrofo"
                FormMenuApostrofo.Show()
            Case "UsoH"
                FormMenuH.Show()
        End Select
        Me.Close()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        Randomize()
        ' The input type is set to Mouse first and then overwritten from the settings; a setting
        ' outside 0 to 3 keeps Mouse.
        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.Mouse
        ' If a custom font cannot be created, the error is swallowed and the designer fonts stay.
        Try
            ButtonModello.Font = CreaFont(CInt(ButtonModello.Font.Size))
            CtrlDueSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(CInt(LabelParola.Font.Size))
            TextBox1.Font = CreaFont(CInt(TextBox1.Font.Size))
        Catch ex As Exception

        End Try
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
        ' Called after every property above is set, so the control is configured with the final
        ' input type and scan interval.
        CtrlDueSintesiAvanti1.ImpostaControllo()
    End Sub

    ''' <summary>
    ''' Reads "testi\due gruppi\&lt;name&gt;.txt" from the program folder; each non-blank line must
    ''' hold at least three '#'-separated fields, of which fields 1 and 2 are kept.
    ''' </summary>
    Private Sub CompletaCaricamento(NomeFileTmp As String)
        ParolaCorrente = -1
        Dim ParoleTmp(1000, 1) As Object
        Dim ConteggioParole As Integer = 0
        Dim FilePar As New System.IO.FileStream(My.Application.Info.DirectoryPath + "\testi\due gruppi\" & NomeFileTmp & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
        Dim DatiTmp As New System.IO.StreamReader(FilePar)
        DatiTmp.BaseStream.Seek(0, IO.SeekOrigin.Begin)
        While DatiTmp.Peek() > -1
            Dim RigaTestoTmp As String = DatiTmp.ReadLine
            If RigaTestoTmp.Trim > "" Then
                Dim ArrayRiga() As String = RigaTestoTmp.Split("#"c)
                ParoleTmp(ConteggioParole, 0) = ArrayRiga(1)
                ParoleTmp(ConteggioParole, 1) = ArrayRiga(2)
                ConteggioParole += 1
            End If
        End While
        DatiTmp.Close()
        ' Both arrays get ConteggioParole + 1 rows, so for 5 words there are 6 rows and Length / 2
        ' is 6; the loop below places 6 entries, the last of which is the empty row 5 of
        ' ParoleTmp, leaving one empty row that GeneraEsercizio skips.
        ReDim ElencoParole(ConteggioParole, 1)
        ReDim ListaParoleCompletate(ConteggioParole, 1)
        Dim ParolaTmp As Integer
        ' Random placement: each entry probes random rows until it finds an empty one, so every
        ' row is filled at most once and the list comes out shuffled.
        For Contatore As Integer = 0 To (ElencoParole.Length / 2) - 1
            ParolaTmp = MioRandom.Next(ElencoParole.Length / 2)
            Do While ElencoParole(ParolaTmp, 0) <> ""
                ParolaTmp = MioRandom.Next(ElencoParole.Length / 2)
            Loop
            ElencoParole(ParolaTmp, 0) = ParoleTmp(Contatore, 0)
            ElencoParole(ParolaTmp, 1) = ParoleTmp(Contatore, 1)
            CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower
        Next
        GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Each Carica routine sets MaxLength to the length of the longer choice (for example 5 for
    ''' "hanno") and names the word file to load.
    ''' </summary>
    Private Sub CaricaQuCqu()
        TextBox1.MaxLength = 3
        Carattere1 = "qu"
        Carattere2 = "cqu"
        CompletaCaricamento("QCQ")
    End Sub

    Private Sub CaricaCuoQuo()
        TextBox1.MaxLength = 3
        Carattere1 = "cuo"
        Carattere2 = "quo"
        CompletaCaricamento("Cuoquo")
    End Sub
    Private Sub CaricaCuiQui()
        TextBox1.MaxLength = 3
        Carattere1 = "cui"
        Carattere2 = "qui"
        CompletaCaricamento("Cuiqui")
    End Sub

    Private Sub CaricaUnUn()
        TextBox1.MaxLength = 3
        Carattere1 = "un"
        Carattere2 = "un'"
        CompletaCaricamento("Un")
    End Sub

    Private Sub CaricaHa()
        TextBox1.MaxLength = 2
        Carattere1 = "a"
        Carattere2 = "ha"
        CompletaCaricamento("Aha")
    End Sub
    Private Sub CaricaHai()
        TextBox1.MaxLength = 3
        Carattere1 = "ai"
        Carattere2 = "hai"
        CompletaCaricamento("Aihai")
    End Sub

    Private Sub CaricaHanno()
        TextBox1.MaxLength = 5
        Carattere1 = "anno"
        Carattere2 = "hanno"
        CompletaCaricamento("Annohanno")
    End Sub

    Private Sub CaricaHo()
        TextBox1.MaxLength = 2
        Carattere1 = "o"
        Carattere2 = "ho"
        CompletaCaricamento("Oho")
    End Sub

    ''' <summary>
    ''' QualeEsercizio must match these labels exactly, including the double space; an unmatched
    ''' value loads nothing.
    ''' </summary>
    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case "qu  cqu"
                CaricaQuCqu()
            Case "cuo  quo"
                CaricaCuoQuo()
            Case "cui  qui"
                CaricaCuiQui()
            Case "un  un'"
                CaricaUnUn()
            Case "a  ha"
                CaricaHa()
            Case "o  ho"
                CaricaHo()
            Case "ai  hai"
                CaricaHai()
            Case "anno  hanno"
                CaricaHanno()
        End Select
    End Sub

    ''' <summary>
    ''' The Avanti button stays off until a correct answer turns it on, and the text box is
    ''' re-enabled and cleared for the new word.
    ''' </summary>
    Private Sub GeneraEsercizio()
        CtrlDueSintesiAvanti1.DisattivaAvanti()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        ParolaCorrente += 1
        ' Running past the last row reloads the list, which reshuffles the words and clears
        ' ListaParoleCompletate while the score control keeps counting.
        If ParolaCorrente > (ElencoParole.Length / 2) - 1 Then
            CaricaElenco()
            Exit Sub
        End If
' Skips the empty row left by the shuffle; with 6 rows and row 3 empty, moving from row 2 lands on
' row 4.
TrovaParola:
        If ElencoParole(ParolaCorrente, 0) = "" Then
            ParolaCorrente += 1
            If ParolaCorrente > (ElencoParole.Length / 2) - 1 Then
                CaricaElenco()
                Exit Sub
            End If
            GoTo TrovaParola
        End If
        CtrlEsattiErratiOrizzontale1.NessunaFaccia()
        LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        If TextBox1.Visible Then
            TextBox1.Focus()
        End If
        Parla()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The list is loaded only once the form is visible, so the first word appears and is
        ' spoken on a shown window.
        CaricaElenco()
    End Sub

    Private Sub TimerScansione_Tick(sender As Object, e As EventArgs)
    End Sub


    Private Sub AumentaDimensioneFont()
        ' Steps of 2 points: a size of 90 still grows to 92, after which the check stops further
        ' growth; the reduce method likewise stops once a size below 10, such as 8, is reached.
        If LabelParola.Font.Size > 90 Then Exit Sub
        ' 0 uses Verdana, 1 the uppercase font, 2 the cursive font; any other value leaves the
        ' font unchanged.
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size + 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(LabelParola.Font.Size + 2)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(LabelParola.Font.Size + 2)
        End Select
    End Sub

    Private Sub RiduciDimensioneFont()
        If LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size - 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(LabelParola.Font.Size - 2)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(LabelParola.Font.Size - 2)
        End Select
    End Sub


    Private Sub mnuaumenta_Click(sender As Object, e As EventArgs) Handles mnuaumenta.Click
        AumentaDimensioneFont()
    End Sub

    Private Sub mnuriduci_Click(sender As Object, e As EventArgs) Handles mnuriduci.Click
        RiduciDimensioneFont()
    End Sub

    Private Sub SalvaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub


    ''' <summary>
    ''' True makes a hidden document that is saved as PDF and closed; False opens a visible document
    ''' and saves it.
    ''' </summary>
    Private Sub StampaScheda(ByVal SePdf As Boolean)
        If Not LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Dim TestoEsatti As String
        Try
            If SePdf Then
                LibIvana.clsOO_Testo.CreaDocumentoNascosto()
            Else
                LibIvana.clsOO_Testo.CreaNuovoDocumento()
            End If
            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper())
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            ' Reads both totals from the score control, which counts across reloads since it is
            ' reset only when the form loads.
            TestoEsatti = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            LibIvana.clsOO_Testo.ScriviTesto(TestoEsatti, 0)
            LibIvana.clsOO_Testo.ScriviTesto("", 0)
            ' Writes rows up to and including the current word; a row with marks in column 1
            ' prints as "word   ( XX )", one X per wrong try, and the empty shuffle row prints as
            ' a blank line.
            For I = 0 To ParolaCorrente
                If ("" & ListaParoleCompletate(I, 1)).Trim = "" Then
                    LibIvana.clsOO_Testo.ScriviTesto(("" & ListaParoleCompletate(I, 0)), 0)
                Else
                    LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(I, 0) & "   ( " & ListaParoleCompletate(I, 1) & " )", 0)
                End If
            Next
        Catch ex As Exception
        End Try
        If SePdf Then
            LibIvana.clsOO_Testo.SalvaPDF()
            LibIvana.clsOO_Testo.ChiudiDocumento()
        Else
            LibIvana.clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    Private Sub BottoneAvanti_MouseUp(sender As Object, e As MouseEventArgs)
        GeneraEsercizio()
    End Sub

    Private Sub Parla()
        ' Fills the gap with the correct letters so the voice reads the whole word, not the word
        ' with a blank.
        Dim TestoTmp As String = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        TestoTmp = TestoTmp.ToLower
        FormVoce.Parla(TestoTmp)
    End Sub


    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        CtrlEsattiErratiOrizzontale1.Azzera()
        CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath + "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath + "\immaginirinforzo\no.gif")
    End Sub

    Public Sub RispostaEsatta()
        ' Shows the completed word in place of the gapped one and records it in the report list;
        ' the text box is disabled so the same word cannot be answered again.
        Dim TestoTmp As String = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        TestoTmp = TestoTmp.ToLower
        LabelParola.Text = TestoTmp
        CtrlEsattiErratiOrizzontale1.Esatto()
        CtrlDueSintesiAvanti1.AttivaAvanti()
        TextBox1.Enabled = False
        SuonoSi()
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text
    End Sub

    Public Sub RispostaErrata()
        CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ' Appends rather than sets, so repeated mistakes on one word add up.
        ListaParoleCompletate(ParolaCorrente, 1) &= "X"
    End Sub

    ''' <summary>
    ''' Builds a blank worksheet of every word, with the gap widened to "____" for writing by hand,
    ''' and leaves the document open without saving.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        If Not LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Dim TestoRisposta As String
        Try
            LibIvana.clsOO_Testo.CreaNuovoDocumento()
            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper())
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            For I = 0 To (ElencoParole.Length / 2) - 1
                TestoRisposta = ElencoParole(I, 0) & ""
                TestoRisposta = TestoRisposta.Replace("__", "____")
                LibIvana.clsOO_Testo.ScriviTesto(TestoRisposta, 0)
            Next
        Catch
        End Try
    End Sub


    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
        ' The menu caption holds the current mode: it names the mode not in use, and clicking
        ' switches to it, showing either the text box or the choice buttons.
        If UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo" Then
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa pulsanti"
            CtrlDueSintesiAvanti1.PulsantiVisibili = False
            TextBox1.Visible = True
        Else
            UsaCasellaDiTestoToolStripMenuItem.Text = "Usa casella di testo"
            CtrlDueSintesiAvanti1.PulsantiVisibili = True
            TextBox1.Visible = False
        End If
    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        ' Answers only on Enter with non-blank text; the comparison ignores case.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TextBox1.Text.Trim = "" Then Exit Sub
        If TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
        ' Button 0 and 1 are the two choices, 2 repeats the spoken word, 3 moves to the next word.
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

    ''' <summary>
    ''' Right when the button's text equals the correct fill, ignoring case.
    ''' </summary>
    Private Sub Premuto0()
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


    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        ' In mouse mode confirmations are ignored, leaving clicks to ClickSulPulsante; in the
        ' other modes a confirmed selection goes to the same handlers.
        If My.Settings.TipoInput = 0 Then
            Exit Sub
        End If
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
