' Runs a fill-in-the-blank sentence exercise. A text file chosen by QualeEsercizio is read and its
' sentences are shuffled into ElencoParole. GeneraEsercizio then shows them one at a time with a
' "__" blank, offering two choices on the CtrlDueSintesiAvanti1 buttons or a free-text box.
' Answers from either path go to RispostaEsatta or RispostaErrata, which update the right/wrong
' counter and record results in ListaParoleCompletate at index ParolaCorrente. When the rows run
' out, GeneraEsercizio calls CaricaElenco, which reloads and reshuffles the same file and starts
' over, while menu items resize the font, switch input mode and export through LibIvana's
' OpenOffice helper.
Imports System.IO
Imports System.Math

Friend Class formEsercizioFrasi2


    ''' <summary>
    ''' Row of ElencoParole currently on screen; CompletaCaricamento sets it to -1 so that the
    ''' increment at the start of GeneraEsercizio lands on row 0.
    ''' </summary>
    Private ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Indexed by ParolaCorrente, emptied and sized to the list on each load. Column 0 holds the
    ''' completed sentence, column 1 one "X" per wrong attempt.
    ''' </summary>
    Private ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Rows of four columns: 0 is the sentence with "__" as the blank, 1 the correct answer, 2 and
    ''' 3 the two choices offered on the buttons; the first dimension is one larger than the number
    ''' of sentences loaded.
    ''' </summary>
    Private ElencoParole(,) As String
    Private MioRandom As New Random
    ''' <summary>
    ''' Carattere1 and Carattere2 hold the two choices of the current row, copied from columns 2 and
    ''' 3 by GeneraEsercizio and pushed lowercased onto the buttons.
    ''' </summary>
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""

    ''' <summary>
    ''' Paints the background gradient from the colour setting on every repaint instead of relying
    ''' on a plain BackColor.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)

        LibIvana.clsColoriForm.SfumaFormOrizzontale(My.Settings.QualiColori, Me, e.Graphics)

    End Sub

    ''' <summary>
    ''' Stops sound and speech before leaving, then reopens the menu form named by QualeMenu; an
    ''' unmatched value closes this form without showing any menu.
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
            Case "Accento"
                FormMenuAccento.Show()
            Case "Apostrofo"
                FormMenuApostrofo.Show()
            Case "UsoH"
                FormMenuH.Show()
        End Select
        Me.Close()

    End Sub

    ''' <summary>
    ''' Applies the shared form setup and resets the reinforcement counter before any sentence is
    ''' loaded, since loading is deferred to the Shown event.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ImpostaForm(Me)

        ImpostaImmaginiRinforzo()

        Randomize()
        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
        ' Any failure building the custom fonts is swallowed, so the controls keep their designer
        ' fonts.
        Try
            ButtonModello.Font = CreaFont(CInt(ButtonModello.Font.Size))
            CtrlDueSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(CInt(LabelParola.Font.Size))
            TextBox1.Font = CreaFont(CInt(TextBox1.Font.Size))
        Catch ex As Exception
        End Try
        ' Mouse was already set above, so a setting outside 0–3 leaves the control in mouse mode.
        Select Case My.Settings.TipoInput
            Case 0
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Mouse
            Case 1
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.Tastiera
            Case 2
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.BiTasto
            Case 3
                CtrlDueSintesiAvanti1.TipoInput = libTastiere.CtrlDueSintesiAvanti.TipologiaInput.MonoTasto
        End Select
        CtrlDueSintesiAvanti1.IntervalloScansione = My.Settings.IntervalloScansione
        CtrlDueSintesiAvanti1.ImpostaControllo()
    End Sub


    ''' <summary>
    ''' Reads testi\frasi\&lt;name&gt;.txt under the application folder, shuffles its sentences into
    ''' a fresh ElencoParole, clears ListaParoleCompletate, and starts the exercise from the first
    ''' row.
    ''' </summary>
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ParolaCorrente = -1
        Dim i As Integer
        Dim LineaTotale As String
        Dim Linee1() As String
        ' Holds at most 1001 sentences; a longer file overruns the array.
        Dim ListaTemporanea(1000, 3)
        Dim PosizioneCasuale As Integer
        Dim count As Integer
        i = 0
        Dim fs As FileStream
        Dim sr As StreamReader

        '------------------------------------------------------------------
        fs = New FileStream(My.Application.Info.DirectoryPath & "\testi\frasi\" & NomeFileTmp & ".txt", FileMode.Open, FileAccess.Read)
        sr = New StreamReader(fs)

        sr.BaseStream.Seek(0, SeekOrigin.Begin)
        '-----------------------------------------------------------------------
        ' metto tutte le frasi in una lista temporanea finchè non le copio su una di dimensione eguale
        ' serve per la scelta random delle frasi
        Do While sr.Peek() > -1
            LineaTotale = sr.ReadLine
            If LineaTotale.Trim > "" Then
                ' Each non-blank line must have at least five "#"-separated fields; field 0 is
                ' ignored, field 1 becomes the sentence, field 4 the answer, fields 2 and 3 the
                ' choices, so the columns are stored out of file order.
                Linee1 = LineaTotale.Split("#")
                ListaTemporanea(i, 0) = Linee1(1)
                ListaTemporanea(i, 1) = Linee1(4)
                ListaTemporanea(i, 2) = Linee1(2)

                ListaTemporanea(i, 3) = Linee1(3)

                i = i + 1
            End If
        Loop
        sr.Close()

        '----------------------------------------------------------------
        ReDim ElencoParole(i, 3)
        ReDim ListaParoleCompletate(i, 1)
        'ora ho la lista temporanea che contiene le frasi, scelgo gli i elementi a caso
        'e li metto nella lista piena
        For count = 0 To i - 1
            PosizioneCasuale = MioRandom.Next(i)
            ' An unfilled cell is Nothing, and VB treats Nothing as equal to "", so this retries
            ' random slots until it hits a free one; the last sentences may need many retries
            ' because few slots remain.
            Do While ElencoParole(PosizioneCasuale, 0) <> ""
                PosizioneCasuale = MioRandom.Next(i)
            Loop
            ElencoParole(PosizioneCasuale, 0) = ListaTemporanea(count, 0)
            ElencoParole(PosizioneCasuale, 1) = ListaTemporanea(count, 1)
            ElencoParole(PosizioneCasuale, 2) = ListaTemporanea(count, 2)
            ElencoParole(PosizioneCasuale, 3) = ListaTemporanea(count, 3)

            CtrlDueSintesiAvanti1.Testo1 = Me.Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Me.Carattere2.ToLower
        Next
        ' ho caricato tutto, ora avvio l'esercizio partendo da zero
        GeneraEsercizio()

    End Sub
    Private Sub CaricaE()
        ' MaxLength caps how many characters can be typed as the answer, sized per exercise to the
        ' longest expected answer.
        TextBox1.MaxLength = 1
        CompletaCaricamento("e")
    End Sub
    Private Sub CaricaLalI()
        TextBox1.MaxLength = 2
        CompletaCaricamento("Lali")
    End Sub

    Private Sub CaricaSi()
        TextBox1.MaxLength = 2
        CompletaCaricamento("si")
    End Sub
    Private Sub CaricaDa()
        TextBox1.MaxLength = 2
        CompletaCaricamento("da")
    End Sub

    Private Sub CaricaDi()
        TextBox1.MaxLength = 2
        CompletaCaricamento("Di")
    End Sub

    Private Sub CaricaSe()
        TextBox1.MaxLength = 2
        CompletaCaricamento("Se")
    End Sub
    Private Sub CaricaNe()
        TextBox1.MaxLength = 2
        CompletaCaricamento("Ne")
    End Sub

    Private Sub CaricaPreposizioni()
        TextBox1.MaxLength = 8
        CompletaCaricamento("Preposizioni")
    End Sub
    Private Sub CaricaApostrofo()
        TextBox1.MaxLength = 10
        CompletaCaricamento("FrasiApostrofo")
    End Sub

    Private Sub CaricaH()
        TextBox1.MaxLength = 5
        CompletaCaricamento("FrasiH")
    End Sub
    ''' <summary>
    ''' Maps the exercise title to its loader; an unmatched title loads nothing and leaves
    ''' ElencoParole as it was.
    ''' </summary>
    Private Sub CaricaElenco()

        Select Case QualeEsercizio

            Case "e  è" : CaricaE()
            Case "la  là  li  lì" : CaricaLalI()
            Case "si  sì" : CaricaSi()
            Case "da  dà" : CaricaDa()
            Case "di  dì" : CaricaDi()
            Case "se  sè" : CaricaSe()
            Case "ne  nè" : CaricaNe()
            Case "Preposizioni" : CaricaPreposizioni()
            Case "Apostrofo" : CaricaApostrofo()
            Case "Uso dell'H" : CaricaH()

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Advances to the next non-empty row, clears the answer box, sets the choice buttons from
    ''' columns 2 and 3 and reads the completed sentence aloud; Avanti stays disabled until a right
    ''' answer.
    ''' </summary>
    Private Sub GeneraEsercizio()
        CtrlDueSintesiAvanti1.DisattivaAvanti()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        ParolaCorrente = ParolaCorrente + 1
        ' Length counts every cell, so dividing by the four columns gives the row count; moving
        ' past the last row reloads and reshuffles the file.
        If ParolaCorrente > CInt(ElencoParole.Length / 4) - 1 Then
            CaricaElenco()
            Return
        End If
        ' Skips rows with no sentence, including the always-empty final row, so after the last
        ' real sentence this loop runs off the end and triggers the reload.
        Do While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente = ParolaCorrente + 1
            If ParolaCorrente > CInt(ElencoParole.Length / 4) - 1 Then
                CaricaElenco()
                Return
            End If
        Loop

        CtrlEsattiErratiOrizzontale1.NessunaFaccia()

        LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        Carattere1 = ElencoParole(ParolaCorrente, 2)
        Carattere2 = ElencoParole(ParolaCorrente, 3)
        CtrlDueSintesiAvanti1.Testo1 = Me.Carattere1.ToLower
        CtrlDueSintesiAvanti1.Testo2 = Me.Carattere2.ToLower


        ' Focus goes to the box only when the text-box mode is active, so button mode keeps its
        ' own focus.
        If TextBox1.Visible Then TextBox1.Focus()
        Parla()

    End Sub

    ''' <summary>
    ''' Loading happens on Shown rather than Load, so the form is already visible when the first
    ''' sentence is spoken.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        CaricaElenco()
    End Sub


    Private Sub AumentaDimensioneFont()

        ' The font grows in steps of 2 only while it is 90 or smaller, e.g. 90 becomes 92 and 91
        ' stays, using the family chosen by the lowercase/uppercase/cursive setting.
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

        ' Shrinks by 2 only from size 10 up, e.g. 10 becomes 8 while 9 stays; a setting outside
        ' 0–2 changes nothing.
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
    ''' Writes a report of this session: title, right/wrong totals, then each row reached so far;
    ''' SePdf builds it hidden and saves it as PDF, otherwise it opens a visible document.
    ''' </summary>
    Private Sub StampaScheda(SePdf As Boolean)

        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Dim i As Integer
        Dim TestoDaScrivere As String
        Try
            If SePdf Then
                LibIvana.clsOO_Testo.CreaDocumentoNascosto()
            Else
                LibIvana.clsOO_Testo.CreaNuovoDocumento()
            End If
            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            TestoDaScrivere = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            LibIvana.clsOO_Testo.ScriviTesto(TestoDaScrivere, 0)
            LibIvana.clsOO_Testo.ScriviTesto("", 0)
            ' Rows 0 to ParolaCorrente are listed; Concat with "" turns a Nothing cell into an
            ' empty string, so a row never answered correctly prints blank, and wrong attempts add
            ' "( XX )" with one X each.
            For i = 0 To ParolaCorrente
                If String.Concat(ListaParoleCompletate(i, 1), "").Trim = "" Then
                    LibIvana.clsOO_Testo.ScriviTesto(String.Concat(ListaParoleCompletate(i, 0), ""), 0)
                Else
                    LibIvana.clsOO_Testo.ScriviTesto(ListaParoleCompletate(i, 0) & "   ( " & ListaParoleCompletate(i, 1) & " )", 0)
                End If
            Next


        Catch ex As Exception

        End Try

        ' Saving runs after the Try, so it is attempted even if writing the text failed partway.
        If SePdf Then
            LibIvana.clsOO_Testo.SalvaPDF()
            LibIvana.clsOO_Testo.ChiudiDocumento()
        Else
            LibIvana.clsOO_Testo.SalvaDocumento()
        End If


    End Sub

    Private Sub BottoneAvanti_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        GeneraEsercizio()

    End Sub


    ''' <summary>
    ''' Fills the blank with the correct answer before speaking, so the sentence is always heard
    ''' complete and in lowercase.
    ''' </summary>
    Private Sub Parla()
        Dim DaLeggere As String

        DaLeggere = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        DaLeggere = DaLeggere.ToLower
        FormVoce.Parla(DaLeggere)
    End Sub

    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        CtrlEsattiErratiOrizzontale1.Azzera()
        CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub

    ''' <summary>
    ''' Shows the sentence with the answer filled in, counts it right, enables Avanti and stores the
    ''' finished sentence for the report.
    ''' </summary>
    Public Sub RispostaEsatta()
        Dim TestoCompleto As String

        TestoCompleto = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1).ToLower)
        TestoCompleto = TestoCompleto
        LabelParola.Text = TestoCompleto
        CtrlEsattiErratiOrizzontale1.Esatto()
        CtrlDueSintesiAvanti1.AttivaAvanti()
        ' Disabling the box stops the same sentence from being submitted again through Enter.
        TextBox1.Enabled = False
        SuonoSi()
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text

    End Sub

    ''' <summary>
    ''' A wrong answer leaves the sentence on screen for another try and appends one X per attempt,
    ''' so three misses record "XXX".
    ''' </summary>
    Public Sub RispostaErrata()
        CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ListaParoleCompletate(ParolaCorrente, 1) &= "X"
    End Sub

    ''' <summary>
    ''' Prints a blank worksheet of every loaded row with its two choices in brackets, independent
    ''' of answers given.
    ''' </summary>
    Private Sub StampaSchedaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSchedaToolStripMenuItem.Click
        If LibIvana.clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If
        Dim i As Integer
        Dim TestoDaScrivere As String
        Try
            LibIvana.clsOO_Testo.CreaNuovoDocumento()
            LibIvana.clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                LibIvana.clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If
            ' Uses the same row count as GeneraEsercizio, so the empty last row is written too.
            For i = 0 To ElencoParole.Length / 4 - 1
                Dim Lista(5) As String

                Lista(0) = ElencoParole(i, 0)
                Lista(1) = "  ("
                Lista(2) = ElencoParole(i, 2)
                Lista(3) = " - "
                Lista(4) = ElencoParole(i, 3)
                Lista(5) = ")"
                TestoDaScrivere = String.Concat(Lista)

                ' Widens the "__" blank to four or seven underscores, per exercise, to leave room
                ' for a handwritten answer; titles not listed keep the short blank.
                Select Case QualeEsercizio
                    Case "e  é"
                    Case "la  là  li  lì"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "da  dà"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "si  sì"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "di  dì"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "se  sè"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "ne  nè"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "Preposizioni"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "_______")
                    Case "Apostrofo"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "_______")
                    Case "a  ha"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "o  ho"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "ai  hai"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "____")
                    Case "anno  hanno"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "_______")

                    Case "Uso dell'H"
                        TestoDaScrivere = TestoDaScrivere.Replace("__", "_______")

                End Select
                LibIvana.clsOO_Testo.ScriviTesto(TestoDaScrivere, 0)
            Next


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The menu item's own text serves as the mode flag, switching between the choice buttons and
    ''' the free-text box.
    ''' </summary>
    Private Sub UsaCasellaDiTestoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsaCasellaDiTestoToolStripMenuItem.Click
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

    ''' <summary>
    ''' Only Enter submits, and a blank entry is ignored; the comparison ignores case.
    ''' </summary>
    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TextBox1.Text.Trim = "" Then Exit Sub
        If TextBox1.Text.ToLower = ElencoParole(ParolaCorrente, 1).ToLower Then
            RispostaEsatta()
        Else
            RispostaErrata()
        End If
    End Sub

    ''' <summary>
    ''' Codes 0 and 1 check the first or second choice against column 1, 2 repeats the spoken
    ''' sentence, 3 moves on to the next sentence.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
        Select Case PulsantePremuto
            Case 0 : Premuto0()
            Case 1 : Premuto1()
            Case 2 : Premuto2()
            Case 3 : Premuto3()
        End Select

    End Sub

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
        ' With setting 0 (Mouse) confirmation is ignored, so answers arrive only through
        ' ClickSulPulsante.
        If My.Settings.TipoInput = 0 Then Exit Sub
        Select Case PulsanteControlloSelezionato
            Case 0 : Premuto0()
            Case 1 : Premuto1()
            Case 2 : Premuto2()
            Case 3 : Premuto3()

        End Select
    End Sub
End Class
