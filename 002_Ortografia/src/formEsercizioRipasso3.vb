' Runs a spelling review drill: a word list is read from a text file chosen by QualeEsercizio,
' shuffled, and shown one word at a time with a gap marked "__" that the pupil fills by typing and
' pressing Enter. Me_Shown starts the cycle through CaricaElenco, which sets the answer length,
' picks the file and calls CompletaCaricamento; that fills ElencoParole and hands control to
' GeneraEsercizio, which advances ParolaCorrente and speaks the word. Answers go to RispostaEsatta
' or RispostaErrata, which record results in ListaParoleCompletate at the same ParolaCorrente
' index, and StampaScheda later writes those results out. When the list runs out it is reloaded
' and reshuffled, so the drill never ends on its own.
Option Explicit On


Imports libTastiere
Imports LibIvana
Imports System.IO

Friend Class formEsercizioRipasso3

    ''' <summary>
    ''' Row of ElencoParole being shown; it is reset to -1 on each load and advanced only by
    ''' GeneraEsercizio.
    ''' </summary>
    Private ParolaCorrente As Integer = 0
    ''' <summary>
    ''' Per-word results indexed like ElencoParole: column 0 gets the completed word on a right
    ''' answer, and column 1 gets one "X" per wrong try; it is resized and cleared on each load.
    ''' </summary>
    Private ListaParoleCompletate(200, 1) As String
    ''' <summary>
    ''' Shuffled word list: column 0 is the word with "__" in place of the gap, and column 1 is the
    ''' text that fills it.
    ''' </summary>
    Private ElencoParole(,) As String
    Private MioRandom As New Random
    ''' <summary>
    ''' Copied to the control's Testo1 and Testo2 during loading; nothing shown here sets them to
    ''' anything but empty.
    ''' </summary>
    Private Carattere1 As String = ""
    Private Carattere2 As String = ""
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        clsColoriForm.SfumaFormOrizzontale(clsColoriForm.QualiColori.Arancione, Me, e.Graphics)
    End Sub
''' <summary>
''' Stops any sound and speech before leaving, then reopens the menu form matching QualeMenu; with
''' no match the form just closes.
''' </summary>
Private Sub mnuEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEsci.Click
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
            Case "UsoH"
                FormMenuH.Show()
        End Select
        Me.Close()
    End Sub
    ''' <summary>
    ''' Load only prepares the input control and fonts; the word list is loaded later, in Me_Shown.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ImpostaForm(Me)
        ImpostaImmaginiRinforzo()
        ' Randomize seeds the VB Rnd generator; the shuffle uses MioRandom, which is a separate
        ' System.Random.
        Randomize()


        CtrlDueSintesiAvanti1.UsaSintesiVocale = My.Settings.UtilizzaSintesiVocale
        CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.Tastiera

        ' Any failure while building the custom fonts is ignored, leaving the designer fonts in
        ' place.
        Try
            ButtonModello.Font = CreaFont(ButtonModello.Font.Size)
            CtrlDueSintesiAvanti1.FontPulsanti = ButtonModello.Font
            LabelParola.Font = CreaFont(LabelParola.Font.Size)
            TextBox1.Font = CreaFont(TextBox1.Font.Size)
        Catch ex As Exception

        End Try
        CtrlDueSintesiAvanti1.PulsantiVisibili = False
        ' Settings 0 and 1 both give keyboard input; 2 and 3 select BiTasto and MonoTasto.
        Select Case My.Settings.TipoInput
            Case 0
                CtrlDueSintesiAvanti1.TipoInput = CtrlDueSintesiAvanti.TipologiaInput.Tastiera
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
    ''' Each non-blank line needs at least three "#" fields: "1#ca__a#ss" gives the word "ca__a" and
    ''' the answer "ss", and field 0 is ignored.
    ''' </summary>
    Private Sub CompletaCaricamento(ByVal NomeFileTmp As String)
        ' Set to -1 so the first GeneraEsercizio call advances to row 0.
        ParolaCorrente = -1
        ParolaCorrente = -1
        Dim TotParole As Integer = 0
        Dim ListaParoleRipasso(1000, 1)
        Dim MyIndex As Integer
        Dim MioStream As FileStream

        Dim ListaSillabe() As String

        Dim MyReader As StreamReader
        Dim Riga As String

        TotParole = 0
        ' The path is built from the application folder; a missing file throws out of this method.
        MioStream = New FileStream(My.Application.Info.DirectoryPath & "\testi\Ripasso\" & NomeFileTmp & ".txt", FileMode.Open, FileAccess.Read)
        MyReader = New StreamReader(MioStream)
        MyReader.BaseStream.Seek(0, SeekOrigin.Begin)


        Do While MyReader.Peek() > -1
            Riga = MyReader.ReadLine()
            If Riga.Trim > "" Then
                ListaSillabe = Riga.Split("#")
                ListaParoleRipasso(TotParole, 0) = ListaSillabe(1)
                ListaParoleRipasso(TotParole, 1) = ListaSillabe(2)
                TotParole += 1
            End If
        Loop
        MyReader.Close()

        ' An upper bound of TotParole gives TotParole+1 rows, so Length/2 is TotParole+1. For
        ' example, 5 words give 6 rows, and the one left empty is skipped by GeneraEsercizio.
        ' Resizing ListaParoleCompletate also drops the previous round's results.
        ReDim ElencoParole(TotParole, 1)
        ReDim ListaParoleCompletate(TotParole, 1)

        ' Shuffle by rejection: each source row t goes into a random row that is still empty,
        ' retrying until one is free. There are exactly as many rows as values of t, so every row
        ' is filled once and the loop ends. The last t copies an unset entry, which compares equal
        ' to "".
        For t As Integer = 0 To ElencoParole.Length / 2 - 1
            MyIndex = MioRandom.Next(ElencoParole.Length / 2)
            Do While ElencoParole(MyIndex, 0) <> ""
                MyIndex = MioRandom.Next(ElencoParole.Length / 2)
            Loop
            ElencoParole(MyIndex, 0) = ListaParoleRipasso(t, 0)
            ElencoParole(MyIndex, 1) = ListaParoleRipasso(t, 1)
            CtrlDueSintesiAvanti1.Testo1 = Carattere1.ToLower
            CtrlDueSintesiAvanti1.Testo2 = Carattere2.ToLower
        Next


        GeneraEsercizio()
    End Sub


    ''' <summary>
    ''' Each loader caps the answer box before loading: 2 characters here, 3 for CQ and accent, and
    ''' 5 for H.
    ''' </summary>
    Private Sub CaricaRipassoDoppie()
        TextBox1.MaxLength = 2
        CompletaCaricamento("RipassoDoppie")
    End Sub
    Private Sub CaricaRipassoCQ()
        TextBox1.MaxLength = 3
        CompletaCaricamento("RipassoCQ")
    End Sub
    Private Sub CaricaRipassoAccento()
        TextBox1.MaxLength = 3
        CompletaCaricamento("RipassoAccento")
    End Sub
    Private Sub CaricaRipassoH()
        TextBox1.MaxLength = 5
        CompletaCaricamento("RipassoH")
    End Sub

    ''' <summary>
    ''' An unmatched QualeEsercizio loads nothing and leaves ElencoParole as it was.
    ''' </summary>
    Private Sub CaricaElenco()
        Select Case QualeEsercizio
            Case "Ripasso Doppie"
                CaricaRipassoDoppie()
            Case "Ripasso C Q"
                CaricaRipassoCQ()
            Case "Ripasso accento"
                CaricaRipassoAccento()
            Case "Ripasso uso dell'H"
                CaricaRipassoH()
        End Select
    End Sub

    ''' <summary>
    ''' Disables Next until the word is answered, moves to the next non-empty row and speaks it.
    ''' Past the last row it calls CaricaElenco, which reloads, reshuffles and calls back here with
    ''' ParolaCorrente at -1, so the drill restarts.
    ''' </summary>
    Private Sub GeneraEsercizio()
        CtrlDueSintesiAvanti1.DisattivaAvanti()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        ParolaCorrente += 1
        If ParolaCorrente > ElencoParole.Length / 2 - 1 Then
            CaricaElenco()
            Exit Sub
        End If
        Do While ElencoParole(ParolaCorrente, 0) = ""
            ParolaCorrente += 1
            If ParolaCorrente > ElencoParole.Length / 2 - 1 Then
                CaricaElenco()
                Exit Sub
            End If
        Loop

        CtrlEsattiErratiOrizzontale1.NessunaFaccia()
        LabelParola.Text = ElencoParole(ParolaCorrente, 0)
        If TextBox1.Visible Then TextBox1.Focus()
        Parla()

    End Sub

    ''' <summary>
    ''' Loading here rather than in Load means the form is already visible when the first word is
    ''' spoken.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        CaricaElenco()
    End Sub

    ''' <summary>
    ''' Steps the label font by 2 points in the style chosen by MinuscoloMaiuscoloCorsivo. The check
    ''' runs before the step, so from 90 one more click reaches 92 and further clicks do nothing.
    ''' </summary>
    Private Sub AumentaDimensioneFont()
        If LabelParola.Font.Size > 90 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size + 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(LabelParola.Font.Size + 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(LabelParola.Font.Size + 2, FontStyle.Regular)

        End Select
    End Sub

    ''' <summary>
    ''' The same in reverse: from 10 a click gives 8, and then it stops.
    ''' </summary>
    Private Sub RiduciDimensioneFont()
        If LabelParola.Font.Size < 10 Then Exit Sub
        Select Case My.Settings.MinuscoloMaiuscoloCorsivo
            Case 0
                LabelParola.Font = New Font("Verdana", LabelParola.Font.Size - 2)
            Case 1
                LabelParola.Font = ModuloFontInclusi.CaricaMaiuscolo(LabelParola.Font.Size - 2, FontStyle.Regular)
            Case 2
                LabelParola.Font = ModuloFontInclusi.CaricaCorsivo(LabelParola.Font.Size - 2, FontStyle.Regular)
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
    ''' Writes a sheet with the score and the words reached so far. With SePdf True the document is
    ''' built hidden, saved as PDF and closed; with False a visible document is opened and saved.
    ''' </summary>
    Private Sub StampaScheda(ByVal SePdf As Boolean)

        If clsOO_Testo.ControllaPresenzaOpenOffice = False Then
            MsgBox("Non trovo OpenOffice installato su questo computer", vbCritical, "Azione annullata")
            Exit Sub
        End If
        ' Errors while writing are swallowed, and the saving below still runs.
        Try

            If SePdf = True Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If

            clsOO_Testo.InserisciData()
            If My.Settings.MinuscoloMaiuscoloCorsivo = 1 Then 'se maiuscolo (01-2013)
                clsOO_Testo.InserisciTitolo(QualeEsercizio.ToUpper)
            Else
                clsOO_Testo.InserisciTitolo(QualeEsercizio)
            End If

            Dim StringaTmp = "Esatti: " & CtrlEsattiErratiOrizzontale1.QuantiEsatti.ToString & _
            "    Errati: " & CtrlEsattiErratiOrizzontale1.QuantiErrati.ToString
            clsOO_Testo.ScriviTesto(StringaTmp, 0)

            clsOO_Testo.ScriviTesto(vbNewLine, 0)

            ' Walks rows 0 to ParolaCorrente. A word answered right after two errors prints as
            ' "word   ( XX )", a word never answered right prints only its marks, and an empty row
            ' writes empty text.
            For t As Integer = 0 To ParolaCorrente

                If Trim(ListaParoleCompletate(t, 1) & "") = "" Then
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(t, 0) & "", 0)
                Else
                    clsOO_Testo.ScriviTesto(ListaParoleCompletate(t, 0) & "   ( " & ListaParoleCompletate(t, 1) & " )", 0)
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
    ''' Speaks the whole word in lower case with the gap filled: "ca__a" with "ss" becomes "cassa".
    ''' </summary>
    Private Sub Parla()

        Dim StringaTmp As String
        StringaTmp = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        StringaTmp = StringaTmp.ToLower
        FormVoce.Parla(StringaTmp)
    End Sub

    Private Sub ImpostaImmaginiRinforzo()
        CtrlEsattiErratiOrizzontale1.ColoreEtichette = Color.Black
        CtrlEsattiErratiOrizzontale1.Azzera()
        CtrlEsattiErratiOrizzontale1.ImpostaImmagini(My.Application.Info.DirectoryPath & "\immaginirinforzo\si.gif", My.Application.Info.DirectoryPath & "\immaginirinforzo\no.gif")
    End Sub
    ''' <summary>
    ''' Shows the filled word, records it, disables the box and enables Next. Only this call stores
    ''' column 0, so a word never answered right keeps it empty.
    ''' </summary>
    Public Sub RispostaEsatta()
        Dim StringaTmp As String
        CtrlDueSintesiAvanti1.AttivaAvanti()

        StringaTmp = ElencoParole(ParolaCorrente, 0).Replace("__", ElencoParole(ParolaCorrente, 1))
        StringaTmp = StringaTmp.ToLower
        LabelParola.Text = StringaTmp

        CtrlEsattiErratiOrizzontale1.Esatto()
        TextBox1.Enabled = False
        SuonoSi()
        ListaParoleCompletate(ParolaCorrente, 0) = LabelParola.Text

    End Sub

    ''' <summary>
    ''' Each wrong try adds one "X", so the count of X's is the number of errors for that word; the
    ''' box stays enabled for another try.
    ''' </summary>
    Public Sub RispostaErrata()
        CtrlEsattiErratiOrizzontale1.Errato()
        SuonoNo()
        ListaParoleCompletate(ParolaCorrente, 1) &= "X"

    End Sub

    ''' <summary>
    ''' Only Enter submits, and blank input is ignored without counting as an error. The comparison
    ''' ignores case but not surrounding spaces.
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

    Private Sub PulsanteAvanti_Click(sender As Object, e As EventArgs)
        GeneraEsercizio()
    End Sub

    ''' <summary>
    ''' Button 2 repeats the word and button 3 moves on; other numbers do nothing.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_ClickSulPulsante(PulsantePremuto As Integer) Handles CtrlDueSintesiAvanti1.ClickSulPulsante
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

    ''' <summary>
    ''' Confirmations are ignored when TipoInput is 0, which leaves clicks as the only route in that
    ''' case.
    ''' </summary>
    Private Sub CtrlDueSintesiAvanti1_PulsanteConfermato(PulsanteControlloSelezionato As Integer) Handles CtrlDueSintesiAvanti1.PulsanteConfermato
        If My.Settings.TipoInput = 0 Then Exit Sub
        Select Case PulsanteControlloSelezionato
            Case 2
                Premuto2()
            Case 3
                Premuto3()
        End Select

    End Sub
End Class
